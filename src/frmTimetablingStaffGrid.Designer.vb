Partial Class frmTimetablingStaffGrid
    Inherits SAForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.gbDetails = New System.Windows.Forms.GroupBox()
        Me.lstBlocks = New System.Windows.Forms.ListBox()
        Me.butDelete = New System.Windows.Forms.Button()
        Me.lstSwap = New System.Windows.Forms.ListBox()
        Me.butSwapClass = New System.Windows.Forms.Button()
        Me.lstFreeSlots = New System.Windows.Forms.ListBox()
        Me.butMoveLesson = New System.Windows.Forms.Button()
        Me.lsVertical = New System.Windows.Forms.Panel()
        Me.lsHorizontal = New System.Windows.Forms.Panel()
        Me.tabStaff = New System.Windows.Forms.TabControl()
        Me.tbStaff = New System.Windows.Forms.TabPage()
        Me.tbRoom = New System.Windows.Forms.TabPage()
        Me.tbSpecialBlocks = New System.Windows.Forms.TabPage()
        Me.tbPTStaff = New System.Windows.Forms.TabPage()
        Me.gbRooms = New System.Windows.Forms.GroupBox()
        Me.lstRoomClasses = New System.Windows.Forms.ListBox()
        Me.lstFilledRooms = New System.Windows.Forms.ListBox()
        Me.butRoomSwap = New System.Windows.Forms.Button()
        Me.butClassRoomClear = New System.Windows.Forms.Button()
        Me.grdRooms = New System.Windows.Forms.DataGridView()
        Me.dgvSpecial = New System.Windows.Forms.DataGridView()
        Me.grdPTStaff = New System.Windows.Forms.DataGridView()
        Me.lstPartTimeStaff = New System.Windows.Forms.CheckedListBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbBlockFilter = New System.Windows.Forms.ComboBox()
        Me.chkEmptyRows = New System.Windows.Forms.CheckBox()
        Me.chkNonTeachingPeriods = New System.Windows.Forms.CheckBox()
        Me.chkSubjectRooms = New System.Windows.Forms.CheckBox()
        Me.chkEmptyRooms = New System.Windows.Forms.CheckBox()
        Me.chkSplitSuperblock = New System.Windows.Forms.CheckBox()
        Me.chkConfirm = New System.Windows.Forms.CheckBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.pbrLoad = New System.Windows.Forms.ProgressBar()
        Me.mnuPopup = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MarkAsInToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MarkAsOutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RemoveSelectedStaffFromPartTimeListToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSpecial = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuAssignAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuClearAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.gbDetails.SuspendLayout()
        Me.lsVertical.SuspendLayout()
        Me.lsHorizontal.SuspendLayout()
        Me.tabStaff.SuspendLayout()
        Me.tbStaff.SuspendLayout()
        Me.tbRoom.SuspendLayout()
        Me.tbSpecialBlocks.SuspendLayout()
        Me.tbPTStaff.SuspendLayout()
        Me.gbRooms.SuspendLayout()
        CType(Me.grdRooms, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvSpecial, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdPTStaff, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.mnuPopup.SuspendLayout()
        Me.mnuSpecial.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbDetails
        '
        Me.gbDetails.Controls.Add(Me.lstBlocks)
        Me.gbDetails.Controls.Add(Me.butDelete)
        Me.gbDetails.Controls.Add(Me.lstSwap)
        Me.gbDetails.Controls.Add(Me.butSwapClass)
        Me.gbDetails.Controls.Add(Me.lstFreeSlots)
        Me.gbDetails.Controls.Add(Me.butMoveLesson)
        Me.gbDetails.Location = New System.Drawing.Point(300, 100)
        Me.gbDetails.Name = "gbDetails"
        Me.gbDetails.Size = New System.Drawing.Size(380, 285)
        Me.gbDetails.TabIndex = 0
        Me.gbDetails.Text = "Lessons"
        Me.gbDetails.Visible = False
        '
        'lstBlocks
        '
        Me.lstBlocks.FormattingEnabled = True
        Me.lstBlocks.Location = New System.Drawing.Point(10, 20)
        Me.lstBlocks.Name = "lstBlocks"
        Me.lstBlocks.Size = New System.Drawing.Size(360, 82)
        Me.lstBlocks.TabIndex = 0
        '
        'butDelete
        '
        Me.butDelete.Location = New System.Drawing.Point(10, 107)
        Me.butDelete.Name = "butDelete"
        Me.butDelete.Size = New System.Drawing.Size(175, 26)
        Me.butDelete.TabIndex = 1
        Me.butDelete.Text = "Remove Teacher"
        Me.butDelete.UseVisualStyleBackColor = True
        '
        'lstSwap
        '
        Me.lstSwap.FormattingEnabled = True
        Me.lstSwap.Location = New System.Drawing.Point(10, 140)
        Me.lstSwap.Name = "lstSwap"
        Me.lstSwap.Size = New System.Drawing.Size(175, 108)
        Me.lstSwap.TabIndex = 2
        '
        'butSwapClass
        '
        Me.butSwapClass.Location = New System.Drawing.Point(10, 252)
        Me.butSwapClass.Name = "butSwapClass"
        Me.butSwapClass.Size = New System.Drawing.Size(175, 26)
        Me.butSwapClass.TabIndex = 3
        Me.butSwapClass.Text = "Give Class To Selected"
        Me.butSwapClass.UseVisualStyleBackColor = True
        '
        'lstFreeSlots
        '
        Me.lstFreeSlots.FormattingEnabled = True
        Me.lstFreeSlots.Location = New System.Drawing.Point(195, 140)
        Me.lstFreeSlots.Name = "lstFreeSlots"
        Me.lstFreeSlots.Size = New System.Drawing.Size(175, 108)
        Me.lstFreeSlots.TabIndex = 4
        '
        'butMoveLesson
        '
        Me.butMoveLesson.Location = New System.Drawing.Point(195, 252)
        Me.butMoveLesson.Name = "butMoveLesson"
        Me.butMoveLesson.Size = New System.Drawing.Size(175, 26)
        Me.butMoveLesson.TabIndex = 5
        Me.butMoveLesson.Text = "Move Lesson To Slot"
        Me.butMoveLesson.UseVisualStyleBackColor = True
        '
        'lsVertical
        '
        Me.lsVertical.BackColor = System.Drawing.Color.Red
        Me.lsVertical.Location = New System.Drawing.Point(0, 0)
        Me.lsVertical.Name = "lsVertical"
        Me.lsVertical.Size = New System.Drawing.Size(2, 590)
        Me.lsVertical.TabIndex = 1
        Me.lsVertical.Visible = False
        '
        'lsHorizontal
        '
        Me.lsHorizontal.BackColor = System.Drawing.Color.Red
        Me.lsHorizontal.Location = New System.Drawing.Point(0, 0)
        Me.lsHorizontal.Name = "lsHorizontal"
        Me.lsHorizontal.Size = New System.Drawing.Size(1000, 2)
        Me.lsHorizontal.TabIndex = 2
        Me.lsHorizontal.Visible = False
        '
        'tabStaff
        '
        Me.tabStaff.Controls.Add(Me.tbStaff)
        Me.tabStaff.Controls.Add(Me.tbRoom)
        Me.tabStaff.Controls.Add(Me.tbSpecialBlocks)
        Me.tabStaff.Controls.Add(Me.tbPTStaff)
        Me.tabStaff.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tabStaff.Location = New System.Drawing.Point(0, 0)
        Me.tabStaff.Name = "tabStaff"
        Me.tabStaff.SelectedIndex = 0
        Me.tabStaff.Size = New System.Drawing.Size(1000, 590)
        Me.tabStaff.TabIndex = 3
        '
        'tbStaff
        '
        Me.tbStaff.Controls.Add(Me.grdStaff)
        Me.tbStaff.Location = New System.Drawing.Point(4, 22)
        Me.tbStaff.Name = "tbStaff"
        Me.tbStaff.Padding = New System.Windows.Forms.Padding(3)
        Me.tbStaff.Size = New System.Drawing.Size(992, 564)
        Me.tbStaff.TabIndex = 0
        Me.tbStaff.Text = "Staff"
        Me.tbStaff.UseVisualStyleBackColor = True
        '
        'tbRoom
        '
        Me.tbRoom.Controls.Add(Me.gbRooms)
        Me.tbRoom.Controls.Add(Me.grdRooms)
        Me.tbRoom.Location = New System.Drawing.Point(4, 22)
        Me.tbRoom.Name = "tbRoom"
        Me.tbRoom.Padding = New System.Windows.Forms.Padding(3)
        Me.tbRoom.Size = New System.Drawing.Size(992, 564)
        Me.tbRoom.TabIndex = 1
        Me.tbRoom.Text = "Rooms"
        Me.tbRoom.UseVisualStyleBackColor = True
        '
        'tbSpecialBlocks
        '
        Me.tbSpecialBlocks.Controls.Add(Me.dgvSpecial)
        Me.tbSpecialBlocks.Location = New System.Drawing.Point(4, 22)
        Me.tbSpecialBlocks.Name = "tbSpecialBlocks"
        Me.tbSpecialBlocks.Padding = New System.Windows.Forms.Padding(3)
        Me.tbSpecialBlocks.Size = New System.Drawing.Size(992, 564)
        Me.tbSpecialBlocks.TabIndex = 2
        Me.tbSpecialBlocks.Text = "Special Blocks"
        Me.tbSpecialBlocks.UseVisualStyleBackColor = True
        '
        'tbPTStaff
        '
        Me.tbPTStaff.Controls.Add(Me.grdPTStaff)
        Me.tbPTStaff.Controls.Add(Me.lstPartTimeStaff)
        Me.tbPTStaff.Location = New System.Drawing.Point(4, 22)
        Me.tbPTStaff.Name = "tbPTStaff"
        Me.tbPTStaff.Padding = New System.Windows.Forms.Padding(3)
        Me.tbPTStaff.Size = New System.Drawing.Size(992, 564)
        Me.tbPTStaff.TabIndex = 3
        Me.tbPTStaff.Text = "Part Time Staff"
        Me.tbPTStaff.UseVisualStyleBackColor = True
        '
        'gbRooms
        '
        Me.gbRooms.Controls.Add(Me.lstRoomClasses)
        Me.gbRooms.Controls.Add(Me.lstFilledRooms)
        Me.gbRooms.Controls.Add(Me.butRoomSwap)
        Me.gbRooms.Controls.Add(Me.butClassRoomClear)
        Me.gbRooms.Location = New System.Drawing.Point(300, 0)
        Me.gbRooms.Name = "gbRooms"
        Me.gbRooms.Size = New System.Drawing.Size(320, 260)
        Me.gbRooms.TabIndex = 0
        Me.gbRooms.Text = "Room"
        Me.gbRooms.Visible = False
        '
        'lstRoomClasses
        '
        Me.lstRoomClasses.FormattingEnabled = True
        Me.lstRoomClasses.Location = New System.Drawing.Point(10, 20)
        Me.lstRoomClasses.Name = "lstRoomClasses"
        Me.lstRoomClasses.Size = New System.Drawing.Size(300, 69)
        Me.lstRoomClasses.TabIndex = 0
        '
        'lstFilledRooms
        '
        Me.lstFilledRooms.FormattingEnabled = True
        Me.lstFilledRooms.Location = New System.Drawing.Point(10, 92)
        Me.lstFilledRooms.Name = "lstFilledRooms"
        Me.lstFilledRooms.Size = New System.Drawing.Size(300, 121)
        Me.lstFilledRooms.TabIndex = 1
        '
        'butRoomSwap
        '
        Me.butRoomSwap.Location = New System.Drawing.Point(10, 225)
        Me.butRoomSwap.Name = "butRoomSwap"
        Me.butRoomSwap.Size = New System.Drawing.Size(145, 26)
        Me.butRoomSwap.TabIndex = 2
        Me.butRoomSwap.Text = "Swap Room"
        Me.butRoomSwap.UseVisualStyleBackColor = True
        '
        'butClassRoomClear
        '
        Me.butClassRoomClear.Location = New System.Drawing.Point(160, 225)
        Me.butClassRoomClear.Name = "butClassRoomClear"
        Me.butClassRoomClear.Size = New System.Drawing.Size(150, 26)
        Me.butClassRoomClear.TabIndex = 3
        Me.butClassRoomClear.Text = "Clear Room"
        Me.butClassRoomClear.UseVisualStyleBackColor = True
        Me.butClassRoomClear.Visible = False
        '
        'grdRooms
        '
        Me.grdRooms.AllowUserToAddRows = False
        Me.grdRooms.AllowUserToDeleteRows = False
        Me.grdRooms.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdRooms.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdRooms.Name = "grdRooms"
        Me.grdRooms.ReadOnly = True
        Me.grdRooms.TabIndex = 1
        '
        'dgvSpecial
        '
        Me.dgvSpecial.AllowUserToAddRows = False
        Me.dgvSpecial.AllowUserToDeleteRows = False
        Me.dgvSpecial.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvSpecial.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvSpecial.Name = "dgvSpecial"
        Me.dgvSpecial.ReadOnly = True
        Me.dgvSpecial.TabIndex = 0
        '
        'grdPTStaff
        '
        Me.grdPTStaff.AllowUserToAddRows = False
        Me.grdPTStaff.AllowUserToDeleteRows = False
        Me.grdPTStaff.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdPTStaff.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdPTStaff.Name = "grdPTStaff"
        Me.grdPTStaff.ReadOnly = True
        Me.grdPTStaff.TabIndex = 0
        '
        'lstPartTimeStaff
        '
        Me.lstPartTimeStaff.Dock = System.Windows.Forms.DockStyle.Left
        Me.lstPartTimeStaff.FormattingEnabled = True
        Me.lstPartTimeStaff.Name = "lstPartTimeStaff"
        Me.lstPartTimeStaff.Size = New System.Drawing.Size(200, 558)
        Me.lstPartTimeStaff.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label1.Location = New System.Drawing.Point(8, 598)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 20)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Filter"
        '
        'cmbBlockFilter
        '
        Me.cmbBlockFilter.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmbBlockFilter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBlockFilter.FormattingEnabled = True
        Me.cmbBlockFilter.Location = New System.Drawing.Point(50, 595)
        Me.cmbBlockFilter.Name = "cmbBlockFilter"
        Me.cmbBlockFilter.Size = New System.Drawing.Size(250, 21)
        Me.cmbBlockFilter.TabIndex = 5
        '
        'chkEmptyRows
        '
        Me.chkEmptyRows.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkEmptyRows.Location = New System.Drawing.Point(310, 597)
        Me.chkEmptyRows.Name = "chkEmptyRows"
        Me.chkEmptyRows.Size = New System.Drawing.Size(120, 20)
        Me.chkEmptyRows.TabIndex = 6
        Me.chkEmptyRows.Text = "Hide empty rows"
        Me.chkEmptyRows.UseVisualStyleBackColor = True
        '
        'chkNonTeachingPeriods
        '
        Me.chkNonTeachingPeriods.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkNonTeachingPeriods.Location = New System.Drawing.Point(435, 597)
        Me.chkNonTeachingPeriods.Name = "chkNonTeachingPeriods"
        Me.chkNonTeachingPeriods.Size = New System.Drawing.Size(175, 20)
        Me.chkNonTeachingPeriods.TabIndex = 7
        Me.chkNonTeachingPeriods.Text = "Include non-teaching periods"
        Me.chkNonTeachingPeriods.UseVisualStyleBackColor = True
        '
        'chkSubjectRooms
        '
        Me.chkSubjectRooms.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkSubjectRooms.Location = New System.Drawing.Point(310, 597)
        Me.chkSubjectRooms.Name = "chkSubjectRooms"
        Me.chkSubjectRooms.Size = New System.Drawing.Size(120, 20)
        Me.chkSubjectRooms.TabIndex = 8
        Me.chkSubjectRooms.Text = "Subject rooms only"
        Me.chkSubjectRooms.UseVisualStyleBackColor = True
        Me.chkSubjectRooms.Visible = False
        '
        'chkEmptyRooms
        '
        Me.chkEmptyRooms.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkEmptyRooms.Location = New System.Drawing.Point(435, 597)
        Me.chkEmptyRooms.Name = "chkEmptyRooms"
        Me.chkEmptyRooms.Size = New System.Drawing.Size(175, 20)
        Me.chkEmptyRooms.TabIndex = 9
        Me.chkEmptyRooms.Text = "Hide empty rooms"
        Me.chkEmptyRooms.UseVisualStyleBackColor = True
        Me.chkEmptyRooms.Visible = False
        '
        'chkSplitSuperblock
        '
        Me.chkSplitSuperblock.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkSplitSuperblock.Location = New System.Drawing.Point(615, 597)
        Me.chkSplitSuperblock.Name = "chkSplitSuperblock"
        Me.chkSplitSuperblock.Size = New System.Drawing.Size(130, 20)
        Me.chkSplitSuperblock.TabIndex = 10
        Me.chkSplitSuperblock.Text = "Split superblocks"
        Me.chkSplitSuperblock.UseVisualStyleBackColor = True
        '
        'chkConfirm
        '
        Me.chkConfirm.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkConfirm.Checked = True
        Me.chkConfirm.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkConfirm.Location = New System.Drawing.Point(750, 597)
        Me.chkConfirm.Name = "chkConfirm"
        Me.chkConfirm.Size = New System.Drawing.Size(130, 20)
        Me.chkConfirm.TabIndex = 11
        Me.chkConfirm.Text = "Confirm changes"
        Me.chkConfirm.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button2.Location = New System.Drawing.Point(885, 593)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(105, 26)
        Me.Button2.TabIndex = 12
        Me.Button2.Text = "Refresh Rooms"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.Location = New System.Drawing.Point(885, 593)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(105, 26)
        Me.Button1.TabIndex = 13
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'CheckBox2
        '
        Me.CheckBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CheckBox2.Location = New System.Drawing.Point(750, 597)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(130, 20)
        Me.CheckBox2.TabIndex = 14
        Me.CheckBox2.Text = "CheckBox2"
        Me.CheckBox2.UseVisualStyleBackColor = True
        Me.CheckBox2.Visible = False
        '
        'pbrLoad
        '
        Me.pbrLoad.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbrLoad.Location = New System.Drawing.Point(8, 626)
        Me.pbrLoad.Name = "pbrLoad"
        Me.pbrLoad.Size = New System.Drawing.Size(982, 16)
        Me.pbrLoad.TabIndex = 15
        '
        'mnuPopup
        '
        Me.mnuPopup.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MarkAsInToolStripMenuItem, Me.MarkAsOutToolStripMenuItem, Me.RemoveSelectedStaffFromPartTimeListToolStripMenuItem})
        Me.mnuPopup.Name = "mnuPopup"
        Me.mnuPopup.Size = New System.Drawing.Size(300, 70)
        '
        'MarkAsInToolStripMenuItem
        '
        Me.MarkAsInToolStripMenuItem.Name = "MarkAsInToolStripMenuItem"
        Me.MarkAsInToolStripMenuItem.Size = New System.Drawing.Size(299, 22)
        Me.MarkAsInToolStripMenuItem.Text = "Mark as In"
        '
        'MarkAsOutToolStripMenuItem
        '
        Me.MarkAsOutToolStripMenuItem.Name = "MarkAsOutToolStripMenuItem"
        Me.MarkAsOutToolStripMenuItem.Size = New System.Drawing.Size(299, 22)
        Me.MarkAsOutToolStripMenuItem.Text = "Mark as Not In"
        '
        'RemoveSelectedStaffFromPartTimeListToolStripMenuItem
        '
        Me.RemoveSelectedStaffFromPartTimeListToolStripMenuItem.Name = "RemoveSelectedStaffFromPartTimeListToolStripMenuItem"
        Me.RemoveSelectedStaffFromPartTimeListToolStripMenuItem.Size = New System.Drawing.Size(299, 22)
        Me.RemoveSelectedStaffFromPartTimeListToolStripMenuItem.Text = "Remove Selected Staff from Part Time List"
        '
        'mnuSpecial
        '
        Me.mnuSpecial.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAssignAll, Me.mnuClearAll})
        Me.mnuSpecial.Name = "mnuSpecial"
        Me.mnuSpecial.Size = New System.Drawing.Size(130, 48)
        '
        'mnuAssignAll
        '
        Me.mnuAssignAll.Name = "mnuAssignAll"
        Me.mnuAssignAll.Size = New System.Drawing.Size(129, 22)
        Me.mnuAssignAll.Text = "Assign All"
        '
        'mnuClearAll
        '
        Me.mnuClearAll.Name = "mnuClearAll"
        Me.mnuClearAll.Size = New System.Drawing.Size(129, 22)
        Me.mnuClearAll.Text = "Clear All"
        '
        'frmTimetablingStaffGrid
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1000, 650)
        Me.Controls.Add(Me.gbDetails)
        Me.Controls.Add(Me.lsVertical)
        Me.Controls.Add(Me.lsHorizontal)
        Me.Controls.Add(Me.tabStaff)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmbBlockFilter)
        Me.Controls.Add(Me.chkEmptyRows)
        Me.Controls.Add(Me.chkNonTeachingPeriods)
        Me.Controls.Add(Me.chkSubjectRooms)
        Me.Controls.Add(Me.chkEmptyRooms)
        Me.Controls.Add(Me.chkSplitSuperblock)
        Me.Controls.Add(Me.chkConfirm)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.CheckBox2)
        Me.Controls.Add(Me.pbrLoad)
        Me.Name = "frmTimetablingStaffGrid"
        Me.Text = "Timetable Overview"
        Me.mnuSpecial.ResumeLayout(False)
        Me.mnuPopup.ResumeLayout(False)
        CType(Me.grdPTStaff, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvSpecial, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdRooms, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbRooms.ResumeLayout(False)
        Me.gbRooms.PerformLayout()
        Me.tbPTStaff.ResumeLayout(False)
        Me.tbPTStaff.PerformLayout()
        Me.tbSpecialBlocks.ResumeLayout(False)
        Me.tbSpecialBlocks.PerformLayout()
        Me.tbRoom.ResumeLayout(False)
        Me.tbRoom.PerformLayout()
        Me.tbStaff.ResumeLayout(False)
        Me.tbStaff.PerformLayout()
        Me.tabStaff.ResumeLayout(False)
        Me.lsHorizontal.ResumeLayout(False)
        Me.lsHorizontal.PerformLayout()
        Me.lsVertical.ResumeLayout(False)
        Me.lsVertical.PerformLayout()
        Me.gbDetails.ResumeLayout(False)
        Me.gbDetails.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
