Partial Class frmSetupBasics
    Inherits SAForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.chkLocked = New System.Windows.Forms.CheckBox()
        Me.tbSetup = New System.Windows.Forms.TabControl()
        Me.tbBasics = New System.Windows.Forms.TabPage()
        Me.tbLessons = New System.Windows.Forms.TabPage()
        Me.tbTerms = New System.Windows.Forms.TabPage()
        Me.tbLists = New System.Windows.Forms.TabPage()
        Me.tbColours = New System.Windows.Forms.TabPage()
        Me.gpSector = New System.Windows.Forms.GroupBox()
        Me.optState = New System.Windows.Forms.RadioButton()
        Me.optPrivate = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbLA = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbSchool = New System.Windows.Forms.ComboBox()
        Me.gbSchool = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtSchool1 = New System.Windows.Forms.TextBox()
        Me.txtSchool2 = New System.Windows.Forms.TextBox()
        Me.txtSchool3 = New System.Windows.Forms.TextBox()
        Me.txtSchool4 = New System.Windows.Forms.TextBox()
        Me.txtSchool5 = New System.Windows.Forms.TextBox()
        Me.txtSchool6 = New System.Windows.Forms.TextBox()
        Me.txtSchool7 = New System.Windows.Forms.TextBox()
        Me.txtSchool8 = New System.Windows.Forms.TextBox()
        Me.txtSchool9 = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lstYears = New System.Windows.Forms.CheckedListBox()
        Me.butSave = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtExams = New System.Windows.Forms.TextBox()
        Me.butBrowseExams = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtAdmin = New System.Windows.Forms.TextBox()
        Me.butBrowseAdmin = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtDetentions = New System.Windows.Forms.TextBox()
        Me.butBrowseDetentions = New System.Windows.Forms.Button()
        Me.lstDays = New System.Windows.Forms.ListBox()
        Me.ButAddDay = New System.Windows.Forms.Button()
        Me.butRenameDayPattern = New System.Windows.Forms.Button()
        Me.butRemovePattern = New System.Windows.Forms.Button()
        Me.butEqual = New System.Windows.Forms.Button()
        Me.butSync = New System.Windows.Forms.Button()
        Me.chkContinuous = New System.Windows.Forms.CheckBox()
        Me.dgvDayPattern = New System.Windows.Forms.DataGridView()
        Me.dgvDays = New System.Windows.Forms.DataGridView()
        Me.butDayAdd = New System.Windows.Forms.Button()
        Me.butDayRemove = New System.Windows.Forms.Button()
        Me.butWeekAdd = New System.Windows.Forms.Button()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtDayID = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtDay = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtWeek = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtDayNumber = New System.Windows.Forms.TextBox()
        Me.gbTerms = New System.Windows.Forms.GroupBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.dtpFrom = New System.Windows.Forms.DateTimePicker()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.dtpTo = New System.Windows.Forms.DateTimePicker()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.cmbStartWeek = New System.Windows.Forms.ComboBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.cmbTerm = New System.Windows.Forms.ComboBox()
        Me.butAddTermDays = New System.Windows.Forms.Button()
        Me.dgvTerms = New System.Windows.Forms.DataGridView()
        Me.butTermAdd = New System.Windows.Forms.Button()
        Me.butTermRemove = New System.Windows.Forms.Button()
        Me.dgvWeeks = New System.Windows.Forms.DataGridView()
        Me.butWeekTypeAdd = New System.Windows.Forms.Button()
        Me.butWeekTypeRemove = New System.Windows.Forms.Button()
        Me.gbSchoolDates = New System.Windows.Forms.GroupBox()
        Me.dgvTimetableDates = New System.Windows.Forms.DataGridView()
        Me.butTimetableDatesDelete = New System.Windows.Forms.Button()
        Me.butDateRemove = New System.Windows.Forms.Button()
        Me.pbTimetableDates = New System.Windows.Forms.ProgressBar()
        Me.tbcLists = New System.Windows.Forms.TabControl()
        Me.tbStaff = New System.Windows.Forms.TabPage()
        Me.tbStudents = New System.Windows.Forms.TabPage()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtPrePassword = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtPrePassword2 = New System.Windows.Forms.TextBox()
        Me.chkReveal = New System.Windows.Forms.CheckBox()
        Me.butSetPrePassword = New System.Windows.Forms.Button()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.lstPreTest = New System.Windows.Forms.ListBox()
        Me.butPreTestAdd = New System.Windows.Forms.Button()
        Me.butPreTestRemove = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.dgvSubjectColour = New System.Windows.Forms.DataGridView()
        Me.butSubjectsFontColourChange = New System.Windows.Forms.Button()
        Me.butSubjectsBackColourChange = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.dgvWeeksColour = New System.Windows.Forms.DataGridView()
        Me.butWeeksFontColourChange = New System.Windows.Forms.Button()
        Me.butWeeksBackColourChange = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.dgvHouseColour = New System.Windows.Forms.DataGridView()
        Me.butHousesFontColourChange = New System.Windows.Forms.Button()
        Me.butHousesBackColourChange = New System.Windows.Forms.Button()
        Me.chkTeachingSubjects = New System.Windows.Forms.CheckBox()
        Me.gbSort = New System.Windows.Forms.GroupBox()
        Me.rbName = New System.Windows.Forms.RadioButton()
        Me.rbPriority = New System.Windows.Forms.RadioButton()
        Me.mnuLessons = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuAddLessonAbove = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAddLessonBelow = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAddBreak = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAddLunch = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAddBeforeSchool = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAddAfterSchool = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRemoveLesson = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDays = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ofdExams = New System.Windows.Forms.OpenFileDialog()
        Me.ofdAdmin = New System.Windows.Forms.OpenFileDialog()
        Me.ofdDetentions = New System.Windows.Forms.OpenFileDialog()
        Me.tbSetup.SuspendLayout()
        Me.tbBasics.SuspendLayout()
        Me.tbLessons.SuspendLayout()
        Me.tbTerms.SuspendLayout()
        Me.tbLists.SuspendLayout()
        Me.tbColours.SuspendLayout()
        Me.gpSector.SuspendLayout()
        Me.gbSchool.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.dgvDayPattern, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvDays, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbTerms.SuspendLayout()
        CType(Me.dgvTerms, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvWeeks, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbSchoolDates.SuspendLayout()
        CType(Me.dgvTimetableDates, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbcLists.SuspendLayout()
        Me.tbStaff.SuspendLayout()
        Me.tbStudents.SuspendLayout()
        CType(Me.dgvSubjectColour, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvWeeksColour, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvHouseColour, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbSort.SuspendLayout()
        Me.mnuLessons.SuspendLayout()
        Me.mnuDays.SuspendLayout()
        Me.SuspendLayout()
        '
        'chkLocked
        '
        Me.chkLocked.Location = New System.Drawing.Point(8, 6)
        Me.chkLocked.Name = "chkLocked"
        Me.chkLocked.Size = New System.Drawing.Size(200, 20)
        Me.chkLocked.TabIndex = 0
        Me.chkLocked.Text = "Locked"
        Me.chkLocked.UseVisualStyleBackColor = True
        '
        'tbSetup
        '
        Me.tbSetup.Controls.Add(Me.tbBasics)
        Me.tbSetup.Controls.Add(Me.tbLessons)
        Me.tbSetup.Controls.Add(Me.tbTerms)
        Me.tbSetup.Controls.Add(Me.tbLists)
        Me.tbSetup.Controls.Add(Me.tbColours)
        Me.tbSetup.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbSetup.Location = New System.Drawing.Point(0, 30)
        Me.tbSetup.Name = "tbSetup"
        Me.tbSetup.SelectedIndex = 0
        Me.tbSetup.Size = New System.Drawing.Size(1000, 690)
        Me.tbSetup.TabIndex = 1
        '
        'tbBasics
        '
        Me.tbBasics.Controls.Add(Me.gpSector)
        Me.tbBasics.Controls.Add(Me.gbSchool)
        Me.tbBasics.Controls.Add(Me.GroupBox1)
        Me.tbBasics.Controls.Add(Me.butSave)
        Me.tbBasics.Controls.Add(Me.GroupBox2)
        Me.tbBasics.Location = New System.Drawing.Point(4, 22)
        Me.tbBasics.Name = "tbBasics"
        Me.tbBasics.Padding = New System.Windows.Forms.Padding(3)
        Me.tbBasics.Size = New System.Drawing.Size(992, 664)
        Me.tbBasics.TabIndex = 0
        Me.tbBasics.Text = "Basics"
        Me.tbBasics.UseVisualStyleBackColor = True
        '
        'tbLessons
        '
        Me.tbLessons.Controls.Add(Me.lstDays)
        Me.tbLessons.Controls.Add(Me.ButAddDay)
        Me.tbLessons.Controls.Add(Me.butRenameDayPattern)
        Me.tbLessons.Controls.Add(Me.butRemovePattern)
        Me.tbLessons.Controls.Add(Me.butEqual)
        Me.tbLessons.Controls.Add(Me.butSync)
        Me.tbLessons.Controls.Add(Me.chkContinuous)
        Me.tbLessons.Controls.Add(Me.dgvDayPattern)
        Me.tbLessons.Controls.Add(Me.dgvDays)
        Me.tbLessons.Controls.Add(Me.butDayAdd)
        Me.tbLessons.Controls.Add(Me.butDayRemove)
        Me.tbLessons.Controls.Add(Me.butWeekAdd)
        Me.tbLessons.Controls.Add(Me.Label13)
        Me.tbLessons.Controls.Add(Me.txtDayID)
        Me.tbLessons.Controls.Add(Me.Label14)
        Me.tbLessons.Controls.Add(Me.txtDay)
        Me.tbLessons.Controls.Add(Me.Label15)
        Me.tbLessons.Controls.Add(Me.txtWeek)
        Me.tbLessons.Controls.Add(Me.Label16)
        Me.tbLessons.Controls.Add(Me.txtDayNumber)
        Me.tbLessons.Location = New System.Drawing.Point(4, 22)
        Me.tbLessons.Name = "tbLessons"
        Me.tbLessons.Padding = New System.Windows.Forms.Padding(3)
        Me.tbLessons.Size = New System.Drawing.Size(992, 664)
        Me.tbLessons.TabIndex = 1
        Me.tbLessons.Text = "Lessons"
        Me.tbLessons.UseVisualStyleBackColor = True
        '
        'tbTerms
        '
        Me.tbTerms.Controls.Add(Me.gbTerms)
        Me.tbTerms.Controls.Add(Me.dgvTerms)
        Me.tbTerms.Controls.Add(Me.butTermAdd)
        Me.tbTerms.Controls.Add(Me.butTermRemove)
        Me.tbTerms.Controls.Add(Me.dgvWeeks)
        Me.tbTerms.Controls.Add(Me.butWeekTypeAdd)
        Me.tbTerms.Controls.Add(Me.butWeekTypeRemove)
        Me.tbTerms.Controls.Add(Me.gbSchoolDates)
        Me.tbTerms.Location = New System.Drawing.Point(4, 22)
        Me.tbTerms.Name = "tbTerms"
        Me.tbTerms.Padding = New System.Windows.Forms.Padding(3)
        Me.tbTerms.Size = New System.Drawing.Size(992, 664)
        Me.tbTerms.TabIndex = 2
        Me.tbTerms.Text = "Terms"
        Me.tbTerms.UseVisualStyleBackColor = True
        '
        'tbLists
        '
        Me.tbLists.Controls.Add(Me.tbcLists)
        Me.tbLists.Location = New System.Drawing.Point(4, 22)
        Me.tbLists.Name = "tbLists"
        Me.tbLists.Padding = New System.Windows.Forms.Padding(3)
        Me.tbLists.Size = New System.Drawing.Size(992, 664)
        Me.tbLists.TabIndex = 3
        Me.tbLists.Text = "Lists"
        Me.tbLists.UseVisualStyleBackColor = True
        '
        'tbColours
        '
        Me.tbColours.Controls.Add(Me.Label9)
        Me.tbColours.Controls.Add(Me.dgvSubjectColour)
        Me.tbColours.Controls.Add(Me.butSubjectsFontColourChange)
        Me.tbColours.Controls.Add(Me.butSubjectsBackColourChange)
        Me.tbColours.Controls.Add(Me.Label10)
        Me.tbColours.Controls.Add(Me.dgvWeeksColour)
        Me.tbColours.Controls.Add(Me.butWeeksFontColourChange)
        Me.tbColours.Controls.Add(Me.butWeeksBackColourChange)
        Me.tbColours.Controls.Add(Me.Label11)
        Me.tbColours.Controls.Add(Me.dgvHouseColour)
        Me.tbColours.Controls.Add(Me.butHousesFontColourChange)
        Me.tbColours.Controls.Add(Me.butHousesBackColourChange)
        Me.tbColours.Controls.Add(Me.chkTeachingSubjects)
        Me.tbColours.Controls.Add(Me.gbSort)
        Me.tbColours.Location = New System.Drawing.Point(4, 22)
        Me.tbColours.Name = "tbColours"
        Me.tbColours.Padding = New System.Windows.Forms.Padding(3)
        Me.tbColours.Size = New System.Drawing.Size(992, 664)
        Me.tbColours.TabIndex = 4
        Me.tbColours.Text = "Colours"
        Me.tbColours.UseVisualStyleBackColor = True
        '
        'gpSector
        '
        Me.gpSector.Controls.Add(Me.optState)
        Me.gpSector.Controls.Add(Me.optPrivate)
        Me.gpSector.Controls.Add(Me.Label1)
        Me.gpSector.Controls.Add(Me.cmbLA)
        Me.gpSector.Controls.Add(Me.Label2)
        Me.gpSector.Controls.Add(Me.cmbSchool)
        Me.gpSector.Location = New System.Drawing.Point(8, 8)
        Me.gpSector.Name = "gpSector"
        Me.gpSector.Size = New System.Drawing.Size(330, 110)
        Me.gpSector.TabIndex = 0
        Me.gpSector.Text = "School Sector"
        '
        'optState
        '
        Me.optState.Location = New System.Drawing.Point(12, 22)
        Me.optState.Name = "optState"
        Me.optState.Size = New System.Drawing.Size(80, 20)
        Me.optState.TabIndex = 0
        Me.optState.Text = "State"
        Me.optState.UseVisualStyleBackColor = True
        '
        'optPrivate
        '
        Me.optPrivate.Location = New System.Drawing.Point(100, 22)
        Me.optPrivate.Name = "optPrivate"
        Me.optPrivate.Size = New System.Drawing.Size(100, 20)
        Me.optPrivate.TabIndex = 1
        Me.optPrivate.Text = "Independent"
        Me.optPrivate.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 52)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(85, 20)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "LA"
        '
        'cmbLA
        '
        Me.cmbLA.FormattingEnabled = True
        Me.cmbLA.Items.AddRange(New Object() {"[Choose an LA code]"})
        Me.cmbLA.Location = New System.Drawing.Point(100, 49)
        Me.cmbLA.Name = "cmbLA"
        Me.cmbLA.Size = New System.Drawing.Size(215, 21)
        Me.cmbLA.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 80)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(85, 20)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "School Number"
        '
        'cmbSchool
        '
        Me.cmbSchool.FormattingEnabled = True
        Me.cmbSchool.Location = New System.Drawing.Point(100, 77)
        Me.cmbSchool.Name = "cmbSchool"
        Me.cmbSchool.Size = New System.Drawing.Size(215, 21)
        Me.cmbSchool.TabIndex = 5
        '
        'gbSchool
        '
        Me.gbSchool.Controls.Add(Me.Label3)
        Me.gbSchool.Controls.Add(Me.Label4)
        Me.gbSchool.Controls.Add(Me.Label5)
        Me.gbSchool.Controls.Add(Me.Label12)
        Me.gbSchool.Controls.Add(Me.txtSchool1)
        Me.gbSchool.Controls.Add(Me.txtSchool2)
        Me.gbSchool.Controls.Add(Me.txtSchool3)
        Me.gbSchool.Controls.Add(Me.txtSchool4)
        Me.gbSchool.Controls.Add(Me.txtSchool5)
        Me.gbSchool.Controls.Add(Me.txtSchool6)
        Me.gbSchool.Controls.Add(Me.txtSchool7)
        Me.gbSchool.Controls.Add(Me.txtSchool8)
        Me.gbSchool.Controls.Add(Me.txtSchool9)
        Me.gbSchool.Location = New System.Drawing.Point(8, 125)
        Me.gbSchool.Name = "gbSchool"
        Me.gbSchool.Size = New System.Drawing.Size(330, 265)
        Me.gbSchool.TabIndex = 1
        Me.gbSchool.Text = "School Details"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(10, 25)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(75, 20)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Name"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(10, 51)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(75, 20)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "Address"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(10, 207)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(75, 20)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "Phone"
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(10, 233)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(75, 20)
        Me.Label12.TabIndex = 3
        Me.Label12.Text = "Email"
        '
        'txtSchool1
        '
        Me.txtSchool1.Location = New System.Drawing.Point(90, 22)
        Me.txtSchool1.Name = "txtSchool1"
        Me.txtSchool1.Size = New System.Drawing.Size(225, 20)
        Me.txtSchool1.TabIndex = 4
        Me.txtSchool1.Tag = "SchoolName"
        '
        'txtSchool2
        '
        Me.txtSchool2.Location = New System.Drawing.Point(90, 48)
        Me.txtSchool2.Name = "txtSchool2"
        Me.txtSchool2.Size = New System.Drawing.Size(225, 20)
        Me.txtSchool2.TabIndex = 5
        Me.txtSchool2.Tag = "Address1"
        '
        'txtSchool3
        '
        Me.txtSchool3.Location = New System.Drawing.Point(90, 74)
        Me.txtSchool3.Name = "txtSchool3"
        Me.txtSchool3.Size = New System.Drawing.Size(225, 20)
        Me.txtSchool3.TabIndex = 6
        Me.txtSchool3.Tag = "Address2"
        '
        'txtSchool4
        '
        Me.txtSchool4.Location = New System.Drawing.Point(90, 100)
        Me.txtSchool4.Name = "txtSchool4"
        Me.txtSchool4.Size = New System.Drawing.Size(225, 20)
        Me.txtSchool4.TabIndex = 7
        Me.txtSchool4.Tag = "Address3"
        '
        'txtSchool5
        '
        Me.txtSchool5.Location = New System.Drawing.Point(90, 126)
        Me.txtSchool5.Name = "txtSchool5"
        Me.txtSchool5.Size = New System.Drawing.Size(225, 20)
        Me.txtSchool5.TabIndex = 8
        Me.txtSchool5.Tag = "Town"
        '
        'txtSchool6
        '
        Me.txtSchool6.Location = New System.Drawing.Point(90, 152)
        Me.txtSchool6.Name = "txtSchool6"
        Me.txtSchool6.Size = New System.Drawing.Size(225, 20)
        Me.txtSchool6.TabIndex = 9
        Me.txtSchool6.Tag = "County"
        '
        'txtSchool7
        '
        Me.txtSchool7.Location = New System.Drawing.Point(90, 178)
        Me.txtSchool7.Name = "txtSchool7"
        Me.txtSchool7.Size = New System.Drawing.Size(225, 20)
        Me.txtSchool7.TabIndex = 10
        Me.txtSchool7.Tag = "Postcode"
        '
        'txtSchool8
        '
        Me.txtSchool8.Location = New System.Drawing.Point(90, 204)
        Me.txtSchool8.Name = "txtSchool8"
        Me.txtSchool8.Size = New System.Drawing.Size(225, 20)
        Me.txtSchool8.TabIndex = 11
        Me.txtSchool8.Tag = "Phone"
        '
        'txtSchool9
        '
        Me.txtSchool9.Location = New System.Drawing.Point(90, 230)
        Me.txtSchool9.Name = "txtSchool9"
        Me.txtSchool9.Size = New System.Drawing.Size(225, 20)
        Me.txtSchool9.TabIndex = 12
        Me.txtSchool9.Tag = "Email"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lstYears)
        Me.GroupBox1.Location = New System.Drawing.Point(345, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(130, 300)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.Text = "NC Years"
        '
        'lstYears
        '
        Me.lstYears.CheckOnClick = True
        Me.lstYears.FormattingEnabled = True
        Me.lstYears.Items.AddRange(New Object() {"N", "1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13"})
        Me.lstYears.Location = New System.Drawing.Point(10, 20)
        Me.lstYears.Name = "lstYears"
        Me.lstYears.Size = New System.Drawing.Size(110, 244)
        Me.lstYears.TabIndex = 0
        '
        'butSave
        '
        Me.butSave.Location = New System.Drawing.Point(8, 397)
        Me.butSave.Name = "butSave"
        Me.butSave.Size = New System.Drawing.Size(120, 26)
        Me.butSave.TabIndex = 3
        Me.butSave.Text = "Save School"
        Me.butSave.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.txtExams)
        Me.GroupBox2.Controls.Add(Me.butBrowseExams)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.txtAdmin)
        Me.GroupBox2.Controls.Add(Me.butBrowseAdmin)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.txtDetentions)
        Me.GroupBox2.Controls.Add(Me.butBrowseDetentions)
        Me.GroupBox2.Location = New System.Drawing.Point(485, 8)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(490, 115)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.Text = "File Locations"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(10, 25)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(110, 20)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Exam Season"
        '
        'txtExams
        '
        Me.txtExams.Location = New System.Drawing.Point(125, 22)
        Me.txtExams.Name = "txtExams"
        Me.txtExams.Size = New System.Drawing.Size(270, 20)
        Me.txtExams.TabIndex = 1
        '
        'butBrowseExams
        '
        Me.butBrowseExams.Location = New System.Drawing.Point(400, 20)
        Me.butBrowseExams.Name = "butBrowseExams"
        Me.butBrowseExams.Size = New System.Drawing.Size(80, 24)
        Me.butBrowseExams.TabIndex = 2
        Me.butBrowseExams.Text = "Browse..."
        Me.butBrowseExams.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(10, 53)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(110, 20)
        Me.Label7.TabIndex = 3
        Me.Label7.Text = "Admin Database"
        '
        'txtAdmin
        '
        Me.txtAdmin.Location = New System.Drawing.Point(125, 50)
        Me.txtAdmin.Name = "txtAdmin"
        Me.txtAdmin.Size = New System.Drawing.Size(270, 20)
        Me.txtAdmin.TabIndex = 4
        '
        'butBrowseAdmin
        '
        Me.butBrowseAdmin.Location = New System.Drawing.Point(400, 48)
        Me.butBrowseAdmin.Name = "butBrowseAdmin"
        Me.butBrowseAdmin.Size = New System.Drawing.Size(80, 24)
        Me.butBrowseAdmin.TabIndex = 5
        Me.butBrowseAdmin.Text = "Browse..."
        Me.butBrowseAdmin.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(10, 81)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(110, 20)
        Me.Label8.TabIndex = 6
        Me.Label8.Text = "Lunch Detentions"
        '
        'txtDetentions
        '
        Me.txtDetentions.Location = New System.Drawing.Point(125, 78)
        Me.txtDetentions.Name = "txtDetentions"
        Me.txtDetentions.Size = New System.Drawing.Size(270, 20)
        Me.txtDetentions.TabIndex = 7
        '
        'butBrowseDetentions
        '
        Me.butBrowseDetentions.Location = New System.Drawing.Point(400, 76)
        Me.butBrowseDetentions.Name = "butBrowseDetentions"
        Me.butBrowseDetentions.Size = New System.Drawing.Size(80, 24)
        Me.butBrowseDetentions.TabIndex = 8
        Me.butBrowseDetentions.Text = "Browse..."
        Me.butBrowseDetentions.UseVisualStyleBackColor = True
        '
        'lstDays
        '
        Me.lstDays.FormattingEnabled = True
        Me.lstDays.Location = New System.Drawing.Point(8, 8)
        Me.lstDays.Name = "lstDays"
        Me.lstDays.Size = New System.Drawing.Size(200, 199)
        Me.lstDays.TabIndex = 0
        '
        'ButAddDay
        '
        Me.ButAddDay.Location = New System.Drawing.Point(8, 212)
        Me.ButAddDay.Name = "ButAddDay"
        Me.ButAddDay.Size = New System.Drawing.Size(64, 26)
        Me.ButAddDay.TabIndex = 1
        Me.ButAddDay.Text = "Add"
        Me.ButAddDay.UseVisualStyleBackColor = True
        '
        'butRenameDayPattern
        '
        Me.butRenameDayPattern.Location = New System.Drawing.Point(76, 212)
        Me.butRenameDayPattern.Name = "butRenameDayPattern"
        Me.butRenameDayPattern.Size = New System.Drawing.Size(64, 26)
        Me.butRenameDayPattern.TabIndex = 2
        Me.butRenameDayPattern.Text = "Rename"
        Me.butRenameDayPattern.UseVisualStyleBackColor = True
        '
        'butRemovePattern
        '
        Me.butRemovePattern.Location = New System.Drawing.Point(144, 212)
        Me.butRemovePattern.Name = "butRemovePattern"
        Me.butRemovePattern.Size = New System.Drawing.Size(64, 26)
        Me.butRemovePattern.TabIndex = 3
        Me.butRemovePattern.Text = "Remove"
        Me.butRemovePattern.UseVisualStyleBackColor = True
        '
        'butEqual
        '
        Me.butEqual.Location = New System.Drawing.Point(8, 245)
        Me.butEqual.Name = "butEqual"
        Me.butEqual.Size = New System.Drawing.Size(200, 26)
        Me.butEqual.TabIndex = 4
        Me.butEqual.Text = "Equalise Lessons"
        Me.butEqual.UseVisualStyleBackColor = True
        '
        'butSync
        '
        Me.butSync.Location = New System.Drawing.Point(8, 275)
        Me.butSync.Name = "butSync"
        Me.butSync.Size = New System.Drawing.Size(200, 26)
        Me.butSync.TabIndex = 5
        Me.butSync.Text = "Renumber Lesson Names"
        Me.butSync.UseVisualStyleBackColor = True
        '
        'chkContinuous
        '
        Me.chkContinuous.Location = New System.Drawing.Point(8, 307)
        Me.chkContinuous.Name = "chkContinuous"
        Me.chkContinuous.Size = New System.Drawing.Size(200, 20)
        Me.chkContinuous.TabIndex = 6
        Me.chkContinuous.Text = "Continuous Lessons"
        Me.chkContinuous.UseVisualStyleBackColor = True
        '
        'dgvDayPattern
        '
        Me.dgvDayPattern.AllowUserToAddRows = False
        Me.dgvDayPattern.AllowUserToDeleteRows = False
        Me.dgvDayPattern.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dgvDayPattern.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvDayPattern.Location = New System.Drawing.Point(215, 8)
        Me.dgvDayPattern.Name = "dgvDayPattern"
        Me.dgvDayPattern.RowHeadersVisible = False
        Me.dgvDayPattern.Size = New System.Drawing.Size(440, 620)
        Me.dgvDayPattern.TabIndex = 7
        '
        'dgvDays
        '
        Me.dgvDays.AllowUserToAddRows = False
        Me.dgvDays.AllowUserToDeleteRows = False
        Me.dgvDays.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvDays.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvDays.Location = New System.Drawing.Point(665, 8)
        Me.dgvDays.Name = "dgvDays"
        Me.dgvDays.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvDays.Size = New System.Drawing.Size(320, 440)
        Me.dgvDays.TabIndex = 8
        '
        'butDayAdd
        '
        Me.butDayAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.butDayAdd.Location = New System.Drawing.Point(665, 455)
        Me.butDayAdd.Name = "butDayAdd"
        Me.butDayAdd.Size = New System.Drawing.Size(100, 26)
        Me.butDayAdd.TabIndex = 9
        Me.butDayAdd.Text = "Add Day"
        Me.butDayAdd.UseVisualStyleBackColor = True
        '
        'butDayRemove
        '
        Me.butDayRemove.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.butDayRemove.Location = New System.Drawing.Point(770, 455)
        Me.butDayRemove.Name = "butDayRemove"
        Me.butDayRemove.Size = New System.Drawing.Size(110, 26)
        Me.butDayRemove.TabIndex = 10
        Me.butDayRemove.Text = "Remove Day"
        Me.butDayRemove.UseVisualStyleBackColor = True
        '
        'butWeekAdd
        '
        Me.butWeekAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.butWeekAdd.Location = New System.Drawing.Point(885, 455)
        Me.butWeekAdd.Name = "butWeekAdd"
        Me.butWeekAdd.Size = New System.Drawing.Size(100, 26)
        Me.butWeekAdd.TabIndex = 11
        Me.butWeekAdd.Text = "Add Week"
        Me.butWeekAdd.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label13.Location = New System.Drawing.Point(665, 493)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(80, 20)
        Me.Label13.TabIndex = 12
        Me.Label13.Text = "Day ID"
        '
        'txtDayID
        '
        Me.txtDayID.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtDayID.Location = New System.Drawing.Point(750, 490)
        Me.txtDayID.Name = "txtDayID"
        Me.txtDayID.Size = New System.Drawing.Size(235, 20)
        Me.txtDayID.TabIndex = 13
        '
        'Label14
        '
        Me.Label14.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label14.Location = New System.Drawing.Point(665, 519)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(80, 20)
        Me.Label14.TabIndex = 14
        Me.Label14.Text = "Day"
        '
        'txtDay
        '
        Me.txtDay.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtDay.Location = New System.Drawing.Point(750, 516)
        Me.txtDay.Name = "txtDay"
        Me.txtDay.Size = New System.Drawing.Size(235, 20)
        Me.txtDay.TabIndex = 15
        '
        'Label15
        '
        Me.Label15.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label15.Location = New System.Drawing.Point(665, 545)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(80, 20)
        Me.Label15.TabIndex = 16
        Me.Label15.Text = "Week"
        '
        'txtWeek
        '
        Me.txtWeek.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtWeek.Location = New System.Drawing.Point(750, 542)
        Me.txtWeek.Name = "txtWeek"
        Me.txtWeek.Size = New System.Drawing.Size(235, 20)
        Me.txtWeek.TabIndex = 17
        '
        'Label16
        '
        Me.Label16.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label16.Location = New System.Drawing.Point(665, 571)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(80, 20)
        Me.Label16.TabIndex = 18
        Me.Label16.Text = "Day Number"
        '
        'txtDayNumber
        '
        Me.txtDayNumber.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtDayNumber.Location = New System.Drawing.Point(750, 568)
        Me.txtDayNumber.Name = "txtDayNumber"
        Me.txtDayNumber.Size = New System.Drawing.Size(235, 20)
        Me.txtDayNumber.TabIndex = 19
        '
        'gbTerms
        '
        Me.gbTerms.Controls.Add(Me.Label17)
        Me.gbTerms.Controls.Add(Me.dtpFrom)
        Me.gbTerms.Controls.Add(Me.Label18)
        Me.gbTerms.Controls.Add(Me.dtpTo)
        Me.gbTerms.Controls.Add(Me.Label19)
        Me.gbTerms.Controls.Add(Me.cmbStartWeek)
        Me.gbTerms.Controls.Add(Me.Label20)
        Me.gbTerms.Controls.Add(Me.cmbTerm)
        Me.gbTerms.Controls.Add(Me.butAddTermDays)
        Me.gbTerms.Location = New System.Drawing.Point(8, 8)
        Me.gbTerms.Name = "gbTerms"
        Me.gbTerms.Size = New System.Drawing.Size(300, 165)
        Me.gbTerms.TabIndex = 0
        Me.gbTerms.Text = "Add Term Dates"
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(10, 25)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(65, 20)
        Me.Label17.TabIndex = 0
        Me.Label17.Text = "From"
        '
        'dtpFrom
        '
        Me.dtpFrom.Location = New System.Drawing.Point(80, 22)
        Me.dtpFrom.Name = "dtpFrom"
        Me.dtpFrom.Size = New System.Drawing.Size(205, 20)
        Me.dtpFrom.TabIndex = 1
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(10, 51)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(65, 20)
        Me.Label18.TabIndex = 2
        Me.Label18.Text = "To"
        '
        'dtpTo
        '
        Me.dtpTo.Location = New System.Drawing.Point(80, 48)
        Me.dtpTo.Name = "dtpTo"
        Me.dtpTo.Size = New System.Drawing.Size(205, 20)
        Me.dtpTo.TabIndex = 3
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(10, 77)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(65, 20)
        Me.Label19.TabIndex = 4
        Me.Label19.Text = "Start Week"
        '
        'cmbStartWeek
        '
        Me.cmbStartWeek.FormattingEnabled = True
        Me.cmbStartWeek.Location = New System.Drawing.Point(80, 74)
        Me.cmbStartWeek.Name = "cmbStartWeek"
        Me.cmbStartWeek.Size = New System.Drawing.Size(205, 21)
        Me.cmbStartWeek.TabIndex = 5
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(10, 103)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(65, 20)
        Me.Label20.TabIndex = 6
        Me.Label20.Text = "Term"
        '
        'cmbTerm
        '
        Me.cmbTerm.FormattingEnabled = True
        Me.cmbTerm.Items.AddRange(New Object() {"AUTUMN", "SPRING", "SUMMER", "[Extra Date Range]"})
        Me.cmbTerm.Location = New System.Drawing.Point(80, 100)
        Me.cmbTerm.Name = "cmbTerm"
        Me.cmbTerm.Size = New System.Drawing.Size(205, 21)
        Me.cmbTerm.TabIndex = 7
        '
        'butAddTermDays
        '
        Me.butAddTermDays.Location = New System.Drawing.Point(80, 128)
        Me.butAddTermDays.Name = "butAddTermDays"
        Me.butAddTermDays.Size = New System.Drawing.Size(205, 26)
        Me.butAddTermDays.TabIndex = 8
        Me.butAddTermDays.Text = "Add Term Days"
        Me.butAddTermDays.UseVisualStyleBackColor = True
        '
        'dgvTerms
        '
        Me.dgvTerms.AllowUserToAddRows = False
        Me.dgvTerms.AllowUserToDeleteRows = False
        Me.dgvTerms.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dgvTerms.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvTerms.Location = New System.Drawing.Point(8, 180)
        Me.dgvTerms.Name = "dgvTerms"
        Me.dgvTerms.Size = New System.Drawing.Size(300, 260)
        Me.dgvTerms.TabIndex = 1
        '
        'butTermAdd
        '
        Me.butTermAdd.Location = New System.Drawing.Point(8, 445)
        Me.butTermAdd.Name = "butTermAdd"
        Me.butTermAdd.Size = New System.Drawing.Size(145, 26)
        Me.butTermAdd.TabIndex = 2
        Me.butTermAdd.Text = "Add Half Term"
        Me.butTermAdd.UseVisualStyleBackColor = True
        '
        'butTermRemove
        '
        Me.butTermRemove.Location = New System.Drawing.Point(160, 445)
        Me.butTermRemove.Name = "butTermRemove"
        Me.butTermRemove.Size = New System.Drawing.Size(148, 26)
        Me.butTermRemove.TabIndex = 3
        Me.butTermRemove.Text = "Remove Term"
        Me.butTermRemove.UseVisualStyleBackColor = True
        '
        'dgvWeeks
        '
        Me.dgvWeeks.AllowUserToAddRows = False
        Me.dgvWeeks.AllowUserToDeleteRows = False
        Me.dgvWeeks.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dgvWeeks.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvWeeks.Location = New System.Drawing.Point(8, 480)
        Me.dgvWeeks.Name = "dgvWeeks"
        Me.dgvWeeks.Size = New System.Drawing.Size(300, 140)
        Me.dgvWeeks.TabIndex = 4
        '
        'butWeekTypeAdd
        '
        Me.butWeekTypeAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.butWeekTypeAdd.Location = New System.Drawing.Point(8, 626)
        Me.butWeekTypeAdd.Name = "butWeekTypeAdd"
        Me.butWeekTypeAdd.Size = New System.Drawing.Size(145, 26)
        Me.butWeekTypeAdd.TabIndex = 5
        Me.butWeekTypeAdd.Text = "Add Week"
        Me.butWeekTypeAdd.UseVisualStyleBackColor = True
        '
        'butWeekTypeRemove
        '
        Me.butWeekTypeRemove.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.butWeekTypeRemove.Location = New System.Drawing.Point(160, 626)
        Me.butWeekTypeRemove.Name = "butWeekTypeRemove"
        Me.butWeekTypeRemove.Size = New System.Drawing.Size(148, 26)
        Me.butWeekTypeRemove.TabIndex = 6
        Me.butWeekTypeRemove.Text = "Remove Week"
        Me.butWeekTypeRemove.UseVisualStyleBackColor = True
        '
        'gbSchoolDates
        '
        Me.gbSchoolDates.Controls.Add(Me.dgvTimetableDates)
        Me.gbSchoolDates.Controls.Add(Me.butTimetableDatesDelete)
        Me.gbSchoolDates.Controls.Add(Me.butDateRemove)
        Me.gbSchoolDates.Controls.Add(Me.pbTimetableDates)
        Me.gbSchoolDates.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbSchoolDates.Location = New System.Drawing.Point(315, 8)
        Me.gbSchoolDates.Name = "gbSchoolDates"
        Me.gbSchoolDates.Size = New System.Drawing.Size(670, 644)
        Me.gbSchoolDates.TabIndex = 7
        Me.gbSchoolDates.Text = "School Dates"
        '
        'dgvTimetableDates
        '
        Me.dgvTimetableDates.AllowUserToAddRows = False
        Me.dgvTimetableDates.AllowUserToDeleteRows = False
        Me.dgvTimetableDates.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvTimetableDates.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvTimetableDates.Location = New System.Drawing.Point(10, 20)
        Me.dgvTimetableDates.Name = "dgvTimetableDates"
        Me.dgvTimetableDates.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvTimetableDates.Size = New System.Drawing.Size(650, 585)
        Me.dgvTimetableDates.TabIndex = 0
        '
        'butTimetableDatesDelete
        '
        Me.butTimetableDatesDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.butTimetableDatesDelete.Location = New System.Drawing.Point(10, 610)
        Me.butTimetableDatesDelete.Name = "butTimetableDatesDelete"
        Me.butTimetableDatesDelete.Size = New System.Drawing.Size(170, 26)
        Me.butTimetableDatesDelete.TabIndex = 1
        Me.butTimetableDatesDelete.Text = "Delete 0 rows selected"
        Me.butTimetableDatesDelete.UseVisualStyleBackColor = True
        '
        'butDateRemove
        '
        Me.butDateRemove.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.butDateRemove.Location = New System.Drawing.Point(185, 610)
        Me.butDateRemove.Name = "butDateRemove"
        Me.butDateRemove.Size = New System.Drawing.Size(130, 26)
        Me.butDateRemove.TabIndex = 2
        Me.butDateRemove.Text = "Remove Dates"
        Me.butDateRemove.UseVisualStyleBackColor = True
        '
        'pbTimetableDates
        '
        Me.pbTimetableDates.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbTimetableDates.Location = New System.Drawing.Point(325, 615)
        Me.pbTimetableDates.Name = "pbTimetableDates"
        Me.pbTimetableDates.Size = New System.Drawing.Size(335, 16)
        Me.pbTimetableDates.TabIndex = 3
        '
        'tbcLists
        '
        Me.tbcLists.Controls.Add(Me.tbStaff)
        Me.tbcLists.Controls.Add(Me.tbStudents)
        Me.tbcLists.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbcLists.Name = "tbcLists"
        Me.tbcLists.SelectedIndex = 0
        Me.tbcLists.TabIndex = 0
        '
        'tbStaff
        '
        Me.tbStaff.Controls.Add(Me.Label22)
        Me.tbStaff.Controls.Add(Me.txtPrePassword)
        Me.tbStaff.Controls.Add(Me.Label23)
        Me.tbStaff.Controls.Add(Me.txtPrePassword2)
        Me.tbStaff.Controls.Add(Me.chkReveal)
        Me.tbStaff.Controls.Add(Me.butSetPrePassword)
        Me.tbStaff.Location = New System.Drawing.Point(4, 22)
        Me.tbStaff.Name = "tbStaff"
        Me.tbStaff.Padding = New System.Windows.Forms.Padding(3)
        Me.tbStaff.Size = New System.Drawing.Size(978, 632)
        Me.tbStaff.TabIndex = 0
        Me.tbStaff.Text = "Staff"
        Me.tbStaff.UseVisualStyleBackColor = True
        '
        'tbStudents
        '
        Me.tbStudents.Controls.Add(Me.Label21)
        Me.tbStudents.Controls.Add(Me.lstPreTest)
        Me.tbStudents.Controls.Add(Me.butPreTestAdd)
        Me.tbStudents.Controls.Add(Me.butPreTestRemove)
        Me.tbStudents.Location = New System.Drawing.Point(4, 22)
        Me.tbStudents.Name = "tbStudents"
        Me.tbStudents.Padding = New System.Windows.Forms.Padding(3)
        Me.tbStudents.Size = New System.Drawing.Size(978, 632)
        Me.tbStudents.TabIndex = 1
        Me.tbStudents.Text = "Students"
        Me.tbStudents.UseVisualStyleBackColor = True
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(8, 8)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(200, 20)
        Me.Label22.TabIndex = 0
        Me.Label22.Text = "Pre Test Password"
        '
        'txtPrePassword
        '
        Me.txtPrePassword.Location = New System.Drawing.Point(8, 30)
        Me.txtPrePassword.Name = "txtPrePassword"
        Me.txtPrePassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPrePassword.Size = New System.Drawing.Size(200, 20)
        Me.txtPrePassword.TabIndex = 1
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(8, 56)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(200, 20)
        Me.Label23.TabIndex = 2
        Me.Label23.Text = "Confirm Password"
        '
        'txtPrePassword2
        '
        Me.txtPrePassword2.Location = New System.Drawing.Point(8, 78)
        Me.txtPrePassword2.Name = "txtPrePassword2"
        Me.txtPrePassword2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPrePassword2.Size = New System.Drawing.Size(200, 20)
        Me.txtPrePassword2.TabIndex = 3
        '
        'chkReveal
        '
        Me.chkReveal.Location = New System.Drawing.Point(8, 104)
        Me.chkReveal.Name = "chkReveal"
        Me.chkReveal.Size = New System.Drawing.Size(200, 20)
        Me.chkReveal.TabIndex = 4
        Me.chkReveal.Text = "Reveal"
        Me.chkReveal.UseVisualStyleBackColor = True
        '
        'butSetPrePassword
        '
        Me.butSetPrePassword.Location = New System.Drawing.Point(8, 128)
        Me.butSetPrePassword.Name = "butSetPrePassword"
        Me.butSetPrePassword.Size = New System.Drawing.Size(200, 26)
        Me.butSetPrePassword.TabIndex = 5
        Me.butSetPrePassword.Text = "Set Password"
        Me.butSetPrePassword.UseVisualStyleBackColor = True
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(8, 8)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(250, 20)
        Me.Label21.TabIndex = 0
        Me.Label21.Text = "Pre Tests"
        '
        'lstPreTest
        '
        Me.lstPreTest.FormattingEnabled = True
        Me.lstPreTest.Location = New System.Drawing.Point(8, 30)
        Me.lstPreTest.Name = "lstPreTest"
        Me.lstPreTest.Size = New System.Drawing.Size(250, 290)
        Me.lstPreTest.TabIndex = 1
        '
        'butPreTestAdd
        '
        Me.butPreTestAdd.Location = New System.Drawing.Point(8, 325)
        Me.butPreTestAdd.Name = "butPreTestAdd"
        Me.butPreTestAdd.Size = New System.Drawing.Size(120, 26)
        Me.butPreTestAdd.TabIndex = 2
        Me.butPreTestAdd.Text = "Add Pre Test"
        Me.butPreTestAdd.UseVisualStyleBackColor = True
        '
        'butPreTestRemove
        '
        Me.butPreTestRemove.Location = New System.Drawing.Point(133, 325)
        Me.butPreTestRemove.Name = "butPreTestRemove"
        Me.butPreTestRemove.Size = New System.Drawing.Size(125, 26)
        Me.butPreTestRemove.TabIndex = 3
        Me.butPreTestRemove.Text = "Remove Pre Test"
        Me.butPreTestRemove.UseVisualStyleBackColor = True
        Me.butPreTestRemove.Visible = False
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(8, 8)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(300, 20)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "Subjects"
        '
        'dgvSubjectColour
        '
        Me.dgvSubjectColour.AllowUserToAddRows = False
        Me.dgvSubjectColour.AllowUserToDeleteRows = False
        Me.dgvSubjectColour.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dgvSubjectColour.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvSubjectColour.Location = New System.Drawing.Point(8, 30)
        Me.dgvSubjectColour.Name = "dgvSubjectColour"
        Me.dgvSubjectColour.Size = New System.Drawing.Size(300, 470)
        Me.dgvSubjectColour.TabIndex = 1
        '
        'butSubjectsFontColourChange
        '
        Me.butSubjectsFontColourChange.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.butSubjectsFontColourChange.Location = New System.Drawing.Point(8, 505)
        Me.butSubjectsFontColourChange.Name = "butSubjectsFontColourChange"
        Me.butSubjectsFontColourChange.Size = New System.Drawing.Size(147, 26)
        Me.butSubjectsFontColourChange.TabIndex = 2
        Me.butSubjectsFontColourChange.Text = "Change Font Colour"
        Me.butSubjectsFontColourChange.UseVisualStyleBackColor = True
        '
        'butSubjectsBackColourChange
        '
        Me.butSubjectsBackColourChange.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.butSubjectsBackColourChange.Location = New System.Drawing.Point(161, 505)
        Me.butSubjectsBackColourChange.Name = "butSubjectsBackColourChange"
        Me.butSubjectsBackColourChange.Size = New System.Drawing.Size(147, 26)
        Me.butSubjectsBackColourChange.TabIndex = 3
        Me.butSubjectsBackColourChange.Text = "Change Back Colour"
        Me.butSubjectsBackColourChange.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(330, 8)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(300, 20)
        Me.Label10.TabIndex = 4
        Me.Label10.Text = "Weeks"
        '
        'dgvWeeksColour
        '
        Me.dgvWeeksColour.AllowUserToAddRows = False
        Me.dgvWeeksColour.AllowUserToDeleteRows = False
        Me.dgvWeeksColour.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dgvWeeksColour.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvWeeksColour.Location = New System.Drawing.Point(330, 30)
        Me.dgvWeeksColour.Name = "dgvWeeksColour"
        Me.dgvWeeksColour.Size = New System.Drawing.Size(300, 470)
        Me.dgvWeeksColour.TabIndex = 5
        '
        'butWeeksFontColourChange
        '
        Me.butWeeksFontColourChange.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.butWeeksFontColourChange.Location = New System.Drawing.Point(330, 505)
        Me.butWeeksFontColourChange.Name = "butWeeksFontColourChange"
        Me.butWeeksFontColourChange.Size = New System.Drawing.Size(147, 26)
        Me.butWeeksFontColourChange.TabIndex = 6
        Me.butWeeksFontColourChange.Text = "Change Font Colour"
        Me.butWeeksFontColourChange.UseVisualStyleBackColor = True
        '
        'butWeeksBackColourChange
        '
        Me.butWeeksBackColourChange.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.butWeeksBackColourChange.Location = New System.Drawing.Point(483, 505)
        Me.butWeeksBackColourChange.Name = "butWeeksBackColourChange"
        Me.butWeeksBackColourChange.Size = New System.Drawing.Size(147, 26)
        Me.butWeeksBackColourChange.TabIndex = 7
        Me.butWeeksBackColourChange.Text = "Change Back Colour"
        Me.butWeeksBackColourChange.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(652, 8)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(300, 20)
        Me.Label11.TabIndex = 8
        Me.Label11.Text = "Houses"
        '
        'dgvHouseColour
        '
        Me.dgvHouseColour.AllowUserToAddRows = False
        Me.dgvHouseColour.AllowUserToDeleteRows = False
        Me.dgvHouseColour.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dgvHouseColour.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvHouseColour.Location = New System.Drawing.Point(652, 30)
        Me.dgvHouseColour.Name = "dgvHouseColour"
        Me.dgvHouseColour.Size = New System.Drawing.Size(300, 470)
        Me.dgvHouseColour.TabIndex = 9
        '
        'butHousesFontColourChange
        '
        Me.butHousesFontColourChange.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.butHousesFontColourChange.Location = New System.Drawing.Point(652, 505)
        Me.butHousesFontColourChange.Name = "butHousesFontColourChange"
        Me.butHousesFontColourChange.Size = New System.Drawing.Size(147, 26)
        Me.butHousesFontColourChange.TabIndex = 10
        Me.butHousesFontColourChange.Text = "Change Font Colour"
        Me.butHousesFontColourChange.UseVisualStyleBackColor = True
        '
        'butHousesBackColourChange
        '
        Me.butHousesBackColourChange.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.butHousesBackColourChange.Location = New System.Drawing.Point(805, 505)
        Me.butHousesBackColourChange.Name = "butHousesBackColourChange"
        Me.butHousesBackColourChange.Size = New System.Drawing.Size(147, 26)
        Me.butHousesBackColourChange.TabIndex = 11
        Me.butHousesBackColourChange.Text = "Change Back Colour"
        Me.butHousesBackColourChange.UseVisualStyleBackColor = True
        '
        'chkTeachingSubjects
        '
        Me.chkTeachingSubjects.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkTeachingSubjects.Location = New System.Drawing.Point(8, 540)
        Me.chkTeachingSubjects.Name = "chkTeachingSubjects"
        Me.chkTeachingSubjects.Size = New System.Drawing.Size(200, 20)
        Me.chkTeachingSubjects.TabIndex = 12
        Me.chkTeachingSubjects.Text = "Teaching subjects only"
        Me.chkTeachingSubjects.UseVisualStyleBackColor = True
        '
        'gbSort
        '
        Me.gbSort.Controls.Add(Me.rbName)
        Me.gbSort.Controls.Add(Me.rbPriority)
        Me.gbSort.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.gbSort.Location = New System.Drawing.Point(8, 565)
        Me.gbSort.Name = "gbSort"
        Me.gbSort.Size = New System.Drawing.Size(300, 45)
        Me.gbSort.TabIndex = 13
        Me.gbSort.Text = "Sort By"
        '
        'rbName
        '
        Me.rbName.Location = New System.Drawing.Point(10, 18)
        Me.rbName.Name = "rbName"
        Me.rbName.Size = New System.Drawing.Size(80, 20)
        Me.rbName.TabIndex = 0
        Me.rbName.Text = "Name"
        Me.rbName.UseVisualStyleBackColor = True
        '
        'rbPriority
        '
        Me.rbPriority.Location = New System.Drawing.Point(100, 18)
        Me.rbPriority.Name = "rbPriority"
        Me.rbPriority.Size = New System.Drawing.Size(80, 20)
        Me.rbPriority.TabIndex = 1
        Me.rbPriority.Text = "Priority"
        Me.rbPriority.UseVisualStyleBackColor = True
        '
        'mnuLessons
        '
        Me.mnuLessons.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAddLessonAbove, Me.mnuAddLessonBelow, Me.mnuAddBreak, Me.mnuAddLunch, Me.mnuAddBeforeSchool, Me.mnuAddAfterSchool, Me.mnuRemoveLesson})
        Me.mnuLessons.Name = "mnuLessons"
        Me.mnuLessons.Size = New System.Drawing.Size(180, 158)
        '
        'mnuAddLessonAbove
        '
        Me.mnuAddLessonAbove.Name = "mnuAddLessonAbove"
        Me.mnuAddLessonAbove.Size = New System.Drawing.Size(179, 22)
        Me.mnuAddLessonAbove.Text = "Add Lesson Above"
        '
        'mnuAddLessonBelow
        '
        Me.mnuAddLessonBelow.Name = "mnuAddLessonBelow"
        Me.mnuAddLessonBelow.Size = New System.Drawing.Size(179, 22)
        Me.mnuAddLessonBelow.Text = "Add Lesson Below"
        '
        'mnuAddBreak
        '
        Me.mnuAddBreak.Name = "mnuAddBreak"
        Me.mnuAddBreak.Size = New System.Drawing.Size(179, 22)
        Me.mnuAddBreak.Text = "Add Break"
        '
        'mnuAddLunch
        '
        Me.mnuAddLunch.Name = "mnuAddLunch"
        Me.mnuAddLunch.Size = New System.Drawing.Size(179, 22)
        Me.mnuAddLunch.Text = "Add Lunch"
        '
        'mnuAddBeforeSchool
        '
        Me.mnuAddBeforeSchool.Name = "mnuAddBeforeSchool"
        Me.mnuAddBeforeSchool.Size = New System.Drawing.Size(179, 22)
        Me.mnuAddBeforeSchool.Text = "Add Before School"
        '
        'mnuAddAfterSchool
        '
        Me.mnuAddAfterSchool.Name = "mnuAddAfterSchool"
        Me.mnuAddAfterSchool.Size = New System.Drawing.Size(179, 22)
        Me.mnuAddAfterSchool.Text = "Add After School"
        '
        'mnuRemoveLesson
        '
        Me.mnuRemoveLesson.Name = "mnuRemoveLesson"
        Me.mnuRemoveLesson.Size = New System.Drawing.Size(179, 22)
        Me.mnuRemoveLesson.Text = "Remove Lesson"
        '
        'mnuDays
        '
        Me.mnuDays.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.ToolStripMenuItem2, Me.ToolStripMenuItem3})
        Me.mnuDays.Name = "mnuDays"
        Me.mnuDays.Size = New System.Drawing.Size(140, 70)
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(139, 22)
        Me.ToolStripMenuItem1.Text = "Add Day"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(139, 22)
        Me.ToolStripMenuItem2.Text = "Remove Day"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(139, 22)
        Me.ToolStripMenuItem3.Text = "Add Week"
        '
        'ofdExams
        '
        Me.ofdExams.Title = "Exam Season File"
        '
        'ofdAdmin
        '
        Me.ofdAdmin.Title = "Admin Database"
        '
        'ofdDetentions
        '
        Me.ofdDetentions.Title = "Lunch Detentions Location"
        '
        'frmSetupBasics
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1000, 720)
        Me.Controls.Add(Me.chkLocked)
        Me.Controls.Add(Me.tbSetup)
        Me.Name = "frmSetupBasics"
        Me.Text = "School Basics"
        Me.mnuDays.ResumeLayout(False)
        Me.mnuLessons.ResumeLayout(False)
        Me.gbSort.ResumeLayout(False)
        Me.gbSort.PerformLayout()
        CType(Me.dgvHouseColour, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvWeeksColour, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvSubjectColour, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbStudents.ResumeLayout(False)
        Me.tbStudents.PerformLayout()
        Me.tbStaff.ResumeLayout(False)
        Me.tbStaff.PerformLayout()
        Me.tbcLists.ResumeLayout(False)
        CType(Me.dgvTimetableDates, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbSchoolDates.ResumeLayout(False)
        Me.gbSchoolDates.PerformLayout()
        CType(Me.dgvWeeks, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvTerms, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbTerms.ResumeLayout(False)
        Me.gbTerms.PerformLayout()
        CType(Me.dgvDays, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvDayPattern, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.gbSchool.ResumeLayout(False)
        Me.gbSchool.PerformLayout()
        Me.gpSector.ResumeLayout(False)
        Me.gpSector.PerformLayout()
        Me.tbColours.ResumeLayout(False)
        Me.tbColours.PerformLayout()
        Me.tbLists.ResumeLayout(False)
        Me.tbLists.PerformLayout()
        Me.tbTerms.ResumeLayout(False)
        Me.tbTerms.PerformLayout()
        Me.tbLessons.ResumeLayout(False)
        Me.tbLessons.PerformLayout()
        Me.tbBasics.ResumeLayout(False)
        Me.tbBasics.PerformLayout()
        Me.tbSetup.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
