<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStaffKASetup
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
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ofdImport = New System.Windows.Forms.OpenFileDialog()
        Me.gbSubjects = New System.Windows.Forms.GroupBox()
        Me.cmbSubjects = New System.Windows.Forms.ComboBox()
        Me.tcAssessments = New System.Windows.Forms.TabControl()
        Me.tbNC = New System.Windows.Forms.TabPage()
        Me.gbStrands = New System.Windows.Forms.GroupBox()
        Me.butNCExport = New System.Windows.Forms.Button()
        Me.butNCStrandImport = New System.Windows.Forms.Button()
        Me.butNCDown = New System.Windows.Forms.Button()
        Me.butNCUp = New System.Windows.Forms.Button()
        Me.lstStrandIDs = New System.Windows.Forms.ListBox()
        Me.lstStrands = New System.Windows.Forms.ListBox()
        Me.butStrandAdd = New System.Windows.Forms.Button()
        Me.butStrandRemove = New System.Windows.Forms.Button()
        Me.gbNCDescriptors = New System.Windows.Forms.GroupBox()
        Me.butNCDescriptorExport = New System.Windows.Forms.Button()
        Me.butNCDescriptorImport = New System.Windows.Forms.Button()
        Me.butNCDAdd = New System.Windows.Forms.Button()
        Me.dgvStrands = New System.Windows.Forms.DataGridView()
        Me.butNCDRemove = New System.Windows.Forms.Button()
        Me.tbKA = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.butKAExport = New System.Windows.Forms.Button()
        Me.butKADImport = New System.Windows.Forms.Button()
        Me.butKADown = New System.Windows.Forms.Button()
        Me.butKAUp = New System.Windows.Forms.Button()
        Me.lstKAIDS = New System.Windows.Forms.ListBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.clbNCStrands = New System.Windows.Forms.CheckedListBox()
        Me.lstKAs = New System.Windows.Forms.ListBox()
        Me.butKAAdd = New System.Windows.Forms.Button()
        Me.butKARemove = New System.Windows.Forms.Button()
        Me.gbKADescriptors = New System.Windows.Forms.GroupBox()
        Me.butKADescriptorExport = New System.Windows.Forms.Button()
        Me.butKADescriptorImport = New System.Windows.Forms.Button()
        Me.butKADAdd = New System.Windows.Forms.Button()
        Me.dgvKADescriptors = New System.Windows.Forms.DataGridView()
        Me.butKADRemove = New System.Windows.Forms.Button()
        Me.gbSubjects.SuspendLayout()
        Me.tcAssessments.SuspendLayout()
        Me.tbNC.SuspendLayout()
        Me.gbStrands.SuspendLayout()
        Me.gbNCDescriptors.SuspendLayout()
        CType(Me.dgvStrands, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbKA.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.gbKADescriptors.SuspendLayout()
        CType(Me.dgvKADescriptors, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Timer1
        '
        '
        'ofdImport
        '
        Me.ofdImport.FileName = "*.xlsx"
        Me.ofdImport.Filter = "Excel 2000-03 (*.xls)|*.xls|Excel 2010-13 (*.xlsx)|*.xlsx"
        Me.ofdImport.FilterIndex = 2
        Me.ofdImport.Multiselect = True
        '
        'gbSubjects
        '
        Me.gbSubjects.Controls.Add(Me.cmbSubjects)
        Me.gbSubjects.Location = New System.Drawing.Point(13, -1)
        Me.gbSubjects.Margin = New System.Windows.Forms.Padding(4)
        Me.gbSubjects.Name = "gbSubjects"
        Me.gbSubjects.Padding = New System.Windows.Forms.Padding(4)
        Me.gbSubjects.Size = New System.Drawing.Size(350, 62)
        Me.gbSubjects.TabIndex = 1
        Me.gbSubjects.TabStop = False
        Me.gbSubjects.Text = "Subjects"
        '
        'cmbSubjects
        '
        Me.cmbSubjects.FormattingEnabled = True
        Me.cmbSubjects.Location = New System.Drawing.Point(14, 26)
        Me.cmbSubjects.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbSubjects.Name = "cmbSubjects"
        Me.cmbSubjects.Size = New System.Drawing.Size(328, 28)
        Me.cmbSubjects.TabIndex = 0
        '
        'tcAssessments
        '
        Me.tcAssessments.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tcAssessments.Controls.Add(Me.tbNC)
        Me.tcAssessments.Controls.Add(Me.tbKA)
        Me.tcAssessments.Location = New System.Drawing.Point(13, 69)
        Me.tcAssessments.Margin = New System.Windows.Forms.Padding(4)
        Me.tcAssessments.Name = "tcAssessments"
        Me.tcAssessments.SelectedIndex = 0
        Me.tcAssessments.Size = New System.Drawing.Size(1255, 839)
        Me.tcAssessments.TabIndex = 0
        '
        'tbNC
        '
        Me.tbNC.Controls.Add(Me.gbStrands)
        Me.tbNC.Controls.Add(Me.gbNCDescriptors)
        Me.tbNC.Location = New System.Drawing.Point(4, 29)
        Me.tbNC.Margin = New System.Windows.Forms.Padding(4)
        Me.tbNC.Name = "tbNC"
        Me.tbNC.Padding = New System.Windows.Forms.Padding(4)
        Me.tbNC.Size = New System.Drawing.Size(1247, 806)
        Me.tbNC.TabIndex = 0
        Me.tbNC.Text = "NC Strands"
        Me.tbNC.UseVisualStyleBackColor = True
        '
        'gbStrands
        '
        Me.gbStrands.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.gbStrands.Controls.Add(Me.butNCExport)
        Me.gbStrands.Controls.Add(Me.butNCStrandImport)
        Me.gbStrands.Controls.Add(Me.butNCDown)
        Me.gbStrands.Controls.Add(Me.butNCUp)
        Me.gbStrands.Controls.Add(Me.lstStrandIDs)
        Me.gbStrands.Controls.Add(Me.lstStrands)
        Me.gbStrands.Controls.Add(Me.butStrandAdd)
        Me.gbStrands.Controls.Add(Me.butStrandRemove)
        Me.gbStrands.Location = New System.Drawing.Point(5, 7)
        Me.gbStrands.Margin = New System.Windows.Forms.Padding(4)
        Me.gbStrands.Name = "gbStrands"
        Me.gbStrands.Padding = New System.Windows.Forms.Padding(4)
        Me.gbStrands.Size = New System.Drawing.Size(307, 789)
        Me.gbStrands.TabIndex = 6
        Me.gbStrands.TabStop = False
        Me.gbStrands.Text = "Strands"
        '
        'butNCExport
        '
        Me.butNCExport.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.butNCExport.Location = New System.Drawing.Point(8, 731)
        Me.butNCExport.Margin = New System.Windows.Forms.Padding(4)
        Me.butNCExport.Name = "butNCExport"
        Me.butNCExport.Size = New System.Drawing.Size(91, 50)
        Me.butNCExport.TabIndex = 8
        Me.butNCExport.Text = "Export Strands"
        Me.butNCExport.UseVisualStyleBackColor = True
        '
        'butNCStrandImport
        '
        Me.butNCStrandImport.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.butNCStrandImport.Location = New System.Drawing.Point(112, 731)
        Me.butNCStrandImport.Margin = New System.Windows.Forms.Padding(4)
        Me.butNCStrandImport.Name = "butNCStrandImport"
        Me.butNCStrandImport.Size = New System.Drawing.Size(91, 50)
        Me.butNCStrandImport.TabIndex = 8
        Me.butNCStrandImport.Text = "Import Strands"
        Me.butNCStrandImport.UseVisualStyleBackColor = True
        '
        'butNCDown
        '
        Me.butNCDown.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butNCDown.Font = New System.Drawing.Font("Wingdings", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.butNCDown.Location = New System.Drawing.Point(257, 98)
        Me.butNCDown.Margin = New System.Windows.Forms.Padding(4)
        Me.butNCDown.Name = "butNCDown"
        Me.butNCDown.Size = New System.Drawing.Size(33, 31)
        Me.butNCDown.TabIndex = 7
        Me.butNCDown.Text = "Ú"
        Me.butNCDown.UseVisualStyleBackColor = True
        '
        'butNCUp
        '
        Me.butNCUp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butNCUp.Font = New System.Drawing.Font("Wingdings", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.butNCUp.Location = New System.Drawing.Point(257, 60)
        Me.butNCUp.Margin = New System.Windows.Forms.Padding(4)
        Me.butNCUp.Name = "butNCUp"
        Me.butNCUp.Size = New System.Drawing.Size(33, 31)
        Me.butNCUp.TabIndex = 6
        Me.butNCUp.Text = "Ù"
        Me.butNCUp.UseVisualStyleBackColor = True
        '
        'lstStrandIDs
        '
        Me.lstStrandIDs.FormattingEnabled = True
        Me.lstStrandIDs.ItemHeight = 20
        Me.lstStrandIDs.Location = New System.Drawing.Point(159, 80)
        Me.lstStrandIDs.Margin = New System.Windows.Forms.Padding(4)
        Me.lstStrandIDs.Name = "lstStrandIDs"
        Me.lstStrandIDs.Size = New System.Drawing.Size(43, 204)
        Me.lstStrandIDs.TabIndex = 2
        Me.lstStrandIDs.Visible = False
        '
        'lstStrands
        '
        Me.lstStrands.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lstStrands.FormattingEnabled = True
        Me.lstStrands.IntegralHeight = False
        Me.lstStrands.ItemHeight = 20
        Me.lstStrands.Location = New System.Drawing.Point(8, 60)
        Me.lstStrands.Margin = New System.Windows.Forms.Padding(4)
        Me.lstStrands.Name = "lstStrands"
        Me.lstStrands.Size = New System.Drawing.Size(240, 662)
        Me.lstStrands.TabIndex = 0
        '
        'butStrandAdd
        '
        Me.butStrandAdd.Location = New System.Drawing.Point(8, 22)
        Me.butStrandAdd.Margin = New System.Windows.Forms.Padding(4)
        Me.butStrandAdd.Name = "butStrandAdd"
        Me.butStrandAdd.Size = New System.Drawing.Size(95, 30)
        Me.butStrandAdd.TabIndex = 1
        Me.butStrandAdd.Text = "Add Strand"
        Me.butStrandAdd.UseVisualStyleBackColor = True
        '
        'butStrandRemove
        '
        Me.butStrandRemove.Location = New System.Drawing.Point(112, 22)
        Me.butStrandRemove.Margin = New System.Windows.Forms.Padding(4)
        Me.butStrandRemove.Name = "butStrandRemove"
        Me.butStrandRemove.Size = New System.Drawing.Size(123, 30)
        Me.butStrandRemove.TabIndex = 1
        Me.butStrandRemove.Text = "Remove Strand"
        Me.butStrandRemove.UseVisualStyleBackColor = True
        '
        'gbNCDescriptors
        '
        Me.gbNCDescriptors.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbNCDescriptors.Controls.Add(Me.butNCDescriptorExport)
        Me.gbNCDescriptors.Controls.Add(Me.butNCDescriptorImport)
        Me.gbNCDescriptors.Controls.Add(Me.butNCDAdd)
        Me.gbNCDescriptors.Controls.Add(Me.dgvStrands)
        Me.gbNCDescriptors.Controls.Add(Me.butNCDRemove)
        Me.gbNCDescriptors.Location = New System.Drawing.Point(320, 7)
        Me.gbNCDescriptors.Margin = New System.Windows.Forms.Padding(4)
        Me.gbNCDescriptors.Name = "gbNCDescriptors"
        Me.gbNCDescriptors.Padding = New System.Windows.Forms.Padding(4)
        Me.gbNCDescriptors.Size = New System.Drawing.Size(917, 789)
        Me.gbNCDescriptors.TabIndex = 5
        Me.gbNCDescriptors.TabStop = False
        Me.gbNCDescriptors.Text = "NC Descriptors"
        '
        'butNCDescriptorExport
        '
        Me.butNCDescriptorExport.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.butNCDescriptorExport.Location = New System.Drawing.Point(8, 731)
        Me.butNCDescriptorExport.Margin = New System.Windows.Forms.Padding(4)
        Me.butNCDescriptorExport.Name = "butNCDescriptorExport"
        Me.butNCDescriptorExport.Size = New System.Drawing.Size(134, 50)
        Me.butNCDescriptorExport.TabIndex = 8
        Me.butNCDescriptorExport.Text = "Export Descriptors"
        Me.butNCDescriptorExport.UseVisualStyleBackColor = True
        '
        'butNCDescriptorImport
        '
        Me.butNCDescriptorImport.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.butNCDescriptorImport.Location = New System.Drawing.Point(150, 731)
        Me.butNCDescriptorImport.Margin = New System.Windows.Forms.Padding(4)
        Me.butNCDescriptorImport.Name = "butNCDescriptorImport"
        Me.butNCDescriptorImport.Size = New System.Drawing.Size(129, 50)
        Me.butNCDescriptorImport.TabIndex = 8
        Me.butNCDescriptorImport.Text = "Import Descriptors"
        Me.butNCDescriptorImport.UseVisualStyleBackColor = True
        '
        'butNCDAdd
        '
        Me.butNCDAdd.Location = New System.Drawing.Point(8, 22)
        Me.butNCDAdd.Margin = New System.Windows.Forms.Padding(4)
        Me.butNCDAdd.Name = "butNCDAdd"
        Me.butNCDAdd.Size = New System.Drawing.Size(201, 30)
        Me.butNCDAdd.TabIndex = 4
        Me.butNCDAdd.Text = "Add Descriptor"
        Me.butNCDAdd.UseVisualStyleBackColor = True
        '
        'dgvStrands
        '
        Me.dgvStrands.AllowUserToAddRows = False
        Me.dgvStrands.AllowUserToDeleteRows = False
        Me.dgvStrands.AllowUserToResizeColumns = False
        Me.dgvStrands.AllowUserToResizeRows = False
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.dgvStrands.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle7
        Me.dgvStrands.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvStrands.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCellsExceptHeaders
        Me.dgvStrands.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvStrands.Location = New System.Drawing.Point(8, 60)
        Me.dgvStrands.Margin = New System.Windows.Forms.Padding(4)
        Me.dgvStrands.Name = "dgvStrands"
        Me.dgvStrands.Size = New System.Drawing.Size(901, 663)
        Me.dgvStrands.TabIndex = 3
        '
        'butNCDRemove
        '
        Me.butNCDRemove.Location = New System.Drawing.Point(217, 23)
        Me.butNCDRemove.Margin = New System.Windows.Forms.Padding(4)
        Me.butNCDRemove.Name = "butNCDRemove"
        Me.butNCDRemove.Size = New System.Drawing.Size(201, 28)
        Me.butNCDRemove.TabIndex = 4
        Me.butNCDRemove.Text = "Remove Descriptor"
        Me.butNCDRemove.UseVisualStyleBackColor = True
        '
        'tbKA
        '
        Me.tbKA.Controls.Add(Me.GroupBox1)
        Me.tbKA.Controls.Add(Me.gbKADescriptors)
        Me.tbKA.Location = New System.Drawing.Point(4, 29)
        Me.tbKA.Margin = New System.Windows.Forms.Padding(4)
        Me.tbKA.Name = "tbKA"
        Me.tbKA.Padding = New System.Windows.Forms.Padding(4)
        Me.tbKA.Size = New System.Drawing.Size(1247, 806)
        Me.tbKA.TabIndex = 1
        Me.tbKA.Text = "Key Assessments"
        Me.tbKA.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.butKAExport)
        Me.GroupBox1.Controls.Add(Me.butKADImport)
        Me.GroupBox1.Controls.Add(Me.butKADown)
        Me.GroupBox1.Controls.Add(Me.butKAUp)
        Me.GroupBox1.Controls.Add(Me.lstKAIDS)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.clbNCStrands)
        Me.GroupBox1.Controls.Add(Me.lstKAs)
        Me.GroupBox1.Controls.Add(Me.butKAAdd)
        Me.GroupBox1.Controls.Add(Me.butKARemove)
        Me.GroupBox1.Location = New System.Drawing.Point(5, 7)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Size = New System.Drawing.Size(307, 789)
        Me.GroupBox1.TabIndex = 8
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Key Assessments"
        '
        'butKAExport
        '
        Me.butKAExport.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.butKAExport.Location = New System.Drawing.Point(8, 731)
        Me.butKAExport.Margin = New System.Windows.Forms.Padding(4)
        Me.butKAExport.Name = "butKAExport"
        Me.butKAExport.Size = New System.Drawing.Size(91, 50)
        Me.butKAExport.TabIndex = 10
        Me.butKAExport.Text = "Export KAs"
        Me.butKAExport.UseVisualStyleBackColor = True
        '
        'butKADImport
        '
        Me.butKADImport.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.butKADImport.Location = New System.Drawing.Point(112, 731)
        Me.butKADImport.Margin = New System.Windows.Forms.Padding(4)
        Me.butKADImport.Name = "butKADImport"
        Me.butKADImport.Size = New System.Drawing.Size(91, 50)
        Me.butKADImport.TabIndex = 9
        Me.butKADImport.Text = "Import KAs"
        Me.butKADImport.UseVisualStyleBackColor = True
        '
        'butKADown
        '
        Me.butKADown.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butKADown.Font = New System.Drawing.Font("Wingdings", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.butKADown.Location = New System.Drawing.Point(274, 104)
        Me.butKADown.Margin = New System.Windows.Forms.Padding(4)
        Me.butKADown.Name = "butKADown"
        Me.butKADown.Size = New System.Drawing.Size(33, 31)
        Me.butKADown.TabIndex = 5
        Me.butKADown.Text = "Ú"
        Me.butKADown.UseVisualStyleBackColor = True
        '
        'butKAUp
        '
        Me.butKAUp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butKAUp.Font = New System.Drawing.Font("Wingdings", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.butKAUp.Location = New System.Drawing.Point(274, 65)
        Me.butKAUp.Margin = New System.Windows.Forms.Padding(4)
        Me.butKAUp.Name = "butKAUp"
        Me.butKAUp.Size = New System.Drawing.Size(33, 31)
        Me.butKAUp.TabIndex = 5
        Me.butKAUp.Text = "Ù"
        Me.butKAUp.UseVisualStyleBackColor = True
        '
        'lstKAIDS
        '
        Me.lstKAIDS.FormattingEnabled = True
        Me.lstKAIDS.ItemHeight = 20
        Me.lstKAIDS.Location = New System.Drawing.Point(163, 65)
        Me.lstKAIDS.Margin = New System.Windows.Forms.Padding(4)
        Me.lstKAIDS.Name = "lstKAIDS"
        Me.lstKAIDS.Size = New System.Drawing.Size(41, 244)
        Me.lstKAIDS.TabIndex = 4
        Me.lstKAIDS.Visible = False
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 610)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(178, 20)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Applicable NC Strands"
        '
        'clbNCStrands
        '
        Me.clbNCStrands.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.clbNCStrands.CheckOnClick = True
        Me.clbNCStrands.FormattingEnabled = True
        Me.clbNCStrands.Location = New System.Drawing.Point(8, 630)
        Me.clbNCStrands.Margin = New System.Windows.Forms.Padding(4)
        Me.clbNCStrands.Name = "clbNCStrands"
        Me.clbNCStrands.Size = New System.Drawing.Size(291, 88)
        Me.clbNCStrands.TabIndex = 2
        '
        'lstKAs
        '
        Me.lstKAs.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lstKAs.FormattingEnabled = True
        Me.lstKAs.IntegralHeight = False
        Me.lstKAs.ItemHeight = 20
        Me.lstKAs.Location = New System.Drawing.Point(8, 59)
        Me.lstKAs.Margin = New System.Windows.Forms.Padding(4)
        Me.lstKAs.Name = "lstKAs"
        Me.lstKAs.Size = New System.Drawing.Size(258, 546)
        Me.lstKAs.TabIndex = 0
        '
        'butKAAdd
        '
        Me.butKAAdd.Location = New System.Drawing.Point(8, 22)
        Me.butKAAdd.Margin = New System.Windows.Forms.Padding(4)
        Me.butKAAdd.Name = "butKAAdd"
        Me.butKAAdd.Size = New System.Drawing.Size(95, 30)
        Me.butKAAdd.TabIndex = 1
        Me.butKAAdd.Text = "Add KA"
        Me.butKAAdd.UseVisualStyleBackColor = True
        '
        'butKARemove
        '
        Me.butKARemove.Location = New System.Drawing.Point(111, 22)
        Me.butKARemove.Margin = New System.Windows.Forms.Padding(4)
        Me.butKARemove.Name = "butKARemove"
        Me.butKARemove.Size = New System.Drawing.Size(123, 30)
        Me.butKARemove.TabIndex = 1
        Me.butKARemove.Text = "Remove KA"
        Me.butKARemove.UseVisualStyleBackColor = True
        '
        'gbKADescriptors
        '
        Me.gbKADescriptors.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbKADescriptors.Controls.Add(Me.butKADescriptorExport)
        Me.gbKADescriptors.Controls.Add(Me.butKADescriptorImport)
        Me.gbKADescriptors.Controls.Add(Me.butKADAdd)
        Me.gbKADescriptors.Controls.Add(Me.dgvKADescriptors)
        Me.gbKADescriptors.Controls.Add(Me.butKADRemove)
        Me.gbKADescriptors.Location = New System.Drawing.Point(320, 7)
        Me.gbKADescriptors.Margin = New System.Windows.Forms.Padding(4)
        Me.gbKADescriptors.Name = "gbKADescriptors"
        Me.gbKADescriptors.Padding = New System.Windows.Forms.Padding(4)
        Me.gbKADescriptors.Size = New System.Drawing.Size(916, 789)
        Me.gbKADescriptors.TabIndex = 7
        Me.gbKADescriptors.TabStop = False
        Me.gbKADescriptors.Text = "KA Descriptors"
        '
        'butKADescriptorExport
        '
        Me.butKADescriptorExport.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.butKADescriptorExport.Location = New System.Drawing.Point(8, 731)
        Me.butKADescriptorExport.Margin = New System.Windows.Forms.Padding(4)
        Me.butKADescriptorExport.Name = "butKADescriptorExport"
        Me.butKADescriptorExport.Size = New System.Drawing.Size(121, 50)
        Me.butKADescriptorExport.TabIndex = 10
        Me.butKADescriptorExport.Text = "Export Descriptors"
        Me.butKADescriptorExport.UseVisualStyleBackColor = True
        '
        'butKADescriptorImport
        '
        Me.butKADescriptorImport.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.butKADescriptorImport.Location = New System.Drawing.Point(137, 731)
        Me.butKADescriptorImport.Margin = New System.Windows.Forms.Padding(4)
        Me.butKADescriptorImport.Name = "butKADescriptorImport"
        Me.butKADescriptorImport.Size = New System.Drawing.Size(113, 50)
        Me.butKADescriptorImport.TabIndex = 9
        Me.butKADescriptorImport.Text = "Import Descriptors"
        Me.butKADescriptorImport.UseVisualStyleBackColor = True
        '
        'butKADAdd
        '
        Me.butKADAdd.Location = New System.Drawing.Point(8, 22)
        Me.butKADAdd.Margin = New System.Windows.Forms.Padding(4)
        Me.butKADAdd.Name = "butKADAdd"
        Me.butKADAdd.Size = New System.Drawing.Size(201, 30)
        Me.butKADAdd.TabIndex = 4
        Me.butKADAdd.Text = "Add Descriptor"
        Me.butKADAdd.UseVisualStyleBackColor = True
        '
        'dgvKADescriptors
        '
        Me.dgvKADescriptors.AllowUserToAddRows = False
        Me.dgvKADescriptors.AllowUserToDeleteRows = False
        Me.dgvKADescriptors.AllowUserToResizeColumns = False
        Me.dgvKADescriptors.AllowUserToResizeRows = False
        DataGridViewCellStyle8.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.dgvKADescriptors.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle8
        Me.dgvKADescriptors.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvKADescriptors.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCellsExceptHeaders
        Me.dgvKADescriptors.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvKADescriptors.Location = New System.Drawing.Point(8, 60)
        Me.dgvKADescriptors.Margin = New System.Windows.Forms.Padding(4)
        Me.dgvKADescriptors.Name = "dgvKADescriptors"
        Me.dgvKADescriptors.Size = New System.Drawing.Size(900, 667)
        Me.dgvKADescriptors.TabIndex = 3
        '
        'butKADRemove
        '
        Me.butKADRemove.Location = New System.Drawing.Point(217, 23)
        Me.butKADRemove.Margin = New System.Windows.Forms.Padding(4)
        Me.butKADRemove.Name = "butKADRemove"
        Me.butKADRemove.Size = New System.Drawing.Size(201, 28)
        Me.butKADRemove.TabIndex = 4
        Me.butKADRemove.Text = "Remove Descriptor"
        Me.butKADRemove.UseVisualStyleBackColor = True
        '
        'frmStaffKASetup
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1280, 919)
        Me.ControlBox = False
        Me.Controls.Add(Me.gbSubjects)
        Me.Controls.Add(Me.tcAssessments)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Name = "frmStaffKASetup"
        Me.Text = "Setup NC/KA Descriptors"
        Me.gbSubjects.ResumeLayout(False)
        Me.tcAssessments.ResumeLayout(False)
        Me.tbNC.ResumeLayout(False)
        Me.gbStrands.ResumeLayout(False)
        Me.gbNCDescriptors.ResumeLayout(False)
        CType(Me.dgvStrands, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbKA.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.gbKADescriptors.ResumeLayout(False)
        CType(Me.dgvKADescriptors, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tcAssessments As System.Windows.Forms.TabControl
    Friend WithEvents tbNC As System.Windows.Forms.TabPage
    Friend WithEvents butStrandRemove As System.Windows.Forms.Button
    Friend WithEvents butStrandAdd As System.Windows.Forms.Button
    Friend WithEvents lstStrands As System.Windows.Forms.ListBox
    Friend WithEvents gbSubjects As System.Windows.Forms.GroupBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents dgvStrands As System.Windows.Forms.DataGridView
    Friend WithEvents butNCDRemove As System.Windows.Forms.Button
    Friend WithEvents butNCDAdd As System.Windows.Forms.Button
    Friend WithEvents cmbSubjects As System.Windows.Forms.ComboBox
    Friend WithEvents gbStrands As System.Windows.Forms.GroupBox
    Friend WithEvents gbNCDescriptors As System.Windows.Forms.GroupBox
    Friend WithEvents tbKA As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents clbNCStrands As System.Windows.Forms.CheckedListBox
    Friend WithEvents lstKAs As System.Windows.Forms.ListBox
    Friend WithEvents butKAAdd As System.Windows.Forms.Button
    Friend WithEvents butKARemove As System.Windows.Forms.Button
    Friend WithEvents gbKADescriptors As System.Windows.Forms.GroupBox
    Friend WithEvents butKADAdd As System.Windows.Forms.Button
    Friend WithEvents dgvKADescriptors As System.Windows.Forms.DataGridView
    Friend WithEvents butKADRemove As System.Windows.Forms.Button
    Friend WithEvents lstStrandIDs As System.Windows.Forms.ListBox
    Friend WithEvents lstKAIDS As System.Windows.Forms.ListBox
    Friend WithEvents butKADown As System.Windows.Forms.Button
    Friend WithEvents butKAUp As System.Windows.Forms.Button
    Friend WithEvents butNCDown As System.Windows.Forms.Button
    Friend WithEvents butNCUp As System.Windows.Forms.Button
    Friend WithEvents butNCExport As System.Windows.Forms.Button
    Friend WithEvents butNCStrandImport As System.Windows.Forms.Button
    Friend WithEvents butNCDescriptorExport As System.Windows.Forms.Button
    Friend WithEvents butNCDescriptorImport As System.Windows.Forms.Button
    Friend WithEvents butKAExport As System.Windows.Forms.Button
    Friend WithEvents butKADImport As System.Windows.Forms.Button
    Friend WithEvents butKADescriptorExport As System.Windows.Forms.Button
    Friend WithEvents butKADescriptorImport As System.Windows.Forms.Button
    Friend WithEvents ofdImport As System.Windows.Forms.OpenFileDialog
End Class
