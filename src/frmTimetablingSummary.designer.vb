Partial Class frmTimetablingSummary

	Inherits SAForm

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
		Me.mnuResponsibilities = New System.Windows.Forms.ContextMenuStrip(Me.components)
		Me.mnuAddResponsibility = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuRemoveResponsibility = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnuRooms = New System.Windows.Forms.ContextMenuStrip(Me.components)
		Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
		Me.chkStaffClashes = New System.Windows.Forms.CheckBox()
		Me.chkRoomClashes = New System.Windows.Forms.CheckBox()
		Me.chkRoomless = New System.Windows.Forms.CheckBox()
		Me.chkOption = New System.Windows.Forms.CheckBox()
		Me.chkBreak = New System.Windows.Forms.CheckBox()
		Me.tabSummary = New System.Windows.Forms.TabControl()
		Me.tbStaffSummary = New System.Windows.Forms.TabPage()
		Me.tbStaff = New System.Windows.Forms.TabPage()
		Me.scStaff = New System.Windows.Forms.SplitContainer()
		Me.dgvTimetableStaff = New System.Windows.Forms.DataGridView()
		Me.GroupBox1 = New System.Windows.Forms.GroupBox()
		Me.lblPeriods = New System.Windows.Forms.Label()
		Me.dgvSpread = New System.Windows.Forms.DataGridView()
		Me.dgvResponsibilities = New System.Windows.Forms.DataGridView()
		Me.lstStaff = New System.Windows.Forms.ListBox()
		Me.tbRooms = New System.Windows.Forms.TabPage()
		Me.gbRooms = New System.Windows.Forms.GroupBox()
		Me.chkSubjectRooms = New System.Windows.Forms.CheckBox()
		Me.butRoomSwap = New System.Windows.Forms.Button()
		Me.butClassRoomClear = New System.Windows.Forms.Button()
		Me.lstFilledRooms = New System.Windows.Forms.ListBox()
		Me.lstRoomClasses = New System.Windows.Forms.ListBox()
		Me.dgvTimetableRooms = New System.Windows.Forms.DataGridView()
		Me.lstRooms = New System.Windows.Forms.ListBox()
		Me.tbStudents = New System.Windows.Forms.TabPage()
		Me.dgvStudents = New System.Windows.Forms.DataGridView()
		Me.UcStudentSearch1 = New EvbeTo.ucStudentSearch()
		Me.tbClassSummary = New System.Windows.Forms.TabPage()
		Me.pbrClassSummary = New System.Windows.Forms.ProgressBar()
		Me.chkAmber = New System.Windows.Forms.CheckBox()
		Me.chkRed = New System.Windows.Forms.CheckBox()
		Me.chkGreen = New System.Windows.Forms.CheckBox()
		Me.tbProblems = New System.Windows.Forms.TabPage()
		Me.scProblems = New System.Windows.Forms.SplitContainer()
		Me.sc1 = New System.Windows.Forms.SplitContainer()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.dgvSplit = New System.Windows.Forms.DataGridView()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.dgvNoRoom = New System.Windows.Forms.DataGridView()
		Me.sc2 = New System.Windows.Forms.SplitContainer()
		Me.Label3 = New System.Windows.Forms.Label()
		Me.dgvStaffClash = New System.Windows.Forms.DataGridView()
		Me.tbMeetings = New System.Windows.Forms.TabPage()
		Me.lstFree = New System.Windows.Forms.ListBox()
		Me.lstFacs = New System.Windows.Forms.Label()
		Me.Label5 = New System.Windows.Forms.Label()
		Me.Label4 = New System.Windows.Forms.Label()
		Me.ListBox2 = New System.Windows.Forms.ListBox()
		Me.lstDeps = New System.Windows.Forms.ListBox()
		Me.mnuResponsibilities.SuspendLayout()
		Me.mnuRooms.SuspendLayout()
		Me.tabSummary.SuspendLayout()
		Me.tbStaff.SuspendLayout()
		CType(Me.scStaff, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.scStaff.Panel1.SuspendLayout()
		Me.scStaff.Panel2.SuspendLayout()
		Me.scStaff.SuspendLayout()
		CType(Me.dgvTimetableStaff, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.GroupBox1.SuspendLayout()
		CType(Me.dgvSpread, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.dgvResponsibilities, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.tbRooms.SuspendLayout()
		Me.gbRooms.SuspendLayout()
		CType(Me.dgvTimetableRooms, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.tbStudents.SuspendLayout()
		CType(Me.dgvStudents, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.tbClassSummary.SuspendLayout()
		Me.tbProblems.SuspendLayout()
		CType(Me.scProblems, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.scProblems.Panel1.SuspendLayout()
		Me.scProblems.Panel2.SuspendLayout()
		Me.scProblems.SuspendLayout()
		CType(Me.sc1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.sc1.Panel1.SuspendLayout()
		Me.sc1.Panel2.SuspendLayout()
		Me.sc1.SuspendLayout()
		CType(Me.dgvSplit, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.dgvNoRoom, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.sc2, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.sc2.Panel1.SuspendLayout()
		Me.sc2.SuspendLayout()
		CType(Me.dgvStaffClash, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.tbMeetings.SuspendLayout()
		Me.SuspendLayout()
		'
		'mnuResponsibilities
		'
		Me.mnuResponsibilities.ImageScalingSize = New System.Drawing.Size(20, 20)
		Me.mnuResponsibilities.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAddResponsibility, Me.mnuRemoveResponsibility})
		Me.mnuResponsibilities.Name = "mnuResponsibilities"
		Me.mnuResponsibilities.Size = New System.Drawing.Size(194, 48)
		'
		'mnuAddResponsibility
		'
		Me.mnuAddResponsibility.Name = "mnuAddResponsibility"
		Me.mnuAddResponsibility.Size = New System.Drawing.Size(193, 22)
		Me.mnuAddResponsibility.Text = "Add Responsibility"
		'
		'mnuRemoveResponsibility
		'
		Me.mnuRemoveResponsibility.Name = "mnuRemoveResponsibility"
		Me.mnuRemoveResponsibility.Size = New System.Drawing.Size(193, 22)
		Me.mnuRemoveResponsibility.Text = "Remove Responsibility"
		'
		'mnuRooms
		'
		Me.mnuRooms.ImageScalingSize = New System.Drawing.Size(20, 20)
		Me.mnuRooms.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.ToolStripMenuItem2})
		Me.mnuRooms.Name = "mnuResponsibilities"
		Me.mnuRooms.Size = New System.Drawing.Size(194, 48)
		'
		'ToolStripMenuItem1
		'
		Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
		Me.ToolStripMenuItem1.Size = New System.Drawing.Size(193, 22)
		Me.ToolStripMenuItem1.Text = "Add Responsibility"
		'
		'ToolStripMenuItem2
		'
		Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
		Me.ToolStripMenuItem2.Size = New System.Drawing.Size(193, 22)
		Me.ToolStripMenuItem2.Text = "Remove Responsibility"
		'
		'chkStaffClashes
		'
		Me.chkStaffClashes.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.chkStaffClashes.AutoSize = True
		Me.chkStaffClashes.Location = New System.Drawing.Point(162, 516)
		Me.chkStaffClashes.Name = "chkStaffClashes"
		Me.chkStaffClashes.Size = New System.Drawing.Size(118, 17)
		Me.chkStaffClashes.TabIndex = 3
		Me.chkStaffClashes.Text = "Show Staff Clashes"
		Me.chkStaffClashes.UseVisualStyleBackColor = True
		'
		'chkRoomClashes
		'
		Me.chkRoomClashes.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.chkRoomClashes.AutoSize = True
		Me.chkRoomClashes.Location = New System.Drawing.Point(524, 515)
		Me.chkRoomClashes.Name = "chkRoomClashes"
		Me.chkRoomClashes.Size = New System.Drawing.Size(124, 17)
		Me.chkRoomClashes.TabIndex = 2
		Me.chkRoomClashes.Text = "Show Room Clashes"
		Me.chkRoomClashes.UseVisualStyleBackColor = True
		'
		'chkRoomless
		'
		Me.chkRoomless.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.chkRoomless.AutoSize = True
		Me.chkRoomless.Location = New System.Drawing.Point(328, 515)
		Me.chkRoomless.Name = "chkRoomless"
		Me.chkRoomless.Size = New System.Drawing.Size(151, 17)
		Me.chkRoomless.TabIndex = 2
		Me.chkRoomless.Text = "Show Staff without Rooms"
		Me.chkRoomless.UseVisualStyleBackColor = True
		'
		'chkOption
		'
		Me.chkOption.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.chkOption.AutoSize = True
		Me.chkOption.Location = New System.Drawing.Point(825, 515)
		Me.chkOption.Name = "chkOption"
		Me.chkOption.Size = New System.Drawing.Size(134, 17)
		Me.chkOption.TabIndex = 1
		Me.chkOption.Text = "Base spread on Option"
		Me.chkOption.UseVisualStyleBackColor = True
		'
		'chkBreak
		'
		Me.chkBreak.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.chkBreak.AutoSize = True
		Me.chkBreak.Checked = True
		Me.chkBreak.CheckState = System.Windows.Forms.CheckState.Checked
		Me.chkBreak.Location = New System.Drawing.Point(4, 515)
		Me.chkBreak.Name = "chkBreak"
		Me.chkBreak.Size = New System.Drawing.Size(117, 17)
		Me.chkBreak.TabIndex = 1
		Me.chkBreak.Text = "Hide Break Periods"
		Me.chkBreak.UseVisualStyleBackColor = True
		'
		'tabSummary
		'
		Me.tabSummary.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
				Or System.Windows.Forms.AnchorStyles.Left) _
				Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.tabSummary.Controls.Add(Me.tbStaffSummary)
		Me.tabSummary.Controls.Add(Me.tbStaff)
		Me.tabSummary.Controls.Add(Me.tbRooms)
		Me.tabSummary.Controls.Add(Me.tbStudents)
		Me.tabSummary.Controls.Add(Me.tbClassSummary)
		Me.tabSummary.Controls.Add(Me.tbProblems)
		Me.tabSummary.Controls.Add(Me.tbMeetings)
		Me.tabSummary.Location = New System.Drawing.Point(0, 0)
		Me.tabSummary.Name = "tabSummary"
		Me.tabSummary.SelectedIndex = 0
		Me.tabSummary.Size = New System.Drawing.Size(963, 506)
		Me.tabSummary.TabIndex = 0
		'
		'tbStaffSummary
		'
		Me.tbStaffSummary.Location = New System.Drawing.Point(4, 22)
		Me.tbStaffSummary.Name = "tbStaffSummary"
		Me.tbStaffSummary.Padding = New System.Windows.Forms.Padding(3)
		Me.tbStaffSummary.Size = New System.Drawing.Size(955, 480)
		Me.tbStaffSummary.TabIndex = 1
		Me.tbStaffSummary.Text = "Staff Summary"
		Me.tbStaffSummary.UseVisualStyleBackColor = True
		'
		'tbStaff
		'
		Me.tbStaff.Controls.Add(Me.scStaff)
		Me.tbStaff.Controls.Add(Me.lstStaff)
		Me.tbStaff.Location = New System.Drawing.Point(4, 22)
		Me.tbStaff.Name = "tbStaff"
		Me.tbStaff.Padding = New System.Windows.Forms.Padding(3)
		Me.tbStaff.Size = New System.Drawing.Size(955, 480)
		Me.tbStaff.TabIndex = 0
		Me.tbStaff.Text = "Staff"
		Me.tbStaff.UseVisualStyleBackColor = True
		'
		'scStaff
		'
		Me.scStaff.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
				Or System.Windows.Forms.AnchorStyles.Left) _
				Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.scStaff.Location = New System.Drawing.Point(232, 6)
		Me.scStaff.Name = "scStaff"
		'
		'scStaff.Panel1
		'
		Me.scStaff.Panel1.Controls.Add(Me.dgvTimetableStaff)
		'
		'scStaff.Panel2
		'
		Me.scStaff.Panel2.Controls.Add(Me.GroupBox1)
		Me.scStaff.Size = New System.Drawing.Size(715, 466)
		Me.scStaff.SplitterDistance = 436
		Me.scStaff.TabIndex = 3
		'
		'dgvTimetableStaff
		'
		Me.dgvTimetableStaff.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
		Me.dgvTimetableStaff.Dock = System.Windows.Forms.DockStyle.Fill
		Me.dgvTimetableStaff.Location = New System.Drawing.Point(0, 0)
		Me.dgvTimetableStaff.Name = "dgvTimetableStaff"
		Me.dgvTimetableStaff.RowHeadersVisible = False
		Me.dgvTimetableStaff.RowTemplate.Height = 24
		Me.dgvTimetableStaff.Size = New System.Drawing.Size(436, 466)
		Me.dgvTimetableStaff.TabIndex = 1
		'
		'GroupBox1
		'
		Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
				Or System.Windows.Forms.AnchorStyles.Left) _
				Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.GroupBox1.Controls.Add(Me.lblPeriods)
		Me.GroupBox1.Controls.Add(Me.dgvSpread)
		Me.GroupBox1.Controls.Add(Me.dgvResponsibilities)
		Me.GroupBox1.Location = New System.Drawing.Point(3, 3)
		Me.GroupBox1.Name = "GroupBox1"
		Me.GroupBox1.Size = New System.Drawing.Size(269, 415)
		Me.GroupBox1.TabIndex = 2
		Me.GroupBox1.TabStop = False
		Me.GroupBox1.Text = "Summary"
		'
		'lblPeriods
		'
		Me.lblPeriods.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
				Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.lblPeriods.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblPeriods.Location = New System.Drawing.Point(6, 18)
		Me.lblPeriods.Name = "lblPeriods"
		Me.lblPeriods.Size = New System.Drawing.Size(254, 23)
		Me.lblPeriods.TabIndex = 1
		'
		'dgvSpread
		'
		Me.dgvSpread.AllowUserToAddRows = False
		Me.dgvSpread.AllowUserToDeleteRows = False
		Me.dgvSpread.AllowUserToResizeColumns = False
		Me.dgvSpread.AllowUserToResizeRows = False
		Me.dgvSpread.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
				Or System.Windows.Forms.AnchorStyles.Left) _
				Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.dgvSpread.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
		Me.dgvSpread.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
		Me.dgvSpread.Location = New System.Drawing.Point(6, 338)
		Me.dgvSpread.Name = "dgvSpread"
		Me.dgvSpread.RowHeadersVisible = False
		Me.dgvSpread.RowTemplate.Height = 24
		Me.dgvSpread.Size = New System.Drawing.Size(257, 71)
		Me.dgvSpread.TabIndex = 0
		'
		'dgvResponsibilities
		'
		Me.dgvResponsibilities.AllowUserToAddRows = False
		Me.dgvResponsibilities.AllowUserToDeleteRows = False
		Me.dgvResponsibilities.AllowUserToResizeColumns = False
		Me.dgvResponsibilities.AllowUserToResizeRows = False
		Me.dgvResponsibilities.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
				Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.dgvResponsibilities.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
		Me.dgvResponsibilities.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
		Me.dgvResponsibilities.Location = New System.Drawing.Point(6, 57)
		Me.dgvResponsibilities.Name = "dgvResponsibilities"
		Me.dgvResponsibilities.RowHeadersVisible = False
		Me.dgvResponsibilities.RowTemplate.Height = 24
		Me.dgvResponsibilities.Size = New System.Drawing.Size(257, 275)
		Me.dgvResponsibilities.TabIndex = 0
		'
		'lstStaff
		'
		Me.lstStaff.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
				Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.lstStaff.FormattingEnabled = True
		Me.lstStaff.Location = New System.Drawing.Point(6, 6)
		Me.lstStaff.Name = "lstStaff"
		Me.lstStaff.Size = New System.Drawing.Size(220, 446)
		Me.lstStaff.TabIndex = 0
		'
		'tbRooms
		'
		Me.tbRooms.Controls.Add(Me.gbRooms)
		Me.tbRooms.Controls.Add(Me.dgvTimetableRooms)
		Me.tbRooms.Controls.Add(Me.lstRooms)
		Me.tbRooms.Location = New System.Drawing.Point(4, 22)
		Me.tbRooms.Name = "tbRooms"
		Me.tbRooms.Padding = New System.Windows.Forms.Padding(3)
		Me.tbRooms.Size = New System.Drawing.Size(955, 480)
		Me.tbRooms.TabIndex = 2
		Me.tbRooms.Text = "Rooms"
		Me.tbRooms.UseVisualStyleBackColor = True
		'
		'gbRooms
		'
		Me.gbRooms.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
				Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.gbRooms.Controls.Add(Me.chkSubjectRooms)
		Me.gbRooms.Controls.Add(Me.butRoomSwap)
		Me.gbRooms.Controls.Add(Me.butClassRoomClear)
		Me.gbRooms.Controls.Add(Me.lstFilledRooms)
		Me.gbRooms.Controls.Add(Me.lstRoomClasses)
		Me.gbRooms.Location = New System.Drawing.Point(423, 6)
		Me.gbRooms.Name = "gbRooms"
		Me.gbRooms.Size = New System.Drawing.Size(315, 468)
		Me.gbRooms.TabIndex = 8
		Me.gbRooms.TabStop = False
		Me.gbRooms.Text = "Classes in Room"
		Me.gbRooms.Visible = False
		'
		'chkSubjectRooms
		'
		Me.chkSubjectRooms.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.chkSubjectRooms.AutoSize = True
		Me.chkSubjectRooms.Location = New System.Drawing.Point(6, 408)
		Me.chkSubjectRooms.Name = "chkSubjectRooms"
		Me.chkSubjectRooms.Size = New System.Drawing.Size(98, 17)
		Me.chkSubjectRooms.TabIndex = 3
		Me.chkSubjectRooms.Text = "Subject Rooms"
		Me.chkSubjectRooms.UseVisualStyleBackColor = True
		'
		'butRoomSwap
		'
		Me.butRoomSwap.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
				Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.butRoomSwap.Location = New System.Drawing.Point(6, 432)
		Me.butRoomSwap.Name = "butRoomSwap"
		Me.butRoomSwap.Size = New System.Drawing.Size(303, 30)
		Me.butRoomSwap.TabIndex = 2
		Me.butRoomSwap.Text = "Swap Room"
		Me.butRoomSwap.UseVisualStyleBackColor = True
		'
		'butClassRoomClear
		'
		Me.butClassRoomClear.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.butClassRoomClear.Location = New System.Drawing.Point(216, 21)
		Me.butClassRoomClear.Name = "butClassRoomClear"
		Me.butClassRoomClear.Size = New System.Drawing.Size(93, 68)
		Me.butClassRoomClear.TabIndex = 2
		Me.butClassRoomClear.Text = "Clear Room"
		Me.butClassRoomClear.UseVisualStyleBackColor = True
		'
		'lstFilledRooms
		'
		Me.lstFilledRooms.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
				Or System.Windows.Forms.AnchorStyles.Left) _
				Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.lstFilledRooms.FormattingEnabled = True
		Me.lstFilledRooms.Location = New System.Drawing.Point(6, 95)
		Me.lstFilledRooms.Name = "lstFilledRooms"
		Me.lstFilledRooms.Size = New System.Drawing.Size(303, 277)
		Me.lstFilledRooms.TabIndex = 1
		'
		'lstRoomClasses
		'
		Me.lstRoomClasses.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
				Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.lstRoomClasses.FormattingEnabled = True
		Me.lstRoomClasses.Location = New System.Drawing.Point(6, 21)
		Me.lstRoomClasses.Name = "lstRoomClasses"
		Me.lstRoomClasses.Size = New System.Drawing.Size(203, 56)
		Me.lstRoomClasses.TabIndex = 0
		'
		'dgvTimetableRooms
		'
		Me.dgvTimetableRooms.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
				Or System.Windows.Forms.AnchorStyles.Left) _
				Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.dgvTimetableRooms.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
		Me.dgvTimetableRooms.Location = New System.Drawing.Point(177, 6)
		Me.dgvTimetableRooms.Name = "dgvTimetableRooms"
		Me.dgvTimetableRooms.RowHeadersVisible = False
		Me.dgvTimetableRooms.RowTemplate.Height = 24
		Me.dgvTimetableRooms.Size = New System.Drawing.Size(770, 468)
		Me.dgvTimetableRooms.TabIndex = 3
		'
		'lstRooms
		'
		Me.lstRooms.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
				Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.lstRooms.FormattingEnabled = True
		Me.lstRooms.Location = New System.Drawing.Point(6, 6)
		Me.lstRooms.Name = "lstRooms"
		Me.lstRooms.Size = New System.Drawing.Size(165, 420)
		Me.lstRooms.TabIndex = 2
		'
		'tbStudents
		'
		Me.tbStudents.Controls.Add(Me.dgvStudents)
		Me.tbStudents.Controls.Add(Me.UcStudentSearch1)
		Me.tbStudents.Location = New System.Drawing.Point(4, 22)
		Me.tbStudents.Name = "tbStudents"
		Me.tbStudents.Padding = New System.Windows.Forms.Padding(3)
		Me.tbStudents.Size = New System.Drawing.Size(955, 480)
		Me.tbStudents.TabIndex = 4
		Me.tbStudents.Text = "Students"
		Me.tbStudents.UseVisualStyleBackColor = True
		'
		'dgvStudents
		'
		Me.dgvStudents.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
				Or System.Windows.Forms.AnchorStyles.Left) _
				Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.dgvStudents.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
		Me.dgvStudents.Location = New System.Drawing.Point(262, 6)
		Me.dgvStudents.Name = "dgvStudents"
		Me.dgvStudents.RowHeadersVisible = False
		Me.dgvStudents.RowTemplate.Height = 24
		Me.dgvStudents.Size = New System.Drawing.Size(685, 468)
		Me.dgvStudents.TabIndex = 4
		'
		'UcStudentSearch1
		'
		Me.UcStudentSearch1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
				Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.UcStudentSearch1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.UcStudentSearch1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me.UcStudentSearch1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.UcStudentSearch1.Location = New System.Drawing.Point(8, 7)
		Me.UcStudentSearch1.Name = "UcStudentSearch1"
		Me.UcStudentSearch1.Size = New System.Drawing.Size(248, 467)
		Me.UcStudentSearch1.TabIndex = 0
		'
		'tbClassSummary
		'
		Me.tbClassSummary.Controls.Add(Me.pbrClassSummary)
		Me.tbClassSummary.Controls.Add(Me.chkAmber)
		Me.tbClassSummary.Controls.Add(Me.chkRed)
		Me.tbClassSummary.Controls.Add(Me.chkGreen)
		Me.tbClassSummary.Location = New System.Drawing.Point(4, 22)
		Me.tbClassSummary.Name = "tbClassSummary"
		Me.tbClassSummary.Padding = New System.Windows.Forms.Padding(3)
		Me.tbClassSummary.Size = New System.Drawing.Size(955, 480)
		Me.tbClassSummary.TabIndex = 3
		Me.tbClassSummary.Text = "Class Summary"
		Me.tbClassSummary.UseVisualStyleBackColor = True
		'
		'pbrClassSummary
		'
		Me.pbrClassSummary.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
				Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.pbrClassSummary.Location = New System.Drawing.Point(463, 454)
		Me.pbrClassSummary.Name = "pbrClassSummary"
		Me.pbrClassSummary.Size = New System.Drawing.Size(489, 23)
		Me.pbrClassSummary.TabIndex = 0
		'
		'chkAmber
		'
		Me.chkAmber.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.chkAmber.AutoSize = True
		Me.chkAmber.Location = New System.Drawing.Point(153, 460)
		Me.chkAmber.Name = "chkAmber"
		Me.chkAmber.Size = New System.Drawing.Size(112, 17)
		Me.chkAmber.TabIndex = 2
		Me.chkAmber.Text = "Mediocre Spreads"
		Me.chkAmber.UseVisualStyleBackColor = True
		'
		'chkRed
		'
		Me.chkRed.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.chkRed.AutoSize = True
		Me.chkRed.Location = New System.Drawing.Point(6, 460)
		Me.chkRed.Name = "chkRed"
		Me.chkRed.Size = New System.Drawing.Size(90, 17)
		Me.chkRed.TabIndex = 2
		Me.chkRed.Text = "Poor Spreads"
		Me.chkRed.UseVisualStyleBackColor = True
		'
		'chkGreen
		'
		Me.chkGreen.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.chkGreen.AutoSize = True
		Me.chkGreen.Location = New System.Drawing.Point(327, 460)
		Me.chkGreen.Name = "chkGreen"
		Me.chkGreen.Size = New System.Drawing.Size(94, 17)
		Me.chkGreen.TabIndex = 2
		Me.chkGreen.Text = "Good Spreads"
		Me.chkGreen.UseVisualStyleBackColor = True
		'
		'tbProblems
		'
		Me.tbProblems.Controls.Add(Me.scProblems)
		Me.tbProblems.Location = New System.Drawing.Point(4, 22)
		Me.tbProblems.Name = "tbProblems"
		Me.tbProblems.Padding = New System.Windows.Forms.Padding(3)
		Me.tbProblems.Size = New System.Drawing.Size(955, 480)
		Me.tbProblems.TabIndex = 5
		Me.tbProblems.Text = "Problems"
		Me.tbProblems.UseVisualStyleBackColor = True
		'
		'scProblems
		'
		Me.scProblems.Dock = System.Windows.Forms.DockStyle.Fill
		Me.scProblems.Location = New System.Drawing.Point(3, 3)
		Me.scProblems.Name = "scProblems"
		'
		'scProblems.Panel1
		'
		Me.scProblems.Panel1.Controls.Add(Me.sc1)
		'
		'scProblems.Panel2
		'
		Me.scProblems.Panel2.Controls.Add(Me.sc2)
		Me.scProblems.Size = New System.Drawing.Size(949, 474)
		Me.scProblems.SplitterDistance = 470
		Me.scProblems.SplitterWidth = 5
		Me.scProblems.TabIndex = 0
		'
		'sc1
		'
		Me.sc1.Dock = System.Windows.Forms.DockStyle.Fill
		Me.sc1.Location = New System.Drawing.Point(0, 0)
		Me.sc1.Name = "sc1"
		'
		'sc1.Panel1
		'
		Me.sc1.Panel1.Controls.Add(Me.Label1)
		Me.sc1.Panel1.Controls.Add(Me.dgvSplit)
		'
		'sc1.Panel2
		'
		Me.sc1.Panel2.Controls.Add(Me.Label2)
		Me.sc1.Panel2.Controls.Add(Me.dgvNoRoom)
		Me.sc1.Size = New System.Drawing.Size(470, 474)
		Me.sc1.SplitterDistance = 228
		Me.sc1.SplitterWidth = 6
		Me.sc1.TabIndex = 0
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.Location = New System.Drawing.Point(5, 9)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(99, 13)
		Me.Label1.TabIndex = 1
		Me.Label1.Text = "Split Classes in Day"
		'
		'dgvSplit
		'
		Me.dgvSplit.AllowUserToAddRows = False
		Me.dgvSplit.AllowUserToDeleteRows = False
		Me.dgvSplit.AllowUserToResizeColumns = False
		Me.dgvSplit.AllowUserToResizeRows = False
		Me.dgvSplit.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
				Or System.Windows.Forms.AnchorStyles.Left) _
				Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.dgvSplit.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
		DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
		DataGridViewCellStyle14.BackColor = System.Drawing.SystemColors.Control
		DataGridViewCellStyle14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		DataGridViewCellStyle14.ForeColor = System.Drawing.SystemColors.WindowText
		DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
		DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
		DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
		Me.dgvSplit.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle14
		Me.dgvSplit.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
		DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
		DataGridViewCellStyle15.BackColor = System.Drawing.SystemColors.Window
		DataGridViewCellStyle15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		DataGridViewCellStyle15.ForeColor = System.Drawing.SystemColors.ControlText
		DataGridViewCellStyle15.SelectionBackColor = System.Drawing.SystemColors.Highlight
		DataGridViewCellStyle15.SelectionForeColor = System.Drawing.SystemColors.HighlightText
		DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
		Me.dgvSplit.DefaultCellStyle = DataGridViewCellStyle15
		Me.dgvSplit.Location = New System.Drawing.Point(0, 28)
		Me.dgvSplit.Name = "dgvSplit"
		Me.dgvSplit.RowTemplate.Height = 24
		Me.dgvSplit.Size = New System.Drawing.Size(229, 446)
		Me.dgvSplit.TabIndex = 0
		'
		'Label2
		'
		Me.Label2.AutoSize = True
		Me.Label2.Location = New System.Drawing.Point(3, 9)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(95, 13)
		Me.Label2.TabIndex = 1
		Me.Label2.Text = "Unroomed Classes"
		'
		'dgvNoRoom
		'
		Me.dgvNoRoom.AllowUserToAddRows = False
		Me.dgvNoRoom.AllowUserToDeleteRows = False
		Me.dgvNoRoom.AllowUserToResizeColumns = False
		Me.dgvNoRoom.AllowUserToResizeRows = False
		Me.dgvNoRoom.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
				Or System.Windows.Forms.AnchorStyles.Left) _
				Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.dgvNoRoom.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
		DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
		DataGridViewCellStyle16.BackColor = System.Drawing.SystemColors.Control
		DataGridViewCellStyle16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		DataGridViewCellStyle16.ForeColor = System.Drawing.SystemColors.WindowText
		DataGridViewCellStyle16.SelectionBackColor = System.Drawing.SystemColors.Highlight
		DataGridViewCellStyle16.SelectionForeColor = System.Drawing.SystemColors.HighlightText
		DataGridViewCellStyle16.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
		Me.dgvNoRoom.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle16
		Me.dgvNoRoom.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
		DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
		DataGridViewCellStyle17.BackColor = System.Drawing.SystemColors.Window
		DataGridViewCellStyle17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		DataGridViewCellStyle17.ForeColor = System.Drawing.SystemColors.ControlText
		DataGridViewCellStyle17.SelectionBackColor = System.Drawing.SystemColors.Highlight
		DataGridViewCellStyle17.SelectionForeColor = System.Drawing.SystemColors.HighlightText
		DataGridViewCellStyle17.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
		Me.dgvNoRoom.DefaultCellStyle = DataGridViewCellStyle17
		Me.dgvNoRoom.Location = New System.Drawing.Point(0, 28)
		Me.dgvNoRoom.Name = "dgvNoRoom"
		Me.dgvNoRoom.RowTemplate.Height = 24
		Me.dgvNoRoom.Size = New System.Drawing.Size(195, 446)
		Me.dgvNoRoom.TabIndex = 0
		'
		'sc2
		'
		Me.sc2.Dock = System.Windows.Forms.DockStyle.Fill
		Me.sc2.Location = New System.Drawing.Point(0, 0)
		Me.sc2.Name = "sc2"
		'
		'sc2.Panel1
		'
		Me.sc2.Panel1.Controls.Add(Me.Label3)
		Me.sc2.Panel1.Controls.Add(Me.dgvStaffClash)
		Me.sc2.Size = New System.Drawing.Size(474, 474)
		Me.sc2.SplitterDistance = 231
		Me.sc2.SplitterWidth = 6
		Me.sc2.TabIndex = 0
		'
		'Label3
		'
		Me.Label3.AutoSize = True
		Me.Label3.Location = New System.Drawing.Point(3, 9)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(44, 13)
		Me.Label3.TabIndex = 1
		Me.Label3.Text = "Clashes"
		'
		'dgvStaffClash
		'
		Me.dgvStaffClash.AllowUserToAddRows = False
		Me.dgvStaffClash.AllowUserToDeleteRows = False
		Me.dgvStaffClash.AllowUserToResizeColumns = False
		Me.dgvStaffClash.AllowUserToResizeRows = False
		Me.dgvStaffClash.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
				Or System.Windows.Forms.AnchorStyles.Left) _
				Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.dgvStaffClash.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
		DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
		DataGridViewCellStyle18.BackColor = System.Drawing.SystemColors.Control
		DataGridViewCellStyle18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		DataGridViewCellStyle18.ForeColor = System.Drawing.SystemColors.WindowText
		DataGridViewCellStyle18.SelectionBackColor = System.Drawing.SystemColors.Highlight
		DataGridViewCellStyle18.SelectionForeColor = System.Drawing.SystemColors.HighlightText
		DataGridViewCellStyle18.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
		Me.dgvStaffClash.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle18
		Me.dgvStaffClash.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
		DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
		DataGridViewCellStyle19.BackColor = System.Drawing.SystemColors.Window
		DataGridViewCellStyle19.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		DataGridViewCellStyle19.ForeColor = System.Drawing.SystemColors.ControlText
		DataGridViewCellStyle19.SelectionBackColor = System.Drawing.SystemColors.Highlight
		DataGridViewCellStyle19.SelectionForeColor = System.Drawing.SystemColors.HighlightText
		DataGridViewCellStyle19.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
		Me.dgvStaffClash.DefaultCellStyle = DataGridViewCellStyle19
		Me.dgvStaffClash.Location = New System.Drawing.Point(0, 28)
		Me.dgvStaffClash.Name = "dgvStaffClash"
		Me.dgvStaffClash.RowTemplate.Height = 24
		Me.dgvStaffClash.Size = New System.Drawing.Size(232, 446)
		Me.dgvStaffClash.TabIndex = 0
		'
		'tbMeetings
		'
		Me.tbMeetings.Controls.Add(Me.lstFree)
		Me.tbMeetings.Controls.Add(Me.lstFacs)
		Me.tbMeetings.Controls.Add(Me.Label5)
		Me.tbMeetings.Controls.Add(Me.Label4)
		Me.tbMeetings.Controls.Add(Me.ListBox2)
		Me.tbMeetings.Controls.Add(Me.lstDeps)
		Me.tbMeetings.Location = New System.Drawing.Point(4, 22)
		Me.tbMeetings.Name = "tbMeetings"
		Me.tbMeetings.Padding = New System.Windows.Forms.Padding(3)
		Me.tbMeetings.Size = New System.Drawing.Size(955, 480)
		Me.tbMeetings.TabIndex = 6
		Me.tbMeetings.Text = "Meetings"
		Me.tbMeetings.UseVisualStyleBackColor = True
		'
		'lstFree
		'
		Me.lstFree.FormattingEnabled = True
		Me.lstFree.Location = New System.Drawing.Point(161, 41)
		Me.lstFree.Name = "lstFree"
		Me.lstFree.Size = New System.Drawing.Size(309, 498)
		Me.lstFree.TabIndex = 2
		'
		'lstFacs
		'
		Me.lstFacs.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.lstFacs.AutoSize = True
		Me.lstFacs.Location = New System.Drawing.Point(14, 243)
		Me.lstFacs.Name = "lstFacs"
		Me.lstFacs.Size = New System.Drawing.Size(49, 13)
		Me.lstFacs.TabIndex = 1
		Me.lstFacs.Text = "Faculties"
		'
		'Label5
		'
		Me.Label5.AutoSize = True
		Me.Label5.Location = New System.Drawing.Point(158, 22)
		Me.Label5.Name = "Label5"
		Me.Label5.Size = New System.Drawing.Size(110, 13)
		Me.Label5.TabIndex = 1
		Me.Label5.Text = "Common Free Periods"
		'
		'Label4
		'
		Me.Label4.AutoSize = True
		Me.Label4.Location = New System.Drawing.Point(14, 19)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(67, 13)
		Me.Label4.TabIndex = 1
		Me.Label4.Text = "Departments"
		'
		'ListBox2
		'
		Me.ListBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.ListBox2.FormattingEnabled = True
		Me.ListBox2.Location = New System.Drawing.Point(17, 262)
		Me.ListBox2.Name = "ListBox2"
		Me.ListBox2.Size = New System.Drawing.Size(128, 212)
		Me.ListBox2.TabIndex = 0
		'
		'lstDeps
		'
		Me.lstDeps.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
				Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.lstDeps.FormattingEnabled = True
		Me.lstDeps.Location = New System.Drawing.Point(17, 38)
		Me.lstDeps.Name = "lstDeps"
		Me.lstDeps.Size = New System.Drawing.Size(128, 186)
		Me.lstDeps.TabIndex = 0
		'
		'frmTimetablingSummary
		'
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
		Me.ClientSize = New System.Drawing.Size(963, 540)
		Me.ControlBox = False
		Me.Controls.Add(Me.chkStaffClashes)
		Me.Controls.Add(Me.chkRoomClashes)
		Me.Controls.Add(Me.chkRoomless)
		Me.Controls.Add(Me.chkOption)
		Me.Controls.Add(Me.chkBreak)
		Me.Controls.Add(Me.tabSummary)
		Me.Name = "frmTimetablingSummary"
		Me.Text = "Summary Information"
		Me.mnuResponsibilities.ResumeLayout(False)
		Me.mnuRooms.ResumeLayout(False)
		Me.tabSummary.ResumeLayout(False)
		Me.tbStaff.ResumeLayout(False)
		Me.scStaff.Panel1.ResumeLayout(False)
		Me.scStaff.Panel2.ResumeLayout(False)
		CType(Me.scStaff, System.ComponentModel.ISupportInitialize).EndInit()
		Me.scStaff.ResumeLayout(False)
		CType(Me.dgvTimetableStaff, System.ComponentModel.ISupportInitialize).EndInit()
		Me.GroupBox1.ResumeLayout(False)
		CType(Me.dgvSpread, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.dgvResponsibilities, System.ComponentModel.ISupportInitialize).EndInit()
		Me.tbRooms.ResumeLayout(False)
		Me.gbRooms.ResumeLayout(False)
		Me.gbRooms.PerformLayout()
		CType(Me.dgvTimetableRooms, System.ComponentModel.ISupportInitialize).EndInit()
		Me.tbStudents.ResumeLayout(False)
		CType(Me.dgvStudents, System.ComponentModel.ISupportInitialize).EndInit()
		Me.tbClassSummary.ResumeLayout(False)
		Me.tbClassSummary.PerformLayout()
		Me.tbProblems.ResumeLayout(False)
		Me.scProblems.Panel1.ResumeLayout(False)
		Me.scProblems.Panel2.ResumeLayout(False)
		CType(Me.scProblems, System.ComponentModel.ISupportInitialize).EndInit()
		Me.scProblems.ResumeLayout(False)
		Me.sc1.Panel1.ResumeLayout(False)
		Me.sc1.Panel1.PerformLayout()
		Me.sc1.Panel2.ResumeLayout(False)
		Me.sc1.Panel2.PerformLayout()
		CType(Me.sc1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.sc1.ResumeLayout(False)
		CType(Me.dgvSplit, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.dgvNoRoom, System.ComponentModel.ISupportInitialize).EndInit()
		Me.sc2.Panel1.ResumeLayout(False)
		Me.sc2.Panel1.PerformLayout()
		CType(Me.sc2, System.ComponentModel.ISupportInitialize).EndInit()
		Me.sc2.ResumeLayout(False)
		CType(Me.dgvStaffClash, System.ComponentModel.ISupportInitialize).EndInit()
		Me.tbMeetings.ResumeLayout(False)
		Me.tbMeetings.PerformLayout()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub

End Class
