<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAdmissionsAssignSchool
    Inherits EvbeTo.SAForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAdmissionsAssignSchool))
        Me.scMain = New System.Windows.Forms.SplitContainer
        Me.SCPostcodes = New System.Windows.Forms.SplitContainer
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.dgvPostcodesOther = New System.Windows.Forms.DataGridView
        Me.butClear = New System.Windows.Forms.Button
        Me.butView = New System.Windows.Forms.Button
        Me.lstPostcode = New System.Windows.Forms.ListBox
        Me.gbDetails = New System.Windows.Forms.GroupBox
        Me.scAssign = New System.Windows.Forms.SplitContainer
        Me.dgvApplicants = New System.Windows.Forms.DataGridView
        Me.butNone = New System.Windows.Forms.Button
        Me.butInvert = New System.Windows.Forms.Button
        Me.butAll = New System.Windows.Forms.Button
        Me.chkUnAssigned = New System.Windows.Forms.CheckBox
        Me.dgvAssigned = New System.Windows.Forms.DataGridView
        Me.butFemale = New System.Windows.Forms.Button
        Me.butMaleNoPicture = New System.Windows.Forms.Button
        Me.butFemaleNoPicture = New System.Windows.Forms.Button
        Me.butAssignWSPM = New System.Windows.Forms.Button
        Me.butAssignWCGSPM = New System.Windows.Forms.Button
        Me.butAssignSGSPM = New System.Windows.Forms.Button
        Me.butAssignWSAM = New System.Windows.Forms.Button
        Me.butAssignWCGSAM = New System.Windows.Forms.Button
        Me.butAssignSGSAM = New System.Windows.Forms.Button
        Me.butAssignGHSPM = New System.Windows.Forms.Button
        Me.butAssignGHSAM = New System.Windows.Forms.Button
        Me.butClearAssignment = New System.Windows.Forms.Button
        Me.butAssignWS = New System.Windows.Forms.Button
        Me.butAssignWCGS = New System.Windows.Forms.Button
        Me.butAssignSGS = New System.Windows.Forms.Button
        Me.butAssignGHS = New System.Windows.Forms.Button
        CType(Me.scMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.scMain.Panel1.SuspendLayout()
        Me.scMain.Panel2.SuspendLayout()
        Me.scMain.SuspendLayout()
        CType(Me.SCPostcodes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SCPostcodes.Panel1.SuspendLayout()
        Me.SCPostcodes.Panel2.SuspendLayout()
        Me.SCPostcodes.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvPostcodesOther, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbDetails.SuspendLayout()
        CType(Me.scAssign, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.scAssign.Panel1.SuspendLayout()
        Me.scAssign.Panel2.SuspendLayout()
        Me.scAssign.SuspendLayout()
        CType(Me.dgvApplicants, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvAssigned, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'scMain
        '
        Me.scMain.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.scMain.BackColor = System.Drawing.SystemColors.Control
        Me.scMain.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.scMain.Location = New System.Drawing.Point(4, 4)
        Me.scMain.Margin = New System.Windows.Forms.Padding(4)
        Me.scMain.Name = "scMain"
        Me.scMain.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'scMain.Panel1
        '
        Me.scMain.Panel1.BackColor = System.Drawing.Color.Silver
        Me.scMain.Panel1.Controls.Add(Me.SCPostcodes)
        '
        'scMain.Panel2
        '
        Me.scMain.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.scMain.Panel2.Controls.Add(Me.gbDetails)
        Me.scMain.Size = New System.Drawing.Size(1332, 808)
        Me.scMain.SplitterDistance = 528
        Me.scMain.SplitterWidth = 5
        Me.scMain.TabIndex = 2
        '
        'SCPostcodes
        '
        Me.SCPostcodes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SCPostcodes.Location = New System.Drawing.Point(0, 0)
        Me.SCPostcodes.Name = "SCPostcodes"
        '
        'SCPostcodes.Panel1
        '
        Me.SCPostcodes.Panel1.Controls.Add(Me.PictureBox1)
        '
        'SCPostcodes.Panel2
        '
        Me.SCPostcodes.Panel2.Controls.Add(Me.dgvPostcodesOther)
        Me.SCPostcodes.Panel2.Controls.Add(Me.butClear)
        Me.SCPostcodes.Panel2.Controls.Add(Me.butView)
        Me.SCPostcodes.Panel2.Controls.Add(Me.lstPostcode)
        Me.SCPostcodes.Size = New System.Drawing.Size(1332, 528)
        Me.SCPostcodes.SplitterDistance = 957
        Me.SCPostcodes.TabIndex = 4
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(957, 529)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'dgvPostcodesOther
        '
        Me.dgvPostcodesOther.AllowUserToAddRows = False
        Me.dgvPostcodesOther.AllowUserToDeleteRows = False
        Me.dgvPostcodesOther.AllowUserToResizeColumns = False
        Me.dgvPostcodesOther.AllowUserToResizeRows = False
        Me.dgvPostcodesOther.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.dgvPostcodesOther.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPostcodesOther.Location = New System.Drawing.Point(3, 62)
        Me.dgvPostcodesOther.Name = "dgvPostcodesOther"
        Me.dgvPostcodesOther.RowTemplate.Height = 24
        Me.dgvPostcodesOther.Size = New System.Drawing.Size(364, 463)
        Me.dgvPostcodesOther.TabIndex = 4
        '
        'butClear
        '
        Me.butClear.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butClear.Location = New System.Drawing.Point(197, 9)
        Me.butClear.Margin = New System.Windows.Forms.Padding(4)
        Me.butClear.Name = "butClear"
        Me.butClear.Size = New System.Drawing.Size(79, 46)
        Me.butClear.TabIndex = 2
        Me.butClear.Text = "Clear Selection"
        Me.butClear.UseVisualStyleBackColor = True
        '
        'butView
        '
        Me.butView.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butView.Location = New System.Drawing.Point(284, 9)
        Me.butView.Margin = New System.Windows.Forms.Padding(4)
        Me.butView.Name = "butView"
        Me.butView.Size = New System.Drawing.Size(79, 46)
        Me.butView.TabIndex = 3
        Me.butView.Text = "View Spread"
        Me.butView.UseVisualStyleBackColor = True
        '
        'lstPostcode
        '
        Me.lstPostcode.FormattingEnabled = True
        Me.lstPostcode.ItemHeight = 16
        Me.lstPostcode.Location = New System.Drawing.Point(407, 73)
        Me.lstPostcode.Name = "lstPostcode"
        Me.lstPostcode.Size = New System.Drawing.Size(107, 180)
        Me.lstPostcode.TabIndex = 3
        Me.lstPostcode.Visible = False
        '
        'gbDetails
        '
        Me.gbDetails.Controls.Add(Me.scAssign)
        Me.gbDetails.Controls.Add(Me.butFemale)
        Me.gbDetails.Controls.Add(Me.butMaleNoPicture)
        Me.gbDetails.Controls.Add(Me.butFemaleNoPicture)
        Me.gbDetails.Controls.Add(Me.butAssignWSPM)
        Me.gbDetails.Controls.Add(Me.butAssignWCGSPM)
        Me.gbDetails.Controls.Add(Me.butAssignSGSPM)
        Me.gbDetails.Controls.Add(Me.butAssignWSAM)
        Me.gbDetails.Controls.Add(Me.butAssignWCGSAM)
        Me.gbDetails.Controls.Add(Me.butAssignSGSAM)
        Me.gbDetails.Controls.Add(Me.butAssignGHSPM)
        Me.gbDetails.Controls.Add(Me.butAssignGHSAM)
        Me.gbDetails.Controls.Add(Me.butClearAssignment)
        Me.gbDetails.Controls.Add(Me.butAssignWS)
        Me.gbDetails.Controls.Add(Me.butAssignWCGS)
        Me.gbDetails.Controls.Add(Me.butAssignSGS)
        Me.gbDetails.Controls.Add(Me.butAssignGHS)
        Me.gbDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbDetails.Location = New System.Drawing.Point(0, 0)
        Me.gbDetails.Margin = New System.Windows.Forms.Padding(4)
        Me.gbDetails.Name = "gbDetails"
        Me.gbDetails.Padding = New System.Windows.Forms.Padding(4)
        Me.gbDetails.Size = New System.Drawing.Size(1332, 275)
        Me.gbDetails.TabIndex = 0
        Me.gbDetails.TabStop = False
        Me.gbDetails.Text = "Applicant Details"
        '
        'scAssign
        '
        Me.scAssign.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scAssign.Location = New System.Drawing.Point(4, 19)
        Me.scAssign.Name = "scAssign"
        '
        'scAssign.Panel1
        '
        Me.scAssign.Panel1.Controls.Add(Me.dgvApplicants)
        Me.scAssign.Panel1.Controls.Add(Me.butNone)
        Me.scAssign.Panel1.Controls.Add(Me.butInvert)
        Me.scAssign.Panel1.Controls.Add(Me.butAll)
        Me.scAssign.Panel1.Controls.Add(Me.chkUnAssigned)
        '
        'scAssign.Panel2
        '
        Me.scAssign.Panel2.Controls.Add(Me.dgvAssigned)
        Me.scAssign.Size = New System.Drawing.Size(1324, 252)
        Me.scAssign.SplitterDistance = 820
        Me.scAssign.TabIndex = 5
        '
        'dgvApplicants
        '
        Me.dgvApplicants.AllowUserToAddRows = False
        Me.dgvApplicants.AllowUserToDeleteRows = False
        Me.dgvApplicants.AllowUserToResizeRows = False
        Me.dgvApplicants.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.dgvApplicants.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.DisplayedCells
        Me.dgvApplicants.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvApplicants.Location = New System.Drawing.Point(4, 7)
        Me.dgvApplicants.Margin = New System.Windows.Forms.Padding(4)
        Me.dgvApplicants.Name = "dgvApplicants"
        Me.dgvApplicants.RowHeadersVisible = False
        Me.dgvApplicants.Size = New System.Drawing.Size(701, 241)
        Me.dgvApplicants.TabIndex = 0
        '
        'butNone
        '
        Me.butNone.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butNone.Location = New System.Drawing.Point(716, 7)
        Me.butNone.Margin = New System.Windows.Forms.Padding(4)
        Me.butNone.Name = "butNone"
        Me.butNone.Size = New System.Drawing.Size(100, 32)
        Me.butNone.TabIndex = 2
        Me.butNone.Text = "Select None"
        Me.butNone.UseVisualStyleBackColor = True
        '
        'butInvert
        '
        Me.butInvert.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butInvert.Location = New System.Drawing.Point(716, 47)
        Me.butInvert.Margin = New System.Windows.Forms.Padding(4)
        Me.butInvert.Name = "butInvert"
        Me.butInvert.Size = New System.Drawing.Size(100, 32)
        Me.butInvert.TabIndex = 2
        Me.butInvert.Text = "Invert"
        Me.butInvert.UseVisualStyleBackColor = True
        '
        'butAll
        '
        Me.butAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butAll.Location = New System.Drawing.Point(716, 86)
        Me.butAll.Margin = New System.Windows.Forms.Padding(4)
        Me.butAll.Name = "butAll"
        Me.butAll.Size = New System.Drawing.Size(100, 32)
        Me.butAll.TabIndex = 2
        Me.butAll.Text = "Select All"
        Me.butAll.UseVisualStyleBackColor = True
        '
        'chkUnAssigned
        '
        Me.chkUnAssigned.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkUnAssigned.CheckAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.chkUnAssigned.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkUnAssigned.Location = New System.Drawing.Point(716, 126)
        Me.chkUnAssigned.Margin = New System.Windows.Forms.Padding(4)
        Me.chkUnAssigned.Name = "chkUnAssigned"
        Me.chkUnAssigned.Size = New System.Drawing.Size(100, 59)
        Me.chkUnAssigned.TabIndex = 3
        Me.chkUnAssigned.Text = "Only Show Unassigned"
        Me.chkUnAssigned.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.chkUnAssigned.UseVisualStyleBackColor = True
        '
        'dgvAssigned
        '
        Me.dgvAssigned.AllowUserToAddRows = False
        Me.dgvAssigned.AllowUserToDeleteRows = False
        Me.dgvAssigned.AllowUserToResizeColumns = False
        Me.dgvAssigned.AllowUserToResizeRows = False
        Me.dgvAssigned.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvAssigned.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCellsExceptHeaders
        Me.dgvAssigned.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvAssigned.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvAssigned.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvAssigned.Location = New System.Drawing.Point(0, 0)
        Me.dgvAssigned.Name = "dgvAssigned"
        Me.dgvAssigned.RowHeadersVisible = False
        Me.dgvAssigned.RowTemplate.Height = 24
        Me.dgvAssigned.Size = New System.Drawing.Size(500, 252)
        Me.dgvAssigned.TabIndex = 4
        '
        'butFemale
        '
        Me.butFemale.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butFemale.Location = New System.Drawing.Point(802, 176)
        Me.butFemale.Margin = New System.Windows.Forms.Padding(4)
        Me.butFemale.Name = "butFemale"
        Me.butFemale.Size = New System.Drawing.Size(164, 62)
        Me.butFemale.TabIndex = 1
        Me.butFemale.Text = "Show Female and Sibling Applications"
        Me.butFemale.UseVisualStyleBackColor = True
        '
        'butMaleNoPicture
        '
        Me.butMaleNoPicture.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butMaleNoPicture.Location = New System.Drawing.Point(1147, 176)
        Me.butMaleNoPicture.Margin = New System.Windows.Forms.Padding(4)
        Me.butMaleNoPicture.Name = "butMaleNoPicture"
        Me.butMaleNoPicture.Size = New System.Drawing.Size(164, 62)
        Me.butMaleNoPicture.TabIndex = 1
        Me.butMaleNoPicture.Text = "Show Male Applications with No Picture"
        Me.butMaleNoPicture.UseVisualStyleBackColor = True
        '
        'butFemaleNoPicture
        '
        Me.butFemaleNoPicture.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butFemaleNoPicture.Location = New System.Drawing.Point(974, 176)
        Me.butFemaleNoPicture.Margin = New System.Windows.Forms.Padding(4)
        Me.butFemaleNoPicture.Name = "butFemaleNoPicture"
        Me.butFemaleNoPicture.Size = New System.Drawing.Size(164, 62)
        Me.butFemaleNoPicture.TabIndex = 1
        Me.butFemaleNoPicture.Text = "Show Female Applications with No Picture"
        Me.butFemaleNoPicture.UseVisualStyleBackColor = True
        '
        'butAssignWSPM
        '
        Me.butAssignWSPM.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butAssignWSPM.Location = New System.Drawing.Point(1168, 209)
        Me.butAssignWSPM.Margin = New System.Windows.Forms.Padding(4)
        Me.butAssignWSPM.Name = "butAssignWSPM"
        Me.butAssignWSPM.Size = New System.Drawing.Size(125, 60)
        Me.butAssignWSPM.TabIndex = 1
        Me.butAssignWSPM.Text = "Assign to WS (PM)"
        Me.butAssignWSPM.UseVisualStyleBackColor = True
        Me.butAssignWSPM.Visible = False
        '
        'butAssignWCGSPM
        '
        Me.butAssignWCGSPM.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butAssignWCGSPM.Location = New System.Drawing.Point(1069, 219)
        Me.butAssignWCGSPM.Margin = New System.Windows.Forms.Padding(4)
        Me.butAssignWCGSPM.Name = "butAssignWCGSPM"
        Me.butAssignWCGSPM.Size = New System.Drawing.Size(125, 10)
        Me.butAssignWCGSPM.TabIndex = 1
        Me.butAssignWCGSPM.Text = "Assign to WCGS (PM)"
        Me.butAssignWCGSPM.UseVisualStyleBackColor = True
        Me.butAssignWCGSPM.Visible = False
        '
        'butAssignSGSPM
        '
        Me.butAssignSGSPM.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butAssignSGSPM.Location = New System.Drawing.Point(935, 219)
        Me.butAssignSGSPM.Margin = New System.Windows.Forms.Padding(4)
        Me.butAssignSGSPM.Name = "butAssignSGSPM"
        Me.butAssignSGSPM.Size = New System.Drawing.Size(125, 23)
        Me.butAssignSGSPM.TabIndex = 1
        Me.butAssignSGSPM.Text = "Assign to SGS (PM)"
        Me.butAssignSGSPM.UseVisualStyleBackColor = True
        Me.butAssignSGSPM.Visible = False
        '
        'butAssignWSAM
        '
        Me.butAssignWSAM.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butAssignWSAM.Location = New System.Drawing.Point(1171, 200)
        Me.butAssignWSAM.Margin = New System.Windows.Forms.Padding(4)
        Me.butAssignWSAM.Name = "butAssignWSAM"
        Me.butAssignWSAM.Size = New System.Drawing.Size(125, 60)
        Me.butAssignWSAM.TabIndex = 1
        Me.butAssignWSAM.Text = "Assign to WS (AM)"
        Me.butAssignWSAM.UseVisualStyleBackColor = True
        Me.butAssignWSAM.Visible = False
        '
        'butAssignWCGSAM
        '
        Me.butAssignWCGSAM.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butAssignWCGSAM.Location = New System.Drawing.Point(1068, 209)
        Me.butAssignWCGSAM.Margin = New System.Windows.Forms.Padding(4)
        Me.butAssignWCGSAM.Name = "butAssignWCGSAM"
        Me.butAssignWCGSAM.Size = New System.Drawing.Size(125, 60)
        Me.butAssignWCGSAM.TabIndex = 1
        Me.butAssignWCGSAM.Text = "Assign to WCGS (AM)"
        Me.butAssignWCGSAM.UseVisualStyleBackColor = True
        Me.butAssignWCGSAM.Visible = False
        '
        'butAssignSGSAM
        '
        Me.butAssignSGSAM.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butAssignSGSAM.Location = New System.Drawing.Point(935, 209)
        Me.butAssignSGSAM.Margin = New System.Windows.Forms.Padding(4)
        Me.butAssignSGSAM.Name = "butAssignSGSAM"
        Me.butAssignSGSAM.Size = New System.Drawing.Size(125, 60)
        Me.butAssignSGSAM.TabIndex = 1
        Me.butAssignSGSAM.Text = "Assign to SGS (AM)"
        Me.butAssignSGSAM.UseVisualStyleBackColor = True
        Me.butAssignSGSAM.Visible = False
        '
        'butAssignGHSPM
        '
        Me.butAssignGHSPM.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butAssignGHSPM.Location = New System.Drawing.Point(812, 208)
        Me.butAssignGHSPM.Margin = New System.Windows.Forms.Padding(4)
        Me.butAssignGHSPM.Name = "butAssignGHSPM"
        Me.butAssignGHSPM.Size = New System.Drawing.Size(125, 60)
        Me.butAssignGHSPM.TabIndex = 1
        Me.butAssignGHSPM.Text = "Assign to GHS (PM)"
        Me.butAssignGHSPM.UseVisualStyleBackColor = True
        Me.butAssignGHSPM.Visible = False
        '
        'butAssignGHSAM
        '
        Me.butAssignGHSAM.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butAssignGHSAM.Location = New System.Drawing.Point(802, 209)
        Me.butAssignGHSAM.Margin = New System.Windows.Forms.Padding(4)
        Me.butAssignGHSAM.Name = "butAssignGHSAM"
        Me.butAssignGHSAM.Size = New System.Drawing.Size(125, 60)
        Me.butAssignGHSAM.TabIndex = 1
        Me.butAssignGHSAM.Text = "Assign to GHS (AM)"
        Me.butAssignGHSAM.UseVisualStyleBackColor = True
        Me.butAssignGHSAM.Visible = False
        '
        'butClearAssignment
        '
        Me.butClearAssignment.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butClearAssignment.Location = New System.Drawing.Point(1168, 95)
        Me.butClearAssignment.Margin = New System.Windows.Forms.Padding(4)
        Me.butClearAssignment.Name = "butClearAssignment"
        Me.butClearAssignment.Size = New System.Drawing.Size(125, 60)
        Me.butClearAssignment.TabIndex = 1
        Me.butClearAssignment.Text = "Clear Assignments"
        Me.butClearAssignment.UseVisualStyleBackColor = True
        '
        'butAssignWS
        '
        Me.butAssignWS.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butAssignWS.Enabled = False
        Me.butAssignWS.Location = New System.Drawing.Point(1168, 159)
        Me.butAssignWS.Margin = New System.Windows.Forms.Padding(4)
        Me.butAssignWS.Name = "butAssignWS"
        Me.butAssignWS.Size = New System.Drawing.Size(125, 60)
        Me.butAssignWS.TabIndex = 1
        Me.butAssignWS.Text = "Assign to WS"
        Me.butAssignWS.UseVisualStyleBackColor = True
        Me.butAssignWS.Visible = False
        '
        'butAssignWCGS
        '
        Me.butAssignWCGS.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butAssignWCGS.Enabled = False
        Me.butAssignWCGS.Location = New System.Drawing.Point(1135, 209)
        Me.butAssignWCGS.Margin = New System.Windows.Forms.Padding(4)
        Me.butAssignWCGS.Name = "butAssignWCGS"
        Me.butAssignWCGS.Size = New System.Drawing.Size(125, 60)
        Me.butAssignWCGS.TabIndex = 1
        Me.butAssignWCGS.Text = "Assign to WCGS"
        Me.butAssignWCGS.UseVisualStyleBackColor = True
        Me.butAssignWCGS.Visible = False
        '
        'butAssignSGS
        '
        Me.butAssignSGS.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butAssignSGS.Location = New System.Drawing.Point(1002, 159)
        Me.butAssignSGS.Margin = New System.Windows.Forms.Padding(4)
        Me.butAssignSGS.Name = "butAssignSGS"
        Me.butAssignSGS.Size = New System.Drawing.Size(125, 60)
        Me.butAssignSGS.TabIndex = 1
        Me.butAssignSGS.Text = "Assign to SGS"
        Me.butAssignSGS.UseVisualStyleBackColor = True
        '
        'butAssignGHS
        '
        Me.butAssignGHS.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butAssignGHS.Enabled = False
        Me.butAssignGHS.Location = New System.Drawing.Point(1101, 141)
        Me.butAssignGHS.Margin = New System.Windows.Forms.Padding(4)
        Me.butAssignGHS.Name = "butAssignGHS"
        Me.butAssignGHS.Size = New System.Drawing.Size(125, 60)
        Me.butAssignGHS.TabIndex = 1
        Me.butAssignGHS.Text = "Assign to GHS"
        Me.butAssignGHS.UseVisualStyleBackColor = True
        Me.butAssignGHS.Visible = False
        '
        'frmAdmissionsAssignSchool
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1342, 813)
        Me.ControlBox = False
        Me.Controls.Add(Me.scMain)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmAdmissionsAssignSchool"
        Me.Text = "Assign School"
        Me.scMain.Panel1.ResumeLayout(False)
        Me.scMain.Panel2.ResumeLayout(False)
        CType(Me.scMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.scMain.ResumeLayout(False)
        Me.SCPostcodes.Panel1.ResumeLayout(False)
        Me.SCPostcodes.Panel2.ResumeLayout(False)
        CType(Me.SCPostcodes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SCPostcodes.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvPostcodesOther, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbDetails.ResumeLayout(False)
        Me.scAssign.Panel1.ResumeLayout(False)
        Me.scAssign.Panel2.ResumeLayout(False)
        CType(Me.scAssign, System.ComponentModel.ISupportInitialize).EndInit()
        Me.scAssign.ResumeLayout(False)
        CType(Me.dgvApplicants, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvAssigned, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gbDetails As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents dgvApplicants As System.Windows.Forms.DataGridView
    Friend WithEvents butFemale As System.Windows.Forms.Button
    Friend WithEvents scMain As System.Windows.Forms.SplitContainer
    Friend WithEvents butNone As System.Windows.Forms.Button
    Friend WithEvents butAll As System.Windows.Forms.Button
    Friend WithEvents butInvert As System.Windows.Forms.Button
    Friend WithEvents butAssignSGS As System.Windows.Forms.Button
    Friend WithEvents butAssignGHS As System.Windows.Forms.Button
    Friend WithEvents butClear As System.Windows.Forms.Button
    Friend WithEvents butView As System.Windows.Forms.Button
    Friend WithEvents butAssignSGSPM As System.Windows.Forms.Button
    Friend WithEvents butAssignSGSAM As System.Windows.Forms.Button
    Friend WithEvents butAssignGHSPM As System.Windows.Forms.Button
    Friend WithEvents butAssignGHSAM As System.Windows.Forms.Button
    Friend WithEvents butAssignWSPM As System.Windows.Forms.Button
    Friend WithEvents butAssignWCGSPM As System.Windows.Forms.Button
    Friend WithEvents butAssignWSAM As System.Windows.Forms.Button
    Friend WithEvents butAssignWCGSAM As System.Windows.Forms.Button
    Friend WithEvents butAssignWS As System.Windows.Forms.Button
    Friend WithEvents butAssignWCGS As System.Windows.Forms.Button
    Friend WithEvents chkUnAssigned As System.Windows.Forms.CheckBox
    Friend WithEvents butClearAssignment As System.Windows.Forms.Button
    Friend WithEvents butMaleNoPicture As System.Windows.Forms.Button
    Friend WithEvents butFemaleNoPicture As System.Windows.Forms.Button
    Friend WithEvents dgvAssigned As System.Windows.Forms.DataGridView
    Friend WithEvents lstPostcode As System.Windows.Forms.ListBox
    Friend WithEvents SCPostcodes As System.Windows.Forms.SplitContainer
    Friend WithEvents dgvPostcodesOther As System.Windows.Forms.DataGridView
    Friend WithEvents scAssign As System.Windows.Forms.SplitContainer
End Class
