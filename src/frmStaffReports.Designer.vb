<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStaffReports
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
        Me.components = New System.ComponentModel.Container
        Me.mnuSpell = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuCut = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuCopy = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuPaste = New System.Windows.Forms.ToolStripMenuItem
        Me.miAdd = New System.Windows.Forms.ToolStripMenuItem
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.scRepsForms = New System.Windows.Forms.SplitContainer
        Me.scReports = New System.Windows.Forms.SplitContainer
        Me.lstStudents = New System.Windows.Forms.ListBox
        Me.pnlReports = New System.Windows.Forms.Panel
        Me.chkGT = New System.Windows.Forms.CheckBox
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.chkHideReviews = New System.Windows.Forms.CheckBox
        Me.chkHideStatements = New System.Windows.Forms.CheckBox
        Me.lstSpell = New System.Windows.Forms.ListBox
        Me.txtSpellcheck = New System.Windows.Forms.RichTextBox
        Me.txtReports4 = New System.Windows.Forms.RichTextBox
        Me.lblCAP = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.lblEffort = New System.Windows.Forms.Label
        Me.txtReports1 = New System.Windows.Forms.TextBox
        Me.txtReports5 = New System.Windows.Forms.TextBox
        Me.txtReports3 = New System.Windows.Forms.TextBox
        Me.txtReports2 = New System.Windows.Forms.TextBox
        Me.lblKS3 = New System.Windows.Forms.Label
        Me.lblExam = New System.Windows.Forms.Label
        Me.txtReports7 = New System.Windows.Forms.TextBox
        Me.txtReports6 = New System.Windows.Forms.TextBox
        Me.lblPG = New System.Windows.Forms.Label
        Me.lblTG = New System.Windows.Forms.Label
        Me.imgStudent = New System.Windows.Forms.PictureBox
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer
        Me.butDown = New System.Windows.Forms.Button
        Me.butUp = New System.Windows.Forms.Button
        Me.Label5 = New System.Windows.Forms.Label
        Me.lstStatements = New System.Windows.Forms.ListBox
        Me.butCategoryRemove = New System.Windows.Forms.Button
        Me.butAdd = New System.Windows.Forms.Button
        Me.butCategoryEdit = New System.Windows.Forms.Button
        Me.butDelete = New System.Windows.Forms.Button
        Me.butCategoryAdd = New System.Windows.Forms.Button
        Me.butEdit = New System.Windows.Forms.Button
        Me.cmbBanks = New System.Windows.Forms.ComboBox
        Me.scReviewsHTRs = New System.Windows.Forms.SplitContainer
        Me.scReviews = New System.Windows.Forms.SplitContainer
        Me.gbHTR = New System.Windows.Forms.GroupBox
        Me.dgvHTR = New System.Windows.Forms.DataGridView
        Me.gbAttendance = New System.Windows.Forms.GroupBox
        Me.dgvAttendance = New System.Windows.Forms.DataGridView
        Me.dgvKAs = New System.Windows.Forms.DataGridView
        Me.gbSubAtt = New System.Windows.Forms.GroupBox
        Me.dgvSubjectAttendance = New System.Windows.Forms.DataGridView
        Me.rtbSubjectComment = New System.Windows.Forms.RichTextBox
        Me.txtSubjectKS3 = New System.Windows.Forms.TextBox
        Me.lblSubjectKS3 = New System.Windows.Forms.Label
        Me.txtSubjectPG = New System.Windows.Forms.TextBox
        Me.txtSubjectTG = New System.Windows.Forms.TextBox
        Me.lblSubjectPG = New System.Windows.Forms.Label
        Me.lblSubjectTG = New System.Windows.Forms.Label
        Me.lblSubjectEff = New System.Windows.Forms.Label
        Me.txtSubjectExam = New System.Windows.Forms.TextBox
        Me.txtSubjectEff = New System.Windows.Forms.TextBox
        Me.lblSubjectExam = New System.Windows.Forms.Label
        Me.txtSubjectCAP = New System.Windows.Forms.TextBox
        Me.lblSubjectCAP = New System.Windows.Forms.Label
        Me.lstSubjects = New System.Windows.Forms.ListBox
        Me.lblName = New System.Windows.Forms.Label
        Me.cmbClasses = New System.Windows.Forms.ComboBox
        Me.mnuSpell.SuspendLayout()
        CType(Me.scRepsForms, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.scRepsForms.Panel1.SuspendLayout()
        Me.scRepsForms.Panel2.SuspendLayout()
        Me.scRepsForms.SuspendLayout()
        CType(Me.scReports, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.scReports.Panel1.SuspendLayout()
        Me.scReports.Panel2.SuspendLayout()
        Me.scReports.SuspendLayout()
        Me.pnlReports.SuspendLayout()
        CType(Me.imgStudent, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        CType(Me.scReviewsHTRs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.scReviewsHTRs.Panel1.SuspendLayout()
        Me.scReviewsHTRs.Panel2.SuspendLayout()
        Me.scReviewsHTRs.SuspendLayout()
        CType(Me.scReviews, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.scReviews.Panel1.SuspendLayout()
        Me.scReviews.Panel2.SuspendLayout()
        Me.scReviews.SuspendLayout()
        Me.gbHTR.SuspendLayout()
        CType(Me.dgvHTR, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbAttendance.SuspendLayout()
        CType(Me.dgvAttendance, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvKAs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbSubAtt.SuspendLayout()
        CType(Me.dgvSubjectAttendance, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'mnuSpell
        '
        Me.mnuSpell.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.mnuSpell.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCut, Me.mnuCopy, Me.mnuPaste, Me.miAdd})
        Me.mnuSpell.Name = "ContextMenuStrip1"
        Me.mnuSpell.Size = New System.Drawing.Size(148, 100)
        '
        'mnuCut
        '
        Me.mnuCut.Name = "mnuCut"
        Me.mnuCut.Size = New System.Drawing.Size(147, 24)
        Me.mnuCut.Text = "Cut"
        '
        'mnuCopy
        '
        Me.mnuCopy.Name = "mnuCopy"
        Me.mnuCopy.Size = New System.Drawing.Size(147, 24)
        Me.mnuCopy.Text = "Copy"
        '
        'mnuPaste
        '
        Me.mnuPaste.Name = "mnuPaste"
        Me.mnuPaste.Size = New System.Drawing.Size(147, 24)
        Me.mnuPaste.Text = "Paste"
        '
        'miAdd
        '
        Me.miAdd.Name = "miAdd"
        Me.miAdd.Size = New System.Drawing.Size(147, 24)
        Me.miAdd.Text = "Add Word"
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 500
        '
        'scRepsForms
        '
        Me.scRepsForms.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.scRepsForms.BackColor = System.Drawing.Color.LightSteelBlue
        Me.scRepsForms.Location = New System.Drawing.Point(9, 37)
        Me.scRepsForms.Margin = New System.Windows.Forms.Padding(4)
        Me.scRepsForms.Name = "scRepsForms"
        '
        'scRepsForms.Panel1
        '
        Me.scRepsForms.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.scRepsForms.Panel1.Controls.Add(Me.scReports)
        '
        'scRepsForms.Panel2
        '
        Me.scRepsForms.Panel2.BackColor = System.Drawing.SystemColors.Control
        Me.scRepsForms.Panel2.Controls.Add(Me.gbSubAtt)
        Me.scRepsForms.Panel2.Controls.Add(Me.rtbSubjectComment)
        Me.scRepsForms.Panel2.Controls.Add(Me.txtSubjectKS3)
        Me.scRepsForms.Panel2.Controls.Add(Me.lblSubjectKS3)
        Me.scRepsForms.Panel2.Controls.Add(Me.txtSubjectPG)
        Me.scRepsForms.Panel2.Controls.Add(Me.txtSubjectTG)
        Me.scRepsForms.Panel2.Controls.Add(Me.lblSubjectPG)
        Me.scRepsForms.Panel2.Controls.Add(Me.lblSubjectTG)
        Me.scRepsForms.Panel2.Controls.Add(Me.lblSubjectEff)
        Me.scRepsForms.Panel2.Controls.Add(Me.txtSubjectExam)
        Me.scRepsForms.Panel2.Controls.Add(Me.txtSubjectEff)
        Me.scRepsForms.Panel2.Controls.Add(Me.lblSubjectExam)
        Me.scRepsForms.Panel2.Controls.Add(Me.txtSubjectCAP)
        Me.scRepsForms.Panel2.Controls.Add(Me.lblSubjectCAP)
        Me.scRepsForms.Panel2.Controls.Add(Me.lstSubjects)
        Me.scRepsForms.Size = New System.Drawing.Size(1212, 585)
        Me.scRepsForms.SplitterDistance = 826
        Me.scRepsForms.SplitterWidth = 5
        Me.scRepsForms.TabIndex = 22
        '
        'scReports
        '
        Me.scReports.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.scReports.BackColor = System.Drawing.SystemColors.Control
        Me.scReports.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.scReports.ForeColor = System.Drawing.SystemColors.ControlText
        Me.scReports.Location = New System.Drawing.Point(4, 4)
        Me.scReports.Margin = New System.Windows.Forms.Padding(4)
        Me.scReports.Name = "scReports"
        Me.scReports.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'scReports.Panel1
        '
        Me.scReports.Panel1.Controls.Add(Me.lstStudents)
        Me.scReports.Panel1.Controls.Add(Me.pnlReports)
        '
        'scReports.Panel2
        '
        Me.scReports.Panel2.Controls.Add(Me.SplitContainer2)
        Me.scReports.Size = New System.Drawing.Size(818, 576)
        Me.scReports.SplitterDistance = 255
        Me.scReports.SplitterWidth = 12
        Me.scReports.TabIndex = 21
        '
        'lstStudents
        '
        Me.lstStudents.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lstStudents.FormattingEnabled = True
        Me.lstStudents.IntegralHeight = False
        Me.lstStudents.ItemHeight = 16
        Me.lstStudents.Location = New System.Drawing.Point(7, 11)
        Me.lstStudents.Margin = New System.Windows.Forms.Padding(4)
        Me.lstStudents.Name = "lstStudents"
        Me.lstStudents.Size = New System.Drawing.Size(179, 234)
        Me.lstStudents.TabIndex = 16
        '
        'pnlReports
        '
        Me.pnlReports.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.pnlReports.Controls.Add(Me.chkGT)
        Me.pnlReports.Controls.Add(Me.TextBox1)
        Me.pnlReports.Controls.Add(Me.chkHideReviews)
        Me.pnlReports.Controls.Add(Me.chkHideStatements)
        Me.pnlReports.Controls.Add(Me.lstSpell)
        Me.pnlReports.Controls.Add(Me.txtSpellcheck)
        Me.pnlReports.Controls.Add(Me.txtReports4)
        Me.pnlReports.Controls.Add(Me.lblCAP)
        Me.pnlReports.Controls.Add(Me.Label4)
        Me.pnlReports.Controls.Add(Me.lblEffort)
        Me.pnlReports.Controls.Add(Me.txtReports1)
        Me.pnlReports.Controls.Add(Me.txtReports5)
        Me.pnlReports.Controls.Add(Me.txtReports3)
        Me.pnlReports.Controls.Add(Me.txtReports2)
        Me.pnlReports.Controls.Add(Me.lblKS3)
        Me.pnlReports.Controls.Add(Me.lblExam)
        Me.pnlReports.Controls.Add(Me.txtReports7)
        Me.pnlReports.Controls.Add(Me.txtReports6)
        Me.pnlReports.Controls.Add(Me.lblPG)
        Me.pnlReports.Controls.Add(Me.lblTG)
        Me.pnlReports.Controls.Add(Me.imgStudent)
        Me.pnlReports.Location = New System.Drawing.Point(197, 4)
        Me.pnlReports.Margin = New System.Windows.Forms.Padding(4)
        Me.pnlReports.Name = "pnlReports"
        Me.pnlReports.Size = New System.Drawing.Size(615, 246)
        Me.pnlReports.TabIndex = 17
        '
        'chkGT
        '
        Me.chkGT.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkGT.FlatAppearance.BorderColor = System.Drawing.Color.Maroon
        Me.chkGT.FlatAppearance.CheckedBackColor = System.Drawing.Color.Gold
        Me.chkGT.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkGT.Font = New System.Drawing.Font("Verdana", 10.0!)
        Me.chkGT.Location = New System.Drawing.Point(105, 98)
        Me.chkGT.Name = "chkGT"
        Me.chkGT.Size = New System.Drawing.Size(197, 56)
        Me.chkGT.TabIndex = 17
        Me.chkGT.Text = "Click to Nominate for G and T"
        Me.chkGT.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkGT.UseVisualStyleBackColor = True
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(477, 14)
        Me.TextBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(85, 22)
        Me.TextBox1.TabIndex = 13
        Me.TextBox1.Visible = False
        '
        'chkHideReviews
        '
        Me.chkHideReviews.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkHideReviews.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkHideReviews.Checked = True
        Me.chkHideReviews.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkHideReviews.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.chkHideReviews.Location = New System.Drawing.Point(479, 193)
        Me.chkHideReviews.Margin = New System.Windows.Forms.Padding(4)
        Me.chkHideReviews.Name = "chkHideReviews"
        Me.chkHideReviews.Size = New System.Drawing.Size(128, 50)
        Me.chkHideReviews.TabIndex = 13
        Me.chkHideReviews.Text = "Hide Reviews and Absences"
        Me.chkHideReviews.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.chkHideReviews.UseVisualStyleBackColor = True
        '
        'chkHideStatements
        '
        Me.chkHideStatements.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkHideStatements.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkHideStatements.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkHideStatements.Checked = True
        Me.chkHideStatements.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkHideStatements.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.chkHideStatements.Location = New System.Drawing.Point(479, 140)
        Me.chkHideStatements.Margin = New System.Windows.Forms.Padding(4)
        Me.chkHideStatements.Name = "chkHideStatements"
        Me.chkHideStatements.Size = New System.Drawing.Size(128, 44)
        Me.chkHideStatements.TabIndex = 13
        Me.chkHideStatements.Text = "Hide Statements"
        Me.chkHideStatements.UseVisualStyleBackColor = True
        '
        'lstSpell
        '
        Me.lstSpell.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstSpell.FormattingEnabled = True
        Me.lstSpell.IntegralHeight = False
        Me.lstSpell.ItemHeight = 16
        Me.lstSpell.Location = New System.Drawing.Point(479, 7)
        Me.lstSpell.Margin = New System.Windows.Forms.Padding(4)
        Me.lstSpell.Name = "lstSpell"
        Me.lstSpell.Size = New System.Drawing.Size(127, 126)
        Me.lstSpell.TabIndex = 12
        '
        'txtSpellcheck
        '
        Me.txtSpellcheck.Location = New System.Drawing.Point(760, 31)
        Me.txtSpellcheck.Margin = New System.Windows.Forms.Padding(4)
        Me.txtSpellcheck.Name = "txtSpellcheck"
        Me.txtSpellcheck.Size = New System.Drawing.Size(48, 52)
        Me.txtSpellcheck.TabIndex = 11
        Me.txtSpellcheck.Tag = "comment"
        Me.txtSpellcheck.Text = ""
        Me.txtSpellcheck.Visible = False
        '
        'txtReports4
        '
        Me.txtReports4.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtReports4.ContextMenuStrip = Me.mnuSpell
        Me.txtReports4.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReports4.Location = New System.Drawing.Point(8, 157)
        Me.txtReports4.Margin = New System.Windows.Forms.Padding(4)
        Me.txtReports4.Name = "txtReports4"
        Me.txtReports4.Size = New System.Drawing.Size(461, 86)
        Me.txtReports4.TabIndex = 6
        Me.txtReports4.Tag = "comment"
        Me.txtReports4.Text = ""
        '
        'lblCAP
        '
        Me.lblCAP.AutoSize = True
        Me.lblCAP.Location = New System.Drawing.Point(7, 14)
        Me.lblCAP.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblCAP.Name = "lblCAP"
        Me.lblCAP.Size = New System.Drawing.Size(35, 17)
        Me.lblCAP.TabIndex = 3
        Me.lblCAP.Text = "CAP"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(7, 130)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(67, 17)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "Comment"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblEffort
        '
        Me.lblEffort.AutoSize = True
        Me.lblEffort.Location = New System.Drawing.Point(7, 43)
        Me.lblEffort.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblEffort.Name = "lblEffort"
        Me.lblEffort.Size = New System.Drawing.Size(42, 17)
        Me.lblEffort.TabIndex = 4
        Me.lblEffort.Text = "Effort"
        Me.lblEffort.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'txtReports1
        '
        Me.txtReports1.Font = New System.Drawing.Font("Verdana", 9.75!)
        Me.txtReports1.Location = New System.Drawing.Point(105, 7)
        Me.txtReports1.Margin = New System.Windows.Forms.Padding(4)
        Me.txtReports1.Name = "txtReports1"
        Me.txtReports1.Size = New System.Drawing.Size(81, 27)
        Me.txtReports1.TabIndex = 0
        Me.txtReports1.Tag = "Attainment"
        '
        'txtReports5
        '
        Me.txtReports5.Font = New System.Drawing.Font("Verdana", 9.75!)
        Me.txtReports5.Location = New System.Drawing.Point(303, 66)
        Me.txtReports5.Margin = New System.Windows.Forms.Padding(4)
        Me.txtReports5.Name = "txtReports5"
        Me.txtReports5.Size = New System.Drawing.Size(81, 27)
        Me.txtReports5.TabIndex = 5
        Me.txtReports5.Tag = "AT_Level"
        '
        'txtReports3
        '
        Me.txtReports3.Font = New System.Drawing.Font("Verdana", 9.75!)
        Me.txtReports3.Location = New System.Drawing.Point(105, 66)
        Me.txtReports3.Margin = New System.Windows.Forms.Padding(4)
        Me.txtReports3.Name = "txtReports3"
        Me.txtReports3.Size = New System.Drawing.Size(81, 27)
        Me.txtReports3.TabIndex = 2
        Me.txtReports3.Tag = "Exam"
        '
        'txtReports2
        '
        Me.txtReports2.Font = New System.Drawing.Font("Verdana", 9.75!)
        Me.txtReports2.Location = New System.Drawing.Point(105, 37)
        Me.txtReports2.Margin = New System.Windows.Forms.Padding(4)
        Me.txtReports2.Name = "txtReports2"
        Me.txtReports2.Size = New System.Drawing.Size(81, 27)
        Me.txtReports2.TabIndex = 1
        Me.txtReports2.Tag = "Effort"
        '
        'lblKS3
        '
        Me.lblKS3.AutoSize = True
        Me.lblKS3.Location = New System.Drawing.Point(220, 73)
        Me.lblKS3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblKS3.Name = "lblKS3"
        Me.lblKS3.Size = New System.Drawing.Size(56, 17)
        Me.lblKS3.TabIndex = 7
        Me.lblKS3.Text = "KS3 TA"
        Me.lblKS3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblExam
        '
        Me.lblExam.AutoSize = True
        Me.lblExam.Location = New System.Drawing.Point(7, 73)
        Me.lblExam.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblExam.Name = "lblExam"
        Me.lblExam.Size = New System.Drawing.Size(42, 17)
        Me.lblExam.TabIndex = 7
        Me.lblExam.Text = "Exam"
        Me.lblExam.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'txtReports7
        '
        Me.txtReports7.Font = New System.Drawing.Font("Verdana", 9.75!)
        Me.txtReports7.Location = New System.Drawing.Point(303, 37)
        Me.txtReports7.Margin = New System.Windows.Forms.Padding(4)
        Me.txtReports7.Name = "txtReports7"
        Me.txtReports7.Size = New System.Drawing.Size(81, 27)
        Me.txtReports7.TabIndex = 4
        Me.txtReports7.Tag = "PG"
        Me.txtReports7.Visible = False
        '
        'txtReports6
        '
        Me.txtReports6.Font = New System.Drawing.Font("Verdana", 9.75!)
        Me.txtReports6.Location = New System.Drawing.Point(303, 7)
        Me.txtReports6.Margin = New System.Windows.Forms.Padding(4)
        Me.txtReports6.Name = "txtReports6"
        Me.txtReports6.Size = New System.Drawing.Size(81, 27)
        Me.txtReports6.TabIndex = 3
        Me.txtReports6.Tag = "TG"
        Me.txtReports6.Visible = False
        '
        'lblPG
        '
        Me.lblPG.AutoSize = True
        Me.lblPG.Location = New System.Drawing.Point(220, 43)
        Me.lblPG.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblPG.Name = "lblPG"
        Me.lblPG.Size = New System.Drawing.Size(28, 17)
        Me.lblPG.TabIndex = 16
        Me.lblPG.Text = "PG"
        Me.lblPG.Visible = False
        '
        'lblTG
        '
        Me.lblTG.AutoSize = True
        Me.lblTG.Location = New System.Drawing.Point(220, 14)
        Me.lblTG.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTG.Name = "lblTG"
        Me.lblTG.Size = New System.Drawing.Size(28, 17)
        Me.lblTG.TabIndex = 16
        Me.lblTG.Text = "TG"
        Me.lblTG.Visible = False
        '
        'imgStudent
        '
        Me.imgStudent.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.imgStudent.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.imgStudent.InitialImage = My.Resources.Resources.search_user
        Me.imgStudent.Location = New System.Drawing.Point(361, 7)
        Me.imgStudent.Margin = New System.Windows.Forms.Padding(4)
        Me.imgStudent.Name = "imgStudent"
        Me.imgStudent.Size = New System.Drawing.Size(109, 122)
        Me.imgStudent.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.imgStudent.TabIndex = 2
        Me.imgStudent.TabStop = False
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.SplitContainer2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SplitContainer2.Location = New System.Drawing.Point(7, 4)
        Me.SplitContainer2.Margin = New System.Windows.Forms.Padding(4)
        Me.SplitContainer2.Name = "SplitContainer2"
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.butDown)
        Me.SplitContainer2.Panel1.Controls.Add(Me.butUp)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Label5)
        Me.SplitContainer2.Panel1.Controls.Add(Me.lstStatements)
        Me.SplitContainer2.Panel1.Controls.Add(Me.butCategoryRemove)
        Me.SplitContainer2.Panel1.Controls.Add(Me.butAdd)
        Me.SplitContainer2.Panel1.Controls.Add(Me.butCategoryEdit)
        Me.SplitContainer2.Panel1.Controls.Add(Me.butDelete)
        Me.SplitContainer2.Panel1.Controls.Add(Me.butCategoryAdd)
        Me.SplitContainer2.Panel1.Controls.Add(Me.butEdit)
        Me.SplitContainer2.Panel1.Controls.Add(Me.cmbBanks)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.BackColor = System.Drawing.Color.LightSteelBlue
        Me.SplitContainer2.Panel2.Controls.Add(Me.scReviewsHTRs)
        Me.SplitContainer2.Size = New System.Drawing.Size(805, 283)
        Me.SplitContainer2.SplitterDistance = 373
        Me.SplitContainer2.SplitterWidth = 5
        Me.SplitContainer2.TabIndex = 29
        '
        'butDown
        '
        Me.butDown.Font = New System.Drawing.Font("Wingdings", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.butDown.Location = New System.Drawing.Point(5, 144)
        Me.butDown.Margin = New System.Windows.Forms.Padding(4)
        Me.butDown.Name = "butDown"
        Me.butDown.Size = New System.Drawing.Size(31, 28)
        Me.butDown.TabIndex = 28
        Me.butDown.Text = "Ú"
        Me.butDown.UseVisualStyleBackColor = True
        '
        'butUp
        '
        Me.butUp.Font = New System.Drawing.Font("Wingdings", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.butUp.Location = New System.Drawing.Point(5, 90)
        Me.butUp.Margin = New System.Windows.Forms.Padding(4)
        Me.butUp.Name = "butUp"
        Me.butUp.Size = New System.Drawing.Size(31, 28)
        Me.butUp.TabIndex = 28
        Me.butUp.Text = "Ù"
        Me.butUp.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(4, 7)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(76, 17)
        Me.Label5.TabIndex = 26
        Me.Label5.Text = "Categories"
        '
        'lstStatements
        '
        Me.lstStatements.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstStatements.FormattingEnabled = True
        Me.lstStatements.IntegralHeight = False
        Me.lstStatements.ItemHeight = 16
        Me.lstStatements.Location = New System.Drawing.Point(43, 65)
        Me.lstStatements.Margin = New System.Windows.Forms.Padding(4)
        Me.lstStatements.Name = "lstStatements"
        Me.lstStatements.Size = New System.Drawing.Size(324, 178)
        Me.lstStatements.TabIndex = 20
        '
        'butCategoryRemove
        '
        Me.butCategoryRemove.Location = New System.Drawing.Point(255, 32)
        Me.butCategoryRemove.Margin = New System.Windows.Forms.Padding(4)
        Me.butCategoryRemove.Name = "butCategoryRemove"
        Me.butCategoryRemove.Size = New System.Drawing.Size(134, 26)
        Me.butCategoryRemove.TabIndex = 27
        Me.butCategoryRemove.Text = "Remove Category"
        Me.butCategoryRemove.UseVisualStyleBackColor = True
        '
        'butAdd
        '
        Me.butAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.butAdd.Location = New System.Drawing.Point(7, 251)
        Me.butAdd.Margin = New System.Windows.Forms.Padding(4)
        Me.butAdd.Name = "butAdd"
        Me.butAdd.Size = New System.Drawing.Size(111, 26)
        Me.butAdd.TabIndex = 21
        Me.butAdd.Text = "Add Statement"
        Me.butAdd.UseVisualStyleBackColor = True
        '
        'butCategoryEdit
        '
        Me.butCategoryEdit.Location = New System.Drawing.Point(125, 32)
        Me.butCategoryEdit.Margin = New System.Windows.Forms.Padding(4)
        Me.butCategoryEdit.Name = "butCategoryEdit"
        Me.butCategoryEdit.Size = New System.Drawing.Size(121, 26)
        Me.butCategoryEdit.TabIndex = 27
        Me.butCategoryEdit.Text = "Edit Category"
        Me.butCategoryEdit.UseVisualStyleBackColor = True
        '
        'butDelete
        '
        Me.butDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.butDelete.Location = New System.Drawing.Point(245, 251)
        Me.butDelete.Margin = New System.Windows.Forms.Padding(4)
        Me.butDelete.Name = "butDelete"
        Me.butDelete.Size = New System.Drawing.Size(144, 26)
        Me.butDelete.TabIndex = 22
        Me.butDelete.Text = "Remove Statement"
        Me.butDelete.UseVisualStyleBackColor = True
        '
        'butCategoryAdd
        '
        Me.butCategoryAdd.Location = New System.Drawing.Point(3, 32)
        Me.butCategoryAdd.Margin = New System.Windows.Forms.Padding(4)
        Me.butCategoryAdd.Name = "butCategoryAdd"
        Me.butCategoryAdd.Size = New System.Drawing.Size(115, 26)
        Me.butCategoryAdd.TabIndex = 27
        Me.butCategoryAdd.Text = "Add Category"
        Me.butCategoryAdd.UseVisualStyleBackColor = True
        '
        'butEdit
        '
        Me.butEdit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.butEdit.Location = New System.Drawing.Point(123, 251)
        Me.butEdit.Margin = New System.Windows.Forms.Padding(4)
        Me.butEdit.Name = "butEdit"
        Me.butEdit.Size = New System.Drawing.Size(114, 26)
        Me.butEdit.TabIndex = 23
        Me.butEdit.Text = "Edit Statement"
        Me.butEdit.UseVisualStyleBackColor = True
        '
        'cmbBanks
        '
        Me.cmbBanks.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbBanks.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBanks.FormattingEnabled = True
        Me.cmbBanks.Location = New System.Drawing.Point(92, 5)
        Me.cmbBanks.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbBanks.Name = "cmbBanks"
        Me.cmbBanks.Size = New System.Drawing.Size(268, 24)
        Me.cmbBanks.TabIndex = 18
        '
        'scReviewsHTRs
        '
        Me.scReviewsHTRs.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.scReviewsHTRs.Location = New System.Drawing.Point(3, -1)
        Me.scReviewsHTRs.Name = "scReviewsHTRs"
        Me.scReviewsHTRs.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'scReviewsHTRs.Panel1
        '
        Me.scReviewsHTRs.Panel1.Controls.Add(Me.scReviews)
        '
        'scReviewsHTRs.Panel2
        '
        Me.scReviewsHTRs.Panel2.Controls.Add(Me.dgvKAs)
        Me.scReviewsHTRs.Size = New System.Drawing.Size(414, 278)
        Me.scReviewsHTRs.SplitterDistance = 139
        Me.scReviewsHTRs.TabIndex = 26
        '
        'scReviews
        '
        Me.scReviews.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.scReviews.Location = New System.Drawing.Point(4, 0)
        Me.scReviews.Name = "scReviews"
        '
        'scReviews.Panel1
        '
        Me.scReviews.Panel1.Controls.Add(Me.gbHTR)
        '
        'scReviews.Panel2
        '
        Me.scReviews.Panel2.Controls.Add(Me.gbAttendance)
        Me.scReviews.Size = New System.Drawing.Size(406, 136)
        Me.scReviews.SplitterDistance = 208
        Me.scReviews.TabIndex = 26
        '
        'gbHTR
        '
        Me.gbHTR.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbHTR.BackColor = System.Drawing.Color.White
        Me.gbHTR.Controls.Add(Me.dgvHTR)
        Me.gbHTR.Location = New System.Drawing.Point(5, 4)
        Me.gbHTR.Margin = New System.Windows.Forms.Padding(4)
        Me.gbHTR.Name = "gbHTR"
        Me.gbHTR.Padding = New System.Windows.Forms.Padding(4)
        Me.gbHTR.Size = New System.Drawing.Size(199, 132)
        Me.gbHTR.TabIndex = 24
        Me.gbHTR.TabStop = False
        Me.gbHTR.Text = "Reviews Summary"
        '
        'dgvHTR
        '
        Me.dgvHTR.AllowUserToAddRows = False
        Me.dgvHTR.AllowUserToDeleteRows = False
        Me.dgvHTR.AllowUserToResizeColumns = False
        Me.dgvHTR.AllowUserToResizeRows = False
        Me.dgvHTR.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvHTR.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvHTR.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvHTR.Location = New System.Drawing.Point(8, 18)
        Me.dgvHTR.Margin = New System.Windows.Forms.Padding(4)
        Me.dgvHTR.Name = "dgvHTR"
        Me.dgvHTR.RowHeadersVisible = False
        Me.dgvHTR.Size = New System.Drawing.Size(183, 107)
        Me.dgvHTR.TabIndex = 0
        '
        'gbAttendance
        '
        Me.gbAttendance.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbAttendance.BackColor = System.Drawing.Color.White
        Me.gbAttendance.Controls.Add(Me.dgvAttendance)
        Me.gbAttendance.Location = New System.Drawing.Point(5, 5)
        Me.gbAttendance.Margin = New System.Windows.Forms.Padding(4)
        Me.gbAttendance.Name = "gbAttendance"
        Me.gbAttendance.Padding = New System.Windows.Forms.Padding(4)
        Me.gbAttendance.Size = New System.Drawing.Size(189, 131)
        Me.gbAttendance.TabIndex = 25
        Me.gbAttendance.TabStop = False
        Me.gbAttendance.Text = "Attendance Summary"
        '
        'dgvAttendance
        '
        Me.dgvAttendance.AllowUserToAddRows = False
        Me.dgvAttendance.AllowUserToDeleteRows = False
        Me.dgvAttendance.AllowUserToResizeColumns = False
        Me.dgvAttendance.AllowUserToResizeRows = False
        Me.dgvAttendance.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvAttendance.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvAttendance.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvAttendance.Location = New System.Drawing.Point(8, 18)
        Me.dgvAttendance.Margin = New System.Windows.Forms.Padding(4)
        Me.dgvAttendance.Name = "dgvAttendance"
        Me.dgvAttendance.RowHeadersVisible = False
        Me.dgvAttendance.Size = New System.Drawing.Size(173, 104)
        Me.dgvAttendance.TabIndex = 0
        '
        'dgvKAs
        '
        Me.dgvKAs.AllowUserToAddRows = False
        Me.dgvKAs.AllowUserToDeleteRows = False
        Me.dgvKAs.AllowUserToResizeColumns = False
        Me.dgvKAs.AllowUserToResizeRows = False
        Me.dgvKAs.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvKAs.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvKAs.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCellsExceptHeaders
        Me.dgvKAs.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvKAs.Location = New System.Drawing.Point(3, 3)
        Me.dgvKAs.Name = "dgvKAs"
        Me.dgvKAs.RowHeadersVisible = False
        Me.dgvKAs.RowTemplate.Height = 24
        Me.dgvKAs.Size = New System.Drawing.Size(408, 132)
        Me.dgvKAs.TabIndex = 0
        '
        'gbSubAtt
        '
        Me.gbSubAtt.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbSubAtt.Controls.Add(Me.dgvSubjectAttendance)
        Me.gbSubAtt.Location = New System.Drawing.Point(539, 207)
        Me.gbSubAtt.Margin = New System.Windows.Forms.Padding(4)
        Me.gbSubAtt.Name = "gbSubAtt"
        Me.gbSubAtt.Padding = New System.Windows.Forms.Padding(4)
        Me.gbSubAtt.Size = New System.Drawing.Size(137, 181)
        Me.gbSubAtt.TabIndex = 25
        Me.gbSubAtt.TabStop = False
        Me.gbSubAtt.Text = "Attendance Summary"
        '
        'dgvSubjectAttendance
        '
        Me.dgvSubjectAttendance.AllowUserToAddRows = False
        Me.dgvSubjectAttendance.AllowUserToDeleteRows = False
        Me.dgvSubjectAttendance.AllowUserToResizeColumns = False
        Me.dgvSubjectAttendance.AllowUserToResizeRows = False
        Me.dgvSubjectAttendance.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvSubjectAttendance.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvSubjectAttendance.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvSubjectAttendance.Location = New System.Drawing.Point(8, 39)
        Me.dgvSubjectAttendance.Margin = New System.Windows.Forms.Padding(4)
        Me.dgvSubjectAttendance.Name = "dgvSubjectAttendance"
        Me.dgvSubjectAttendance.RowHeadersVisible = False
        Me.dgvSubjectAttendance.Size = New System.Drawing.Size(121, 134)
        Me.dgvSubjectAttendance.TabIndex = 24
        '
        'rtbSubjectComment
        '
        Me.rtbSubjectComment.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rtbSubjectComment.ContextMenuStrip = Me.mnuSpell
        Me.rtbSubjectComment.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtbSubjectComment.Location = New System.Drawing.Point(13, 284)
        Me.rtbSubjectComment.Margin = New System.Windows.Forms.Padding(4)
        Me.rtbSubjectComment.Name = "rtbSubjectComment"
        Me.rtbSubjectComment.Size = New System.Drawing.Size(361, 293)
        Me.rtbSubjectComment.TabIndex = 23
        Me.rtbSubjectComment.Tag = "comment"
        Me.rtbSubjectComment.Text = ""
        '
        'txtSubjectKS3
        '
        Me.txtSubjectKS3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSubjectKS3.Font = New System.Drawing.Font("Verdana", 9.75!)
        Me.txtSubjectKS3.Location = New System.Drawing.Point(275, 171)
        Me.txtSubjectKS3.Margin = New System.Windows.Forms.Padding(4)
        Me.txtSubjectKS3.Name = "txtSubjectKS3"
        Me.txtSubjectKS3.Size = New System.Drawing.Size(80, 27)
        Me.txtSubjectKS3.TabIndex = 18
        Me.txtSubjectKS3.Tag = "AT_Level"
        '
        'lblSubjectKS3
        '
        Me.lblSubjectKS3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSubjectKS3.AutoSize = True
        Me.lblSubjectKS3.Location = New System.Drawing.Point(215, 178)
        Me.lblSubjectKS3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblSubjectKS3.Name = "lblSubjectKS3"
        Me.lblSubjectKS3.Size = New System.Drawing.Size(56, 17)
        Me.lblSubjectKS3.TabIndex = 17
        Me.lblSubjectKS3.Text = "KS3 TA"
        Me.lblSubjectKS3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'txtSubjectPG
        '
        Me.txtSubjectPG.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSubjectPG.Font = New System.Drawing.Font("Verdana", 9.75!)
        Me.txtSubjectPG.Location = New System.Drawing.Point(275, 139)
        Me.txtSubjectPG.Margin = New System.Windows.Forms.Padding(4)
        Me.txtSubjectPG.Name = "txtSubjectPG"
        Me.txtSubjectPG.Size = New System.Drawing.Size(80, 27)
        Me.txtSubjectPG.TabIndex = 20
        Me.txtSubjectPG.Tag = "PG"
        Me.txtSubjectPG.Visible = False
        '
        'txtSubjectTG
        '
        Me.txtSubjectTG.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSubjectTG.Font = New System.Drawing.Font("Verdana", 9.75!)
        Me.txtSubjectTG.Location = New System.Drawing.Point(275, 107)
        Me.txtSubjectTG.Margin = New System.Windows.Forms.Padding(4)
        Me.txtSubjectTG.Name = "txtSubjectTG"
        Me.txtSubjectTG.Size = New System.Drawing.Size(80, 27)
        Me.txtSubjectTG.TabIndex = 19
        Me.txtSubjectTG.Tag = "TG"
        Me.txtSubjectTG.Visible = False
        '
        'lblSubjectPG
        '
        Me.lblSubjectPG.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSubjectPG.AutoSize = True
        Me.lblSubjectPG.Location = New System.Drawing.Point(215, 146)
        Me.lblSubjectPG.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblSubjectPG.Name = "lblSubjectPG"
        Me.lblSubjectPG.Size = New System.Drawing.Size(28, 17)
        Me.lblSubjectPG.TabIndex = 22
        Me.lblSubjectPG.Text = "PG"
        Me.lblSubjectPG.Visible = False
        '
        'lblSubjectTG
        '
        Me.lblSubjectTG.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSubjectTG.AutoSize = True
        Me.lblSubjectTG.Location = New System.Drawing.Point(215, 114)
        Me.lblSubjectTG.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblSubjectTG.Name = "lblSubjectTG"
        Me.lblSubjectTG.Size = New System.Drawing.Size(28, 17)
        Me.lblSubjectTG.TabIndex = 21
        Me.lblSubjectTG.Text = "TG"
        Me.lblSubjectTG.Visible = False
        '
        'lblSubjectEff
        '
        Me.lblSubjectEff.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSubjectEff.AutoSize = True
        Me.lblSubjectEff.Location = New System.Drawing.Point(215, 50)
        Me.lblSubjectEff.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblSubjectEff.Name = "lblSubjectEff"
        Me.lblSubjectEff.Size = New System.Drawing.Size(42, 17)
        Me.lblSubjectEff.TabIndex = 9
        Me.lblSubjectEff.Text = "Effort"
        Me.lblSubjectEff.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'txtSubjectExam
        '
        Me.txtSubjectExam.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSubjectExam.Font = New System.Drawing.Font("Verdana", 9.75!)
        Me.txtSubjectExam.Location = New System.Drawing.Point(275, 75)
        Me.txtSubjectExam.Margin = New System.Windows.Forms.Padding(4)
        Me.txtSubjectExam.Name = "txtSubjectExam"
        Me.txtSubjectExam.Size = New System.Drawing.Size(80, 27)
        Me.txtSubjectExam.TabIndex = 12
        Me.txtSubjectExam.Tag = "Exam"
        '
        'txtSubjectEff
        '
        Me.txtSubjectEff.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSubjectEff.Font = New System.Drawing.Font("Verdana", 9.75!)
        Me.txtSubjectEff.Location = New System.Drawing.Point(275, 43)
        Me.txtSubjectEff.Margin = New System.Windows.Forms.Padding(4)
        Me.txtSubjectEff.Name = "txtSubjectEff"
        Me.txtSubjectEff.Size = New System.Drawing.Size(80, 27)
        Me.txtSubjectEff.TabIndex = 10
        Me.txtSubjectEff.Tag = "Effort"
        '
        'lblSubjectExam
        '
        Me.lblSubjectExam.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSubjectExam.AutoSize = True
        Me.lblSubjectExam.Location = New System.Drawing.Point(215, 82)
        Me.lblSubjectExam.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblSubjectExam.Name = "lblSubjectExam"
        Me.lblSubjectExam.Size = New System.Drawing.Size(42, 17)
        Me.lblSubjectExam.TabIndex = 11
        Me.lblSubjectExam.Text = "Exam"
        Me.lblSubjectExam.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'txtSubjectCAP
        '
        Me.txtSubjectCAP.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSubjectCAP.Font = New System.Drawing.Font("Verdana", 9.75!)
        Me.txtSubjectCAP.Location = New System.Drawing.Point(275, 15)
        Me.txtSubjectCAP.Margin = New System.Windows.Forms.Padding(4)
        Me.txtSubjectCAP.Name = "txtSubjectCAP"
        Me.txtSubjectCAP.Size = New System.Drawing.Size(80, 27)
        Me.txtSubjectCAP.TabIndex = 2
        Me.txtSubjectCAP.Tag = "Attainment"
        '
        'lblSubjectCAP
        '
        Me.lblSubjectCAP.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSubjectCAP.AutoSize = True
        Me.lblSubjectCAP.Location = New System.Drawing.Point(215, 18)
        Me.lblSubjectCAP.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblSubjectCAP.Name = "lblSubjectCAP"
        Me.lblSubjectCAP.Size = New System.Drawing.Size(35, 17)
        Me.lblSubjectCAP.TabIndex = 1
        Me.lblSubjectCAP.Text = "CAP"
        '
        'lstSubjects
        '
        Me.lstSubjects.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstSubjects.FormattingEnabled = True
        Me.lstSubjects.ItemHeight = 16
        Me.lstSubjects.Location = New System.Drawing.Point(13, 9)
        Me.lstSubjects.Margin = New System.Windows.Forms.Padding(4)
        Me.lstSubjects.Name = "lstSubjects"
        Me.lstSubjects.Size = New System.Drawing.Size(180, 260)
        Me.lstSubjects.TabIndex = 0
        '
        'lblName
        '
        Me.lblName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblName.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblName.ForeColor = System.Drawing.Color.Maroon
        Me.lblName.Location = New System.Drawing.Point(469, 11)
        Me.lblName.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(746, 22)
        Me.lblName.TabIndex = 20
        '
        'cmbClasses
        '
        Me.cmbClasses.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbClasses.Font = New System.Drawing.Font("Verdana", 10.0!)
        Me.cmbClasses.FormattingEnabled = True
        Me.cmbClasses.Location = New System.Drawing.Point(9, 6)
        Me.cmbClasses.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbClasses.Name = "cmbClasses"
        Me.cmbClasses.Size = New System.Drawing.Size(451, 28)
        Me.cmbClasses.TabIndex = 1
        '
        'frmStaffReports
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1231, 627)
        Me.ControlBox = False
        Me.Controls.Add(Me.scRepsForms)
        Me.Controls.Add(Me.lblName)
        Me.Controls.Add(Me.cmbClasses)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmStaffReports"
        Me.Opacity = 0.5
        Me.Text = "Annual Reports"
        Me.mnuSpell.ResumeLayout(False)
        Me.scRepsForms.Panel1.ResumeLayout(False)
        Me.scRepsForms.Panel2.ResumeLayout(False)
        Me.scRepsForms.Panel2.PerformLayout()
        CType(Me.scRepsForms, System.ComponentModel.ISupportInitialize).EndInit()
        Me.scRepsForms.ResumeLayout(False)
        Me.scReports.Panel1.ResumeLayout(False)
        Me.scReports.Panel2.ResumeLayout(False)
        CType(Me.scReports, System.ComponentModel.ISupportInitialize).EndInit()
        Me.scReports.ResumeLayout(False)
        Me.pnlReports.ResumeLayout(False)
        Me.pnlReports.PerformLayout()
        CType(Me.imgStudent, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.PerformLayout()
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        Me.scReviewsHTRs.Panel1.ResumeLayout(False)
        Me.scReviewsHTRs.Panel2.ResumeLayout(False)
        CType(Me.scReviewsHTRs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.scReviewsHTRs.ResumeLayout(False)
        Me.scReviews.Panel1.ResumeLayout(False)
        Me.scReviews.Panel2.ResumeLayout(False)
        CType(Me.scReviews, System.ComponentModel.ISupportInitialize).EndInit()
        Me.scReviews.ResumeLayout(False)
        Me.gbHTR.ResumeLayout(False)
        CType(Me.dgvHTR, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbAttendance.ResumeLayout(False)
        CType(Me.dgvAttendance, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvKAs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbSubAtt.ResumeLayout(False)
        CType(Me.dgvSubjectAttendance, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmbClasses As System.Windows.Forms.ComboBox
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents mnuSpell As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents miAdd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents scReports As System.Windows.Forms.SplitContainer
    Friend WithEvents lstStudents As System.Windows.Forms.ListBox
    Friend WithEvents cmbBanks As System.Windows.Forms.ComboBox
    Friend WithEvents pnlReports As System.Windows.Forms.Panel
    Friend WithEvents lstSpell As System.Windows.Forms.ListBox
    Friend WithEvents txtSpellcheck As System.Windows.Forms.RichTextBox
    Friend WithEvents txtReports4 As System.Windows.Forms.RichTextBox
    Friend WithEvents imgStudent As System.Windows.Forms.PictureBox
    Friend WithEvents lblCAP As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblEffort As System.Windows.Forms.Label
    Friend WithEvents txtReports1 As System.Windows.Forms.TextBox
    Friend WithEvents txtReports3 As System.Windows.Forms.TextBox
    Friend WithEvents txtReports2 As System.Windows.Forms.TextBox
    Friend WithEvents lblExam As System.Windows.Forms.Label
    Friend WithEvents gbAttendance As System.Windows.Forms.GroupBox
    Friend WithEvents dgvAttendance As System.Windows.Forms.DataGridView
    Friend WithEvents gbHTR As System.Windows.Forms.GroupBox
    Friend WithEvents dgvHTR As System.Windows.Forms.DataGridView
    Friend WithEvents butEdit As System.Windows.Forms.Button
    Friend WithEvents butDelete As System.Windows.Forms.Button
    Friend WithEvents butAdd As System.Windows.Forms.Button
    Friend WithEvents lstStatements As System.Windows.Forms.ListBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents butCategoryRemove As System.Windows.Forms.Button
    Friend WithEvents butCategoryEdit As System.Windows.Forms.Button
    Friend WithEvents butCategoryAdd As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents chkHideReviews As System.Windows.Forms.CheckBox
    Friend WithEvents chkHideStatements As System.Windows.Forms.CheckBox
    Friend WithEvents txtReports5 As System.Windows.Forms.TextBox
    Friend WithEvents lblKS3 As System.Windows.Forms.Label
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents butDown As System.Windows.Forms.Button
    Friend WithEvents butUp As System.Windows.Forms.Button
    Friend WithEvents lblPG As System.Windows.Forms.Label
    Friend WithEvents lblTG As System.Windows.Forms.Label
    Friend WithEvents txtReports7 As System.Windows.Forms.TextBox
    Friend WithEvents txtReports6 As System.Windows.Forms.TextBox
    Friend WithEvents scRepsForms As System.Windows.Forms.SplitContainer
    Friend WithEvents txtSubjectKS3 As System.Windows.Forms.TextBox
    Friend WithEvents lblSubjectKS3 As System.Windows.Forms.Label
    Friend WithEvents txtSubjectPG As System.Windows.Forms.TextBox
    Friend WithEvents txtSubjectTG As System.Windows.Forms.TextBox
    Friend WithEvents lblSubjectPG As System.Windows.Forms.Label
    Friend WithEvents lblSubjectTG As System.Windows.Forms.Label
    Friend WithEvents lblSubjectEff As System.Windows.Forms.Label
    Friend WithEvents txtSubjectExam As System.Windows.Forms.TextBox
    Friend WithEvents txtSubjectEff As System.Windows.Forms.TextBox
    Friend WithEvents lblSubjectExam As System.Windows.Forms.Label
    Friend WithEvents txtSubjectCAP As System.Windows.Forms.TextBox
    Friend WithEvents lblSubjectCAP As System.Windows.Forms.Label
    Friend WithEvents lstSubjects As System.Windows.Forms.ListBox
    Friend WithEvents rtbSubjectComment As System.Windows.Forms.RichTextBox
    Friend WithEvents dgvSubjectAttendance As System.Windows.Forms.DataGridView
    Friend WithEvents gbSubAtt As System.Windows.Forms.GroupBox
    Friend WithEvents mnuCut As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPaste As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents chkGT As System.Windows.Forms.CheckBox
    Friend WithEvents scReviewsHTRs As System.Windows.Forms.SplitContainer
    Friend WithEvents scReviews As System.Windows.Forms.SplitContainer
    Friend WithEvents dgvKAs As System.Windows.Forms.DataGridView

End Class
