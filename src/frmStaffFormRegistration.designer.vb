Partial Class frmStaffFormRegistration
    Inherits SAForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        DataGridViewCellStyle2 = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.cmsAbsences = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuLAs = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuCodes = New System.Windows.Forms.ToolStripMenuItem()
        Me.butHome = New System.Windows.Forms.Button()
        Me.chkLock = New System.Windows.Forms.CheckBox()
        Me.scAttend = New System.Windows.Forms.SplitContainer()
        Me.dgvAttend = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AMComment = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PMComment = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.STUDCODE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.butCodesClose = New System.Windows.Forms.Button()
        Me.dgvCodes = New System.Windows.Forms.DataGridView()
        Me.butFillAll = New System.Windows.Forms.Button()
        Me.lstRegGroups = New System.Windows.Forms.ListBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.rbYear = New System.Windows.Forms.RadioButton()
        Me.rbHalfTerm = New System.Windows.Forms.RadioButton()
        Me.butRegReturn = New System.Windows.Forms.Button()
        Me.rbWeek = New System.Windows.Forms.RadioButton()
        Me.rbDay = New System.Windows.Forms.RadioButton()
        Me.lblDate = New System.Windows.Forms.Label()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmsAbsences.SuspendLayout()
        CType(Me.scAttend, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.scAttend.Panel1.SuspendLayout()
        Me.scAttend.Panel2.SuspendLayout()
        Me.scAttend.SuspendLayout()
        CType(Me.dgvAttend, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvCodes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmsAbsences
        '
        Me.cmsAbsences.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.cmsAbsences.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuLAs, Me.ToolStripSeparator1, Me.mnuCodes})
        Me.cmsAbsences.Name = "cmsAbsences"
        Me.cmsAbsences.Size = New System.Drawing.Size(214, 62)
        '
        'mnuLAs
        '
        Me.mnuLAs.Name = "mnuLAs"
        Me.mnuLAs.Size = New System.Drawing.Size(213, 26)
        Me.mnuLAs.Text = "Lates and Absences"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(210, 6)
        Me.ToolStripSeparator1.Visible = False
        '
        'mnuCodes
        '
        Me.mnuCodes.Name = "mnuCodes"
        Me.mnuCodes.Size = New System.Drawing.Size(213, 26)
        Me.mnuCodes.Text = "Absence Codes"
        Me.mnuCodes.Visible = False
        '
        'butHome
        '
        Me.butHome.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.butHome.Location = New System.Drawing.Point(1, 571)
        Me.butHome.Margin = New System.Windows.Forms.Padding(5)
        Me.butHome.Name = "butHome"
        Me.butHome.Size = New System.Drawing.Size(140, 72)
        Me.butHome.TabIndex = 9
        Me.butHome.Text = "Back to Today"
        Me.butHome.UseVisualStyleBackColor = True
        '
        'chkLock
        '
        Me.chkLock.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkLock.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkLock.Checked = True
        Me.chkLock.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkLock.Location = New System.Drawing.Point(1, 649)
        Me.chkLock.Margin = New System.Windows.Forms.Padding(5)
        Me.chkLock.Name = "chkLock"
        Me.chkLock.Size = New System.Drawing.Size(140, 78)
        Me.chkLock.TabIndex = 8
        Me.chkLock.Text = "Past Dates Locked "
        Me.chkLock.UseVisualStyleBackColor = True
        '
        'scAttend
        '
        Me.scAttend.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.scAttend.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.scAttend.Location = New System.Drawing.Point(151, 0)
        Me.scAttend.Margin = New System.Windows.Forms.Padding(5)
        Me.scAttend.Name = "scAttend"
        '
        'scAttend.Panel1
        '
        Me.scAttend.Panel1.Controls.Add(Me.dgvAttend)
        '
        'scAttend.Panel2
        '
        Me.scAttend.Panel2.Controls.Add(Me.butCodesClose)
        Me.scAttend.Panel2.Controls.Add(Me.dgvCodes)
        Me.scAttend.Size = New System.Drawing.Size(1280, 909)
        Me.scAttend.SplitterDistance = 981
        Me.scAttend.SplitterWidth = 6
        Me.scAttend.TabIndex = 7
        '
        'dgvAttend
        '
        Me.dgvAttend.AllowUserToAddRows = False
        Me.dgvAttend.AllowUserToDeleteRows = False
        Me.dgvAttend.AllowUserToResizeColumns = False
        Me.dgvAttend.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Verdana", 10.0!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.dgvAttend.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvAttend.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvAttend.BackgroundColor = System.Drawing.SystemColors.Control
        Me.dgvAttend.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvAttend.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvAttend.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3, Me.AMComment, Me.Column4, Me.PMComment, Me.Column5, Me.Column6, Me.Column7, Me.Column8, Me.Column9, Me.Column10, Me.STUDCODE})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvAttend.DefaultCellStyle = DataGridViewCellStyle3
        Me.dgvAttend.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvAttend.Location = New System.Drawing.Point(0, 5)
        Me.dgvAttend.Margin = New System.Windows.Forms.Padding(5)
        Me.dgvAttend.Name = "dgvAttend"
        Me.dgvAttend.RowHeadersVisible = False
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.PaleGoldenrod
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Verdana", 10.0!)
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.Black
        Me.dgvAttend.RowsDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvAttend.RowTemplate.DefaultCellStyle.Padding = New System.Windows.Forms.Padding(2)
        Me.dgvAttend.RowTemplate.Height = 20
        Me.dgvAttend.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvAttend.Size = New System.Drawing.Size(976, 900)
        Me.dgvAttend.StandardTab = True
        Me.dgvAttend.TabIndex = 0
        '
        'Column1
        '
        Me.Column1.HeaderText = ""
        Me.Column1.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Zoom
        Me.Column1.Name = "Column1"
        Me.Column1.Width = 40
        '
        'Column2
        '
        Me.Column2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCellsExceptHeader
        Me.Column2.HeaderText = "Student"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column2.Width = 5
        '
        'Column3
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
        Me.Column3.DefaultCellStyle = DataGridViewCellStyle5
        Me.Column3.HeaderText = "AM"
        Me.Column3.MaxInputLength = 1
        Me.Column3.Name = "Column3"
        Me.Column3.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column3.ToolTipText = "Morning Registration"
        Me.Column3.Width = 26
        '
        'AMComment
        '
        Me.AMComment.HeaderText = "AM Note"
        Me.AMComment.Name = "AMComment"
        Me.AMComment.Width = 220
        '
        'Column4
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
        Me.Column4.DefaultCellStyle = DataGridViewCellStyle2
        Me.Column4.HeaderText = "PM"
        Me.Column4.MaxInputLength = 1
        Me.Column4.Name = "Column4"
        Me.Column4.ToolTipText = "Afternoon Registration"
        Me.Column4.Width = 26
        '
        'PMComment
        '
        Me.PMComment.HeaderText = "PM Note"
        Me.PMComment.Name = "PMComment"
        Me.PMComment.Width = 220
        '
        'Column5
        '
        Me.Column5.HeaderText = "L"
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        Me.Column5.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column5.ToolTipText = "Lates this Half Term"
        Me.Column5.Width = 25
        '
        'Column6
        '
        Me.Column6.HeaderText = "A"
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        Me.Column6.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column6.ToolTipText = "Authorised Absences this Half Term"
        Me.Column6.Width = 25
        '
        'Column7
        '
        Me.Column7.HeaderText = "U"
        Me.Column7.Name = "Column7"
        Me.Column7.ReadOnly = True
        Me.Column7.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column7.ToolTipText = "Unauthorised Absences this Half Term"
        Me.Column7.Width = 25
        '
        'Column8
        '
        Me.Column8.HeaderText = "L-T"
        Me.Column8.Name = "Column8"
        Me.Column8.ReadOnly = True
        Me.Column8.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column8.ToolTipText = "Lates for the Whole Year"
        Me.Column8.Width = 30
        '
        'Column9
        '
        Me.Column9.HeaderText = "A-T"
        Me.Column9.Name = "Column9"
        Me.Column9.ReadOnly = True
        Me.Column9.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column9.ToolTipText = "Authorised Absences for the Whole Year"
        Me.Column9.Width = 30
        '
        'Column10
        '
        Me.Column10.HeaderText = "U-T"
        Me.Column10.Name = "Column10"
        Me.Column10.ReadOnly = True
        Me.Column10.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column10.ToolTipText = "Unauthorised Absences for the Whole Year"
        Me.Column10.Width = 30
        '
        'STUDCODE
        '
        Me.STUDCODE.HeaderText = "STUDCODE"
        Me.STUDCODE.Name = "STUDCODE"
        Me.STUDCODE.Visible = False
        '
        'butCodesClose
        '
        Me.butCodesClose.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butCodesClose.Location = New System.Drawing.Point(5, 869)
        Me.butCodesClose.Margin = New System.Windows.Forms.Padding(5)
        Me.butCodesClose.Name = "butCodesClose"
        Me.butCodesClose.Size = New System.Drawing.Size(281, 35)
        Me.butCodesClose.TabIndex = 1
        Me.butCodesClose.Text = "Hide"
        Me.butCodesClose.UseVisualStyleBackColor = True
        '
        'dgvCodes
        '
        Me.dgvCodes.AllowUserToAddRows = False
        Me.dgvCodes.AllowUserToDeleteRows = False
        Me.dgvCodes.AllowUserToResizeColumns = False
        Me.dgvCodes.AllowUserToResizeRows = False
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvCodes.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle6
        Me.dgvCodes.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvCodes.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvCodes.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvCodes.Location = New System.Drawing.Point(5, 5)
        Me.dgvCodes.Margin = New System.Windows.Forms.Padding(5)
        Me.dgvCodes.Name = "dgvCodes"
        Me.dgvCodes.RowHeadersVisible = False
        Me.dgvCodes.RowTemplate.DefaultCellStyle.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvCodes.Size = New System.Drawing.Size(281, 858)
        Me.dgvCodes.TabIndex = 0
        '
        'butFillAll
        '
        Me.butFillAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.butFillAll.Location = New System.Drawing.Point(1, 725)
        Me.butFillAll.Margin = New System.Windows.Forms.Padding(5)
        Me.butFillAll.Name = "butFillAll"
        Me.butFillAll.Size = New System.Drawing.Size(140, 72)
        Me.butFillAll.TabIndex = 3
        Me.butFillAll.Text = "Fill In Remainder"
        Me.butFillAll.UseVisualStyleBackColor = True
        '
        'lstRegGroups
        '
        Me.lstRegGroups.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lstRegGroups.FormattingEnabled = True
        Me.lstRegGroups.IntegralHeight = False
        Me.lstRegGroups.ItemHeight = 20
        Me.lstRegGroups.Location = New System.Drawing.Point(1, 189)
        Me.lstRegGroups.Margin = New System.Windows.Forms.Padding(5)
        Me.lstRegGroups.Name = "lstRegGroups"
        Me.lstRegGroups.Size = New System.Drawing.Size(138, 370)
        Me.lstRegGroups.TabIndex = 1
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.rbYear)
        Me.GroupBox1.Controls.Add(Me.rbHalfTerm)
        Me.GroupBox1.Controls.Add(Me.butRegReturn)
        Me.GroupBox1.Controls.Add(Me.rbWeek)
        Me.GroupBox1.Controls.Add(Me.rbDay)
        Me.GroupBox1.Location = New System.Drawing.Point(1, 806)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(5)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(5)
        Me.GroupBox1.Size = New System.Drawing.Size(140, 102)
        Me.GroupBox1.TabIndex = 6
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "View"
        '
        'rbYear
        '
        Me.rbYear.AutoSize = True
        Me.rbYear.Location = New System.Drawing.Point(10, 135)
        Me.rbYear.Margin = New System.Windows.Forms.Padding(5)
        Me.rbYear.Name = "rbYear"
        Me.rbYear.Size = New System.Drawing.Size(64, 24)
        Me.rbYear.TabIndex = 0
        Me.rbYear.Text = "Year"
        Me.rbYear.UseVisualStyleBackColor = True
        Me.rbYear.Visible = False
        '
        'rbHalfTerm
        '
        Me.rbHalfTerm.AutoSize = True
        Me.rbHalfTerm.Location = New System.Drawing.Point(10, 100)
        Me.rbHalfTerm.Margin = New System.Windows.Forms.Padding(5)
        Me.rbHalfTerm.Name = "rbHalfTerm"
        Me.rbHalfTerm.Size = New System.Drawing.Size(105, 24)
        Me.rbHalfTerm.TabIndex = 0
        Me.rbHalfTerm.Text = "Half Term"
        Me.rbHalfTerm.UseVisualStyleBackColor = True
        Me.rbHalfTerm.Visible = False
        '
        'butRegReturn
        '
        Me.butRegReturn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.butRegReturn.Location = New System.Drawing.Point(99, 66)
        Me.butRegReturn.Margin = New System.Windows.Forms.Padding(5)
        Me.butRegReturn.Name = "butRegReturn"
        Me.butRegReturn.Size = New System.Drawing.Size(76, 38)
        Me.butRegReturn.TabIndex = 5
        Me.butRegReturn.Text = "Return to Registration Group"
        Me.butRegReturn.UseVisualStyleBackColor = True
        Me.butRegReturn.Visible = False
        '
        'rbWeek
        '
        Me.rbWeek.AutoSize = True
        Me.rbWeek.Location = New System.Drawing.Point(10, 65)
        Me.rbWeek.Margin = New System.Windows.Forms.Padding(5)
        Me.rbWeek.Name = "rbWeek"
        Me.rbWeek.Size = New System.Drawing.Size(72, 24)
        Me.rbWeek.TabIndex = 0
        Me.rbWeek.Text = "Week"
        Me.rbWeek.UseVisualStyleBackColor = True
        '
        'rbDay
        '
        Me.rbDay.AutoSize = True
        Me.rbDay.Checked = True
        Me.rbDay.Location = New System.Drawing.Point(10, 29)
        Me.rbDay.Margin = New System.Windows.Forms.Padding(5)
        Me.rbDay.Name = "rbDay"
        Me.rbDay.Size = New System.Drawing.Size(60, 24)
        Me.rbDay.TabIndex = 0
        Me.rbDay.TabStop = True
        Me.rbDay.Text = "Day"
        Me.rbDay.UseVisualStyleBackColor = True
        '
        'lblDate
        '
        Me.lblDate.Font = New System.Drawing.Font("Verdana", 10.0!)
        Me.lblDate.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblDate.Location = New System.Drawing.Point(1, 5)
        Me.lblDate.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Padding = New System.Windows.Forms.Padding(9, 8, 9, 8)
        Me.lblDate.Size = New System.Drawing.Size(146, 180)
        Me.lblDate.TabIndex = 2
        Me.lblDate.Text = " "
        Me.lblDate.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCellsExceptHeader
        Me.DataGridViewTextBoxColumn1.HeaderText = "Student"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'DataGridViewTextBoxColumn2
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
        Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle7
        Me.DataGridViewTextBoxColumn2.HeaderText = "AM"
        Me.DataGridViewTextBoxColumn2.MaxInputLength = 1
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn2.ToolTipText = "Morning Registration"
        Me.DataGridViewTextBoxColumn2.Width = 26
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn3.HeaderText = "Note"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        '
        'DataGridViewTextBoxColumn4
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle8
        Me.DataGridViewTextBoxColumn4.HeaderText = "PM"
        Me.DataGridViewTextBoxColumn4.MaxInputLength = 1
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ToolTipText = "Afternoon Registration"
        Me.DataGridViewTextBoxColumn4.Width = 26
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn5.HeaderText = "Note"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.HeaderText = "L"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        Me.DataGridViewTextBoxColumn6.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn6.ToolTipText = "Lates this Half Term"
        Me.DataGridViewTextBoxColumn6.Width = 25
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.HeaderText = "A"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        Me.DataGridViewTextBoxColumn7.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn7.ToolTipText = "Authorised Absences this Half Term"
        Me.DataGridViewTextBoxColumn7.Width = 25
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.HeaderText = "U"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        Me.DataGridViewTextBoxColumn8.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn8.ToolTipText = "Unauthorised Absences this Half Term"
        Me.DataGridViewTextBoxColumn8.Width = 25
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.HeaderText = "L-T"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.ReadOnly = True
        Me.DataGridViewTextBoxColumn9.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn9.ToolTipText = "Lates for the Whole Year"
        Me.DataGridViewTextBoxColumn9.Width = 30
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.HeaderText = "A-T"
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.ReadOnly = True
        Me.DataGridViewTextBoxColumn10.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn10.ToolTipText = "Authorised Absences for the Whole Year"
        Me.DataGridViewTextBoxColumn10.Width = 30
        '
        'DataGridViewTextBoxColumn11
        '
        Me.DataGridViewTextBoxColumn11.HeaderText = "U-T"
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.ReadOnly = True
        Me.DataGridViewTextBoxColumn11.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn11.ToolTipText = "Unauthorised Absences for the Whole Year"
        Me.DataGridViewTextBoxColumn11.Width = 30
        '
        'DataGridViewTextBoxColumn12
        '
        Me.DataGridViewTextBoxColumn12.HeaderText = "STUDCODE"
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn12.Visible = False
        '
        'frmStaffFormRegistration
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1436, 914)
        Me.ControlBox = False
        Me.Controls.Add(Me.butHome)
        Me.Controls.Add(Me.chkLock)
        Me.Controls.Add(Me.scAttend)
        Me.Controls.Add(Me.butFillAll)
        Me.Controls.Add(Me.lstRegGroups)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.lblDate)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(5, 5, 5, 5)
        Me.Name = "frmStaffFormRegistration"
        Me.Text = "Form Registration"
        Me.cmsAbsences.ResumeLayout(False)
        Me.scAttend.Panel1.ResumeLayout(False)
        Me.scAttend.Panel2.ResumeLayout(False)
        CType(Me.scAttend, System.ComponentModel.ISupportInitialize).EndInit()
        Me.scAttend.ResumeLayout(False)
        CType(Me.dgvAttend, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvCodes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
