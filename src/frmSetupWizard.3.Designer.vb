Partial Class frmSetupWizard
    Inherits SAForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.tabWizard = New System.Windows.Forms.TabControl()
        Me.tbSchool = New System.Windows.Forms.TabPage()
        Me.tbStaff = New System.Windows.Forms.TabPage()
        Me.tbStudents = New System.Windows.Forms.TabPage()
        Me.tbSchoolDay = New System.Windows.Forms.TabPage()
        Me.tbTerms = New System.Windows.Forms.TabPage()
        Me.tbHouses = New System.Windows.Forms.TabPage()
        Me.tbSubjects = New System.Windows.Forms.TabPage()
        Me.tbReviews = New System.Windows.Forms.TabPage()
        Me.tbTimetables = New System.Windows.Forms.TabPage()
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
        Me.Label6 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.clbGenders = New System.Windows.Forms.CheckedListBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.gbImages = New System.Windows.Forms.GroupBox()
        Me.rbLogo = New System.Windows.Forms.RadioButton()
        Me.rbHeader = New System.Windows.Forms.RadioButton()
        Me.rbFooter = New System.Windows.Forms.RadioButton()
        Me.pbLogos = New System.Windows.Forms.PictureBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.clbMaps = New System.Windows.Forms.CheckedListBox()
        Me.butMapAdd = New System.Windows.Forms.Button()
        Me.butMapRemove = New System.Windows.Forms.Button()
        Me.pbMaps = New System.Windows.Forms.PictureBox()
        Me.scStaffTables = New System.Windows.Forms.SplitContainer()
        Me.butStaffCreate = New System.Windows.Forms.Button()
        Me.butStaffDelete = New System.Windows.Forms.Button()
        Me.butStaffImport = New System.Windows.Forms.Button()
        Me.clbStaffRecords = New System.Windows.Forms.CheckedListBox()
        Me.gbStaffImport = New System.Windows.Forms.GroupBox()
        Me.butStaffLoad = New System.Windows.Forms.Button()
        Me.lblStaffLoadRecords = New System.Windows.Forms.Label()
        Me.pbrStaffLoad = New System.Windows.Forms.ProgressBar()
        Me.gbFields = New System.Windows.Forms.GroupBox()
        Me.clbStaffImport = New System.Windows.Forms.CheckedListBox()
        Me.butStaffFieldsSelectAll = New System.Windows.Forms.Button()
        Me.butStaffFieldsSelectNone = New System.Windows.Forms.Button()
        Me.chkStaffOverwrite = New System.Windows.Forms.CheckBox()
        Me.butStaffBulkImport = New System.Windows.Forms.Button()
        Me.butStaffCancel = New System.Windows.Forms.Button()
        Me.dgvStaffImportSample = New System.Windows.Forms.DataGridView()
        Me.butStaffRecordsSelectAll = New System.Windows.Forms.Button()
        Me.butStaffRecordsSelectNone = New System.Windows.Forms.Button()
        Me.pnlStaffFields = New System.Windows.Forms.Panel()
        Me.scStudentTable = New System.Windows.Forms.SplitContainer()
        Me.butStudentCreate = New System.Windows.Forms.Button()
        Me.butStudentDelete = New System.Windows.Forms.Button()
        Me.butStudentImport = New System.Windows.Forms.Button()
        Me.clbStudentRecords = New System.Windows.Forms.CheckedListBox()
        Me.gbStudentImport = New System.Windows.Forms.GroupBox()
        Me.butStudentLoad = New System.Windows.Forms.Button()
        Me.lblStudentsLoadRecords = New System.Windows.Forms.Label()
        Me.pbrStudentsLoad = New System.Windows.Forms.ProgressBar()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.clbStudentImport = New System.Windows.Forms.CheckedListBox()
        Me.butStudentsFieldsSelectAll = New System.Windows.Forms.Button()
        Me.butStudentsFieldsSelectNone = New System.Windows.Forms.Button()
        Me.chkStudentOverwrite = New System.Windows.Forms.CheckBox()
        Me.butStudentBulkImport = New System.Windows.Forms.Button()
        Me.butStudentsCancel = New System.Windows.Forms.Button()
        Me.dgvStudentImportSample = New System.Windows.Forms.DataGridView()
        Me.butStudentsRecordsSelectAll = New System.Windows.Forms.Button()
        Me.butStudentsRecordsSelectNone = New System.Windows.Forms.Button()
        Me.pnlStudentFields = New System.Windows.Forms.Panel()
        Me.lstDays = New System.Windows.Forms.ListBox()
        Me.ButAddPatternDay = New System.Windows.Forms.Button()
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
        Me.gbSchoolDates = New System.Windows.Forms.GroupBox()
        Me.dgvTimetableDates = New System.Windows.Forms.DataGridView()
        Me.butTimetableDatesDelete = New System.Windows.Forms.Button()
        Me.butDateRemove = New System.Windows.Forms.Button()
        Me.pbTimetableDates = New System.Windows.Forms.ProgressBar()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.dgvHouseColour = New System.Windows.Forms.DataGridView()
        Me.butHouseAdd = New System.Windows.Forms.Button()
        Me.butHouseRemove = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.dgvWeeksColours = New System.Windows.Forms.DataGridView()
        Me.butWeekTypeAdd = New System.Windows.Forms.Button()
        Me.butWeekTypeRemove = New System.Windows.Forms.Button()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.tvFaculties = New System.Windows.Forms.TreeView()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.dgvSubjects = New System.Windows.Forms.DataGridView()
        Me.gbSort = New System.Windows.Forms.GroupBox()
        Me.rbName = New System.Windows.Forms.RadioButton()
        Me.rbPriority = New System.Windows.Forms.RadioButton()
        Me.chkTeachingSubjects = New System.Windows.Forms.CheckBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.lblReviews = New System.Windows.Forms.Label()
        Me.dgvReviews = New System.Windows.Forms.DataGridView()
        Me.butReviewAdd = New System.Windows.Forms.Button()
        Me.butReviewRemove = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.gbStaffSubjects = New System.Windows.Forms.GroupBox()
        Me.lblStaffSubjects = New System.Windows.Forms.Label()
        Me.butStaffSubjectChange = New System.Windows.Forms.Button()
        Me.gbBlocks = New System.Windows.Forms.GroupBox()
        Me.lblBlocks = New System.Windows.Forms.Label()
        Me.butBlocksChange = New System.Windows.Forms.Button()
        Me.gbSixthFormMatrix = New System.Windows.Forms.GroupBox()
        Me.lblVIMatrix = New System.Windows.Forms.Label()
        Me.butVIMatrix = New System.Windows.Forms.Button()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.lblOverview = New System.Windows.Forms.Label()
        Me.butOverview = New System.Windows.Forms.Button()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.lblAssign = New System.Windows.Forms.Label()
        Me.butAssign = New System.Windows.Forms.Button()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.lblFitBlocks = New System.Windows.Forms.Label()
        Me.butFitBlocks = New System.Windows.Forms.Button()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.lblPopulate = New System.Windows.Forms.Label()
        Me.butPopulate = New System.Windows.Forms.Button()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.lblSummary = New System.Windows.Forms.Label()
        Me.butSummary = New System.Windows.Forms.Button()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.lblAdmin = New System.Windows.Forms.Label()
        Me.butAdmin = New System.Windows.Forms.Button()
        Me.mnuLessons = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuAddLessonAbove = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAddLessonBelow = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAddBreak = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAddLunch = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAddBeforeSchool = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAddAfterSchool = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRemoveLesson = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSubjects = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuSubjects2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuSubjectAdd = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSubjectRemove = New System.Windows.Forms.ToolStripMenuItem()
        Me.ofdPictures = New System.Windows.Forms.OpenFileDialog()
        Me.tabWizard.SuspendLayout()
        Me.tbSchool.SuspendLayout()
        Me.tbStaff.SuspendLayout()
        Me.tbStudents.SuspendLayout()
        Me.tbSchoolDay.SuspendLayout()
        Me.tbTerms.SuspendLayout()
        Me.tbHouses.SuspendLayout()
        Me.tbSubjects.SuspendLayout()
        Me.tbReviews.SuspendLayout()
        Me.tbTimetables.SuspendLayout()
        Me.gpSector.SuspendLayout()
        Me.gbSchool.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.gbImages.SuspendLayout()
        CType(Me.pbLogos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.pbMaps, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.scStaffTables, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.scStaffTables.Panel1.SuspendLayout()
        Me.scStaffTables.Panel2.SuspendLayout()
        Me.scStaffTables.SuspendLayout()
        Me.gbStaffImport.SuspendLayout()
        Me.gbFields.SuspendLayout()
        CType(Me.dgvStaffImportSample, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlStaffFields.SuspendLayout()
        CType(Me.scStudentTable, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.scStudentTable.Panel1.SuspendLayout()
        Me.scStudentTable.Panel2.SuspendLayout()
        Me.scStudentTable.SuspendLayout()
        Me.gbStudentImport.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        CType(Me.dgvStudentImportSample, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlStudentFields.SuspendLayout()
        CType(Me.dgvDayPattern, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvDays, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbTerms.SuspendLayout()
        CType(Me.dgvTerms, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbSchoolDates.SuspendLayout()
        CType(Me.dgvTimetableDates, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvHouseColour, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvWeeksColours, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvSubjects, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbSort.SuspendLayout()
        CType(Me.dgvReviews, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.gbStaffSubjects.SuspendLayout()
        Me.gbBlocks.SuspendLayout()
        Me.gbSixthFormMatrix.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.mnuLessons.SuspendLayout()
        Me.mnuSubjects.SuspendLayout()
        Me.mnuSubjects2.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabWizard
        '
        Me.tabWizard.Controls.Add(Me.tbSchool)
        Me.tabWizard.Controls.Add(Me.tbStaff)
        Me.tabWizard.Controls.Add(Me.tbStudents)
        Me.tabWizard.Controls.Add(Me.tbSchoolDay)
        Me.tabWizard.Controls.Add(Me.tbTerms)
        Me.tabWizard.Controls.Add(Me.tbHouses)
        Me.tabWizard.Controls.Add(Me.tbSubjects)
        Me.tabWizard.Controls.Add(Me.tbReviews)
        Me.tabWizard.Controls.Add(Me.tbTimetables)
        Me.tabWizard.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabWizard.Location = New System.Drawing.Point(0, 0)
        Me.tabWizard.Name = "tabWizard"
        Me.tabWizard.SelectedIndex = 0
        Me.tabWizard.Size = New System.Drawing.Size(1000, 680)
        Me.tabWizard.TabIndex = 0
        '
        'tbSchool
        '
        Me.tbSchool.Controls.Add(Me.gpSector)
        Me.tbSchool.Controls.Add(Me.gbSchool)
        Me.tbSchool.Controls.Add(Me.GroupBox1)
        Me.tbSchool.Controls.Add(Me.GroupBox2)
        Me.tbSchool.Controls.Add(Me.Label8)
        Me.tbSchool.Controls.Add(Me.gbImages)
        Me.tbSchool.Controls.Add(Me.GroupBox3)
        Me.tbSchool.Location = New System.Drawing.Point(4, 22)
        Me.tbSchool.Name = "tbSchool"
        Me.tbSchool.Padding = New System.Windows.Forms.Padding(3)
        Me.tbSchool.Size = New System.Drawing.Size(992, 654)
        Me.tbSchool.TabIndex = 0
        Me.tbSchool.Text = "School"
        Me.tbSchool.UseVisualStyleBackColor = True
        '
        'tbStaff
        '
        Me.tbStaff.Controls.Add(Me.scStaffTables)
        Me.tbStaff.Location = New System.Drawing.Point(4, 22)
        Me.tbStaff.Name = "tbStaff"
        Me.tbStaff.Padding = New System.Windows.Forms.Padding(3)
        Me.tbStaff.Size = New System.Drawing.Size(992, 654)
        Me.tbStaff.TabIndex = 1
        Me.tbStaff.Text = "Staff"
        Me.tbStaff.UseVisualStyleBackColor = True
        '
        'tbStudents
        '
        Me.tbStudents.Controls.Add(Me.scStudentTable)
        Me.tbStudents.Location = New System.Drawing.Point(4, 22)
        Me.tbStudents.Name = "tbStudents"
        Me.tbStudents.Padding = New System.Windows.Forms.Padding(3)
        Me.tbStudents.Size = New System.Drawing.Size(992, 654)
        Me.tbStudents.TabIndex = 2
        Me.tbStudents.Text = "Students"
        Me.tbStudents.UseVisualStyleBackColor = True
        '
        'tbSchoolDay
        '
        Me.tbSchoolDay.Controls.Add(Me.lstDays)
        Me.tbSchoolDay.Controls.Add(Me.ButAddPatternDay)
        Me.tbSchoolDay.Controls.Add(Me.butRenameDayPattern)
        Me.tbSchoolDay.Controls.Add(Me.butRemovePattern)
        Me.tbSchoolDay.Controls.Add(Me.butEqual)
        Me.tbSchoolDay.Controls.Add(Me.butSync)
        Me.tbSchoolDay.Controls.Add(Me.chkContinuous)
        Me.tbSchoolDay.Controls.Add(Me.dgvDayPattern)
        Me.tbSchoolDay.Controls.Add(Me.dgvDays)
        Me.tbSchoolDay.Controls.Add(Me.butDayAdd)
        Me.tbSchoolDay.Controls.Add(Me.butDayRemove)
        Me.tbSchoolDay.Controls.Add(Me.butWeekAdd)
        Me.tbSchoolDay.Controls.Add(Me.Label13)
        Me.tbSchoolDay.Controls.Add(Me.txtDayID)
        Me.tbSchoolDay.Controls.Add(Me.Label14)
        Me.tbSchoolDay.Controls.Add(Me.txtDay)
        Me.tbSchoolDay.Controls.Add(Me.Label15)
        Me.tbSchoolDay.Controls.Add(Me.txtWeek)
        Me.tbSchoolDay.Controls.Add(Me.Label16)
        Me.tbSchoolDay.Controls.Add(Me.txtDayNumber)
        Me.tbSchoolDay.Location = New System.Drawing.Point(4, 22)
        Me.tbSchoolDay.Name = "tbSchoolDay"
        Me.tbSchoolDay.Padding = New System.Windows.Forms.Padding(3)
        Me.tbSchoolDay.Size = New System.Drawing.Size(992, 654)
        Me.tbSchoolDay.TabIndex = 3
        Me.tbSchoolDay.Text = "School Day"
        Me.tbSchoolDay.UseVisualStyleBackColor = True
        '
        'tbTerms
        '
        Me.tbTerms.Controls.Add(Me.gbTerms)
        Me.tbTerms.Controls.Add(Me.dgvTerms)
        Me.tbTerms.Controls.Add(Me.butTermAdd)
        Me.tbTerms.Controls.Add(Me.butTermRemove)
        Me.tbTerms.Controls.Add(Me.gbSchoolDates)
        Me.tbTerms.Location = New System.Drawing.Point(4, 22)
        Me.tbTerms.Name = "tbTerms"
        Me.tbTerms.Padding = New System.Windows.Forms.Padding(3)
        Me.tbTerms.Size = New System.Drawing.Size(992, 654)
        Me.tbTerms.TabIndex = 4
        Me.tbTerms.Text = "Terms"
        Me.tbTerms.UseVisualStyleBackColor = True
        '
        'tbHouses
        '
        Me.tbHouses.Controls.Add(Me.Label10)
        Me.tbHouses.Controls.Add(Me.dgvHouseColour)
        Me.tbHouses.Controls.Add(Me.butHouseAdd)
        Me.tbHouses.Controls.Add(Me.butHouseRemove)
        Me.tbHouses.Controls.Add(Me.Label11)
        Me.tbHouses.Controls.Add(Me.dgvWeeksColours)
        Me.tbHouses.Controls.Add(Me.butWeekTypeAdd)
        Me.tbHouses.Controls.Add(Me.butWeekTypeRemove)
        Me.tbHouses.Location = New System.Drawing.Point(4, 22)
        Me.tbHouses.Name = "tbHouses"
        Me.tbHouses.Padding = New System.Windows.Forms.Padding(3)
        Me.tbHouses.Size = New System.Drawing.Size(992, 654)
        Me.tbHouses.TabIndex = 5
        Me.tbHouses.Text = "Houses"
        Me.tbHouses.UseVisualStyleBackColor = True
        '
        'tbSubjects
        '
        Me.tbSubjects.Controls.Add(Me.Label22)
        Me.tbSubjects.Controls.Add(Me.tvFaculties)
        Me.tbSubjects.Controls.Add(Me.Label23)
        Me.tbSubjects.Controls.Add(Me.dgvSubjects)
        Me.tbSubjects.Controls.Add(Me.gbSort)
        Me.tbSubjects.Controls.Add(Me.chkTeachingSubjects)
        Me.tbSubjects.Controls.Add(Me.Label24)
        Me.tbSubjects.Location = New System.Drawing.Point(4, 22)
        Me.tbSubjects.Name = "tbSubjects"
        Me.tbSubjects.Padding = New System.Windows.Forms.Padding(3)
        Me.tbSubjects.Size = New System.Drawing.Size(992, 654)
        Me.tbSubjects.TabIndex = 6
        Me.tbSubjects.Text = "Subjects"
        Me.tbSubjects.UseVisualStyleBackColor = True
        '
        'tbReviews
        '
        Me.tbReviews.Controls.Add(Me.lblReviews)
        Me.tbReviews.Controls.Add(Me.dgvReviews)
        Me.tbReviews.Controls.Add(Me.butReviewAdd)
        Me.tbReviews.Controls.Add(Me.butReviewRemove)
        Me.tbReviews.Location = New System.Drawing.Point(4, 22)
        Me.tbReviews.Name = "tbReviews"
        Me.tbReviews.Padding = New System.Windows.Forms.Padding(3)
        Me.tbReviews.Size = New System.Drawing.Size(992, 654)
        Me.tbReviews.TabIndex = 7
        Me.tbReviews.Text = "Reviews"
        Me.tbReviews.UseVisualStyleBackColor = True
        '
        'tbTimetables
        '
        Me.tbTimetables.Controls.Add(Me.TableLayoutPanel1)
        Me.tbTimetables.Controls.Add(Me.Label21)
        Me.tbTimetables.Location = New System.Drawing.Point(4, 22)
        Me.tbTimetables.Name = "tbTimetables"
        Me.tbTimetables.Padding = New System.Windows.Forms.Padding(3)
        Me.tbTimetables.Size = New System.Drawing.Size(992, 654)
        Me.tbTimetables.TabIndex = 8
        Me.tbTimetables.Text = "Timetables"
        Me.tbTimetables.UseVisualStyleBackColor = True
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
        Me.GroupBox1.Controls.Add(Me.Label6)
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
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(10, 266)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(110, 28)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "Tick the years taught"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.clbGenders)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Location = New System.Drawing.Point(485, 8)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(150, 120)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.Text = "Genders"
        '
        'clbGenders
        '
        Me.clbGenders.CheckOnClick = True
        Me.clbGenders.FormattingEnabled = True
        Me.clbGenders.Items.AddRange(New Object() {"Male", "Female"})
        Me.clbGenders.Location = New System.Drawing.Point(10, 20)
        Me.clbGenders.Name = "clbGenders"
        Me.clbGenders.Size = New System.Drawing.Size(130, 49)
        Me.clbGenders.TabIndex = 0
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(10, 75)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(130, 36)
        Me.Label7.TabIndex = 1
        Me.Label7.Text = "Tick the genders taught"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(8, 400)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(330, 36)
        Me.Label8.TabIndex = 4
        Me.Label8.Text = "Each change is saved when you leave its box."
        '
        'gbImages
        '
        Me.gbImages.Controls.Add(Me.rbLogo)
        Me.gbImages.Controls.Add(Me.rbHeader)
        Me.gbImages.Controls.Add(Me.rbFooter)
        Me.gbImages.Controls.Add(Me.pbLogos)
        Me.gbImages.Controls.Add(Me.Label9)
        Me.gbImages.Location = New System.Drawing.Point(645, 8)
        Me.gbImages.Name = "gbImages"
        Me.gbImages.Size = New System.Drawing.Size(340, 300)
        Me.gbImages.TabIndex = 5
        Me.gbImages.Text = "Letterheads"
        '
        'rbLogo
        '
        Me.rbLogo.Checked = True
        Me.rbLogo.Location = New System.Drawing.Point(10, 20)
        Me.rbLogo.Name = "rbLogo"
        Me.rbLogo.Size = New System.Drawing.Size(70, 20)
        Me.rbLogo.TabIndex = 0
        Me.rbLogo.TabStop = True
        Me.rbLogo.Text = "Logo"
        Me.rbLogo.UseVisualStyleBackColor = True
        '
        'rbHeader
        '
        Me.rbHeader.Location = New System.Drawing.Point(90, 20)
        Me.rbHeader.Name = "rbHeader"
        Me.rbHeader.Size = New System.Drawing.Size(70, 20)
        Me.rbHeader.TabIndex = 1
        Me.rbHeader.Text = "Header"
        Me.rbHeader.UseVisualStyleBackColor = True
        '
        'rbFooter
        '
        Me.rbFooter.Location = New System.Drawing.Point(170, 20)
        Me.rbFooter.Name = "rbFooter"
        Me.rbFooter.Size = New System.Drawing.Size(70, 20)
        Me.rbFooter.TabIndex = 2
        Me.rbFooter.Text = "Footer"
        Me.rbFooter.UseVisualStyleBackColor = True
        '
        'pbLogos
        '
        Me.pbLogos.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbLogos.Location = New System.Drawing.Point(10, 45)
        Me.pbLogos.Name = "pbLogos"
        Me.pbLogos.Size = New System.Drawing.Size(320, 220)
        Me.pbLogos.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pbLogos.TabIndex = 3
        Me.pbLogos.TabStop = False
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(10, 272)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(320, 20)
        Me.Label9.TabIndex = 4
        Me.Label9.Text = "Click the picture to choose a new one"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.clbMaps)
        Me.GroupBox3.Controls.Add(Me.butMapAdd)
        Me.GroupBox3.Controls.Add(Me.butMapRemove)
        Me.GroupBox3.Controls.Add(Me.pbMaps)
        Me.GroupBox3.Location = New System.Drawing.Point(345, 315)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(640, 310)
        Me.GroupBox3.TabIndex = 6
        Me.GroupBox3.Text = "Maps"
        '
        'clbMaps
        '
        Me.clbMaps.FormattingEnabled = True
        Me.clbMaps.Location = New System.Drawing.Point(10, 20)
        Me.clbMaps.Name = "clbMaps"
        Me.clbMaps.Size = New System.Drawing.Size(200, 244)
        Me.clbMaps.TabIndex = 0
        '
        'butMapAdd
        '
        Me.butMapAdd.Location = New System.Drawing.Point(10, 272)
        Me.butMapAdd.Name = "butMapAdd"
        Me.butMapAdd.Size = New System.Drawing.Size(97, 26)
        Me.butMapAdd.TabIndex = 1
        Me.butMapAdd.Text = "Add Map"
        Me.butMapAdd.UseVisualStyleBackColor = True
        '
        'butMapRemove
        '
        Me.butMapRemove.Location = New System.Drawing.Point(112, 272)
        Me.butMapRemove.Name = "butMapRemove"
        Me.butMapRemove.Size = New System.Drawing.Size(98, 26)
        Me.butMapRemove.TabIndex = 2
        Me.butMapRemove.Text = "Remove Map"
        Me.butMapRemove.UseVisualStyleBackColor = True
        '
        'pbMaps
        '
        Me.pbMaps.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbMaps.Location = New System.Drawing.Point(220, 20)
        Me.pbMaps.Name = "pbMaps"
        Me.pbMaps.Size = New System.Drawing.Size(410, 280)
        Me.pbMaps.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pbMaps.TabIndex = 3
        Me.pbMaps.TabStop = False
        '
        'scStaffTables
        '
        Me.scStaffTables.Panel1.Controls.Add(Me.butStaffCreate)
        Me.scStaffTables.Panel1.Controls.Add(Me.butStaffDelete)
        Me.scStaffTables.Panel1.Controls.Add(Me.butStaffImport)
        Me.scStaffTables.Panel1.Controls.Add(Me.clbStaffRecords)
        Me.scStaffTables.Panel2.Controls.Add(Me.gbStaffImport)
        Me.scStaffTables.Panel2.Controls.Add(Me.pnlStaffFields)
        Me.scStaffTables.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scStaffTables.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.scStaffTables.Location = New System.Drawing.Point(3, 3)
        Me.scStaffTables.Name = "scStaffTables"
        Me.scStaffTables.Size = New System.Drawing.Size(986, 648)
        Me.scStaffTables.SplitterDistance = 300
        Me.scStaffTables.TabIndex = 0
        '
        'butStaffCreate
        '
        Me.butStaffCreate.Location = New System.Drawing.Point(3, 3)
        Me.butStaffCreate.Name = "butStaffCreate"
        Me.butStaffCreate.Size = New System.Drawing.Size(80, 26)
        Me.butStaffCreate.TabIndex = 0
        Me.butStaffCreate.Text = "Create"
        Me.butStaffCreate.UseVisualStyleBackColor = True
        '
        'butStaffDelete
        '
        Me.butStaffDelete.Location = New System.Drawing.Point(86, 3)
        Me.butStaffDelete.Name = "butStaffDelete"
        Me.butStaffDelete.Size = New System.Drawing.Size(80, 26)
        Me.butStaffDelete.TabIndex = 1
        Me.butStaffDelete.Text = "Delete"
        Me.butStaffDelete.UseVisualStyleBackColor = True
        '
        'butStaffImport
        '
        Me.butStaffImport.Location = New System.Drawing.Point(169, 3)
        Me.butStaffImport.Name = "butStaffImport"
        Me.butStaffImport.Size = New System.Drawing.Size(80, 26)
        Me.butStaffImport.TabIndex = 2
        Me.butStaffImport.Text = "Import"
        Me.butStaffImport.UseVisualStyleBackColor = True
        '
        'clbStaffRecords
        '
        Me.clbStaffRecords.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.clbStaffRecords.FormattingEnabled = True
        Me.clbStaffRecords.Location = New System.Drawing.Point(3, 33)
        Me.clbStaffRecords.Name = "clbStaffRecords"
        Me.clbStaffRecords.Size = New System.Drawing.Size(250, 604)
        Me.clbStaffRecords.TabIndex = 3
        '
        'gbStaffImport
        '
        Me.gbStaffImport.Controls.Add(Me.butStaffLoad)
        Me.gbStaffImport.Controls.Add(Me.lblStaffLoadRecords)
        Me.gbStaffImport.Controls.Add(Me.pbrStaffLoad)
        Me.gbStaffImport.Controls.Add(Me.gbFields)
        Me.gbStaffImport.Controls.Add(Me.chkStaffOverwrite)
        Me.gbStaffImport.Controls.Add(Me.butStaffBulkImport)
        Me.gbStaffImport.Controls.Add(Me.butStaffCancel)
        Me.gbStaffImport.Controls.Add(Me.dgvStaffImportSample)
        Me.gbStaffImport.Controls.Add(Me.butStaffRecordsSelectAll)
        Me.gbStaffImport.Controls.Add(Me.butStaffRecordsSelectNone)
        Me.gbStaffImport.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbStaffImport.Name = "gbStaffImport"
        Me.gbStaffImport.TabIndex = 0
        Me.gbStaffImport.Text = "Import Staff from Excel"
        Me.gbStaffImport.Visible = False
        '
        'butStaffLoad
        '
        Me.butStaffLoad.Location = New System.Drawing.Point(10, 20)
        Me.butStaffLoad.Name = "butStaffLoad"
        Me.butStaffLoad.Size = New System.Drawing.Size(120, 26)
        Me.butStaffLoad.TabIndex = 0
        Me.butStaffLoad.Text = "Load File..."
        Me.butStaffLoad.UseVisualStyleBackColor = True
        '
        'lblStaffLoadRecords
        '
        Me.lblStaffLoadRecords.Location = New System.Drawing.Point(140, 25)
        Me.lblStaffLoadRecords.Name = "lblStaffLoadRecords"
        Me.lblStaffLoadRecords.Size = New System.Drawing.Size(300, 20)
        Me.lblStaffLoadRecords.TabIndex = 1
        Me.lblStaffLoadRecords.Text = ""
        '
        'pbrStaffLoad
        '
        Me.pbrStaffLoad.Location = New System.Drawing.Point(10, 52)
        Me.pbrStaffLoad.Name = "pbrStaffLoad"
        Me.pbrStaffLoad.Size = New System.Drawing.Size(440, 16)
        Me.pbrStaffLoad.TabIndex = 2
        '
        'gbFields
        '
        Me.gbFields.Controls.Add(Me.clbStaffImport)
        Me.gbFields.Controls.Add(Me.butStaffFieldsSelectAll)
        Me.gbFields.Controls.Add(Me.butStaffFieldsSelectNone)
        Me.gbFields.Location = New System.Drawing.Point(10, 75)
        Me.gbFields.Name = "gbFields"
        Me.gbFields.Size = New System.Drawing.Size(230, 300)
        Me.gbFields.TabIndex = 3
        Me.gbFields.Text = "Fields"
        '
        'clbStaffImport
        '
        Me.clbStaffImport.CheckOnClick = True
        Me.clbStaffImport.FormattingEnabled = True
        Me.clbStaffImport.Location = New System.Drawing.Point(10, 20)
        Me.clbStaffImport.Name = "clbStaffImport"
        Me.clbStaffImport.Size = New System.Drawing.Size(210, 229)
        Me.clbStaffImport.TabIndex = 0
        '
        'butStaffFieldsSelectAll
        '
        Me.butStaffFieldsSelectAll.Location = New System.Drawing.Point(10, 262)
        Me.butStaffFieldsSelectAll.Name = "butStaffFieldsSelectAll"
        Me.butStaffFieldsSelectAll.Size = New System.Drawing.Size(100, 26)
        Me.butStaffFieldsSelectAll.TabIndex = 1
        Me.butStaffFieldsSelectAll.Text = "Select All"
        Me.butStaffFieldsSelectAll.UseVisualStyleBackColor = True
        '
        'butStaffFieldsSelectNone
        '
        Me.butStaffFieldsSelectNone.Location = New System.Drawing.Point(115, 262)
        Me.butStaffFieldsSelectNone.Name = "butStaffFieldsSelectNone"
        Me.butStaffFieldsSelectNone.Size = New System.Drawing.Size(105, 26)
        Me.butStaffFieldsSelectNone.TabIndex = 2
        Me.butStaffFieldsSelectNone.Text = "Select None"
        Me.butStaffFieldsSelectNone.UseVisualStyleBackColor = True
        '
        'chkStaffOverwrite
        '
        Me.chkStaffOverwrite.Location = New System.Drawing.Point(10, 385)
        Me.chkStaffOverwrite.Name = "chkStaffOverwrite"
        Me.chkStaffOverwrite.Size = New System.Drawing.Size(230, 20)
        Me.chkStaffOverwrite.TabIndex = 4
        Me.chkStaffOverwrite.Text = "Overwrite existing records"
        Me.chkStaffOverwrite.UseVisualStyleBackColor = True
        '
        'butStaffBulkImport
        '
        Me.butStaffBulkImport.Location = New System.Drawing.Point(10, 410)
        Me.butStaffBulkImport.Name = "butStaffBulkImport"
        Me.butStaffBulkImport.Size = New System.Drawing.Size(180, 26)
        Me.butStaffBulkImport.TabIndex = 5
        Me.butStaffBulkImport.Text = "Import Selected Fields"
        Me.butStaffBulkImport.UseVisualStyleBackColor = True
        '
        'butStaffCancel
        '
        Me.butStaffCancel.Location = New System.Drawing.Point(10, 442)
        Me.butStaffCancel.Name = "butStaffCancel"
        Me.butStaffCancel.Size = New System.Drawing.Size(100, 26)
        Me.butStaffCancel.TabIndex = 6
        Me.butStaffCancel.Text = "Cancel"
        Me.butStaffCancel.UseVisualStyleBackColor = True
        '
        'dgvStaffImportSample
        '
        Me.dgvStaffImportSample.AllowUserToAddRows = False
        Me.dgvStaffImportSample.AllowUserToDeleteRows = False
        Me.dgvStaffImportSample.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvStaffImportSample.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvStaffImportSample.Location = New System.Drawing.Point(250, 80)
        Me.dgvStaffImportSample.Name = "dgvStaffImportSample"
        Me.dgvStaffImportSample.Size = New System.Drawing.Size(470, 440)
        Me.dgvStaffImportSample.TabIndex = 7
        '
        'butStaffRecordsSelectAll
        '
        Me.butStaffRecordsSelectAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.butStaffRecordsSelectAll.Location = New System.Drawing.Point(250, 525)
        Me.butStaffRecordsSelectAll.Name = "butStaffRecordsSelectAll"
        Me.butStaffRecordsSelectAll.Size = New System.Drawing.Size(110, 26)
        Me.butStaffRecordsSelectAll.TabIndex = 8
        Me.butStaffRecordsSelectAll.Text = "All Records"
        Me.butStaffRecordsSelectAll.UseVisualStyleBackColor = True
        '
        'butStaffRecordsSelectNone
        '
        Me.butStaffRecordsSelectNone.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.butStaffRecordsSelectNone.Location = New System.Drawing.Point(365, 525)
        Me.butStaffRecordsSelectNone.Name = "butStaffRecordsSelectNone"
        Me.butStaffRecordsSelectNone.Size = New System.Drawing.Size(110, 26)
        Me.butStaffRecordsSelectNone.TabIndex = 9
        Me.butStaffRecordsSelectNone.Text = "No Records"
        Me.butStaffRecordsSelectNone.UseVisualStyleBackColor = True
        '
        'pnlStaffFields
        '
        Me.pnlStaffFields.AutoScroll = True
        Me.pnlStaffFields.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlStaffFields.Name = "pnlStaffFields"
        Me.pnlStaffFields.TabIndex = 1
        '
        'scStudentTable
        '
        Me.scStudentTable.Panel1.Controls.Add(Me.butStudentCreate)
        Me.scStudentTable.Panel1.Controls.Add(Me.butStudentDelete)
        Me.scStudentTable.Panel1.Controls.Add(Me.butStudentImport)
        Me.scStudentTable.Panel1.Controls.Add(Me.clbStudentRecords)
        Me.scStudentTable.Panel2.Controls.Add(Me.gbStudentImport)
        Me.scStudentTable.Panel2.Controls.Add(Me.pnlStudentFields)
        Me.scStudentTable.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scStudentTable.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.scStudentTable.Location = New System.Drawing.Point(3, 3)
        Me.scStudentTable.Name = "scStudentTable"
        Me.scStudentTable.Size = New System.Drawing.Size(986, 648)
        Me.scStudentTable.SplitterDistance = 300
        Me.scStudentTable.TabIndex = 0
        '
        'butStudentCreate
        '
        Me.butStudentCreate.Location = New System.Drawing.Point(3, 3)
        Me.butStudentCreate.Name = "butStudentCreate"
        Me.butStudentCreate.Size = New System.Drawing.Size(80, 26)
        Me.butStudentCreate.TabIndex = 0
        Me.butStudentCreate.Text = "Create"
        Me.butStudentCreate.UseVisualStyleBackColor = True
        '
        'butStudentDelete
        '
        Me.butStudentDelete.Location = New System.Drawing.Point(86, 3)
        Me.butStudentDelete.Name = "butStudentDelete"
        Me.butStudentDelete.Size = New System.Drawing.Size(80, 26)
        Me.butStudentDelete.TabIndex = 1
        Me.butStudentDelete.Text = "Delete"
        Me.butStudentDelete.UseVisualStyleBackColor = True
        '
        'butStudentImport
        '
        Me.butStudentImport.Location = New System.Drawing.Point(169, 3)
        Me.butStudentImport.Name = "butStudentImport"
        Me.butStudentImport.Size = New System.Drawing.Size(80, 26)
        Me.butStudentImport.TabIndex = 2
        Me.butStudentImport.Text = "Import"
        Me.butStudentImport.UseVisualStyleBackColor = True
        '
        'clbStudentRecords
        '
        Me.clbStudentRecords.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.clbStudentRecords.FormattingEnabled = True
        Me.clbStudentRecords.Location = New System.Drawing.Point(3, 33)
        Me.clbStudentRecords.Name = "clbStudentRecords"
        Me.clbStudentRecords.Size = New System.Drawing.Size(250, 604)
        Me.clbStudentRecords.TabIndex = 3
        '
        'gbStudentImport
        '
        Me.gbStudentImport.Controls.Add(Me.butStudentLoad)
        Me.gbStudentImport.Controls.Add(Me.lblStudentsLoadRecords)
        Me.gbStudentImport.Controls.Add(Me.pbrStudentsLoad)
        Me.gbStudentImport.Controls.Add(Me.GroupBox5)
        Me.gbStudentImport.Controls.Add(Me.chkStudentOverwrite)
        Me.gbStudentImport.Controls.Add(Me.butStudentBulkImport)
        Me.gbStudentImport.Controls.Add(Me.butStudentsCancel)
        Me.gbStudentImport.Controls.Add(Me.dgvStudentImportSample)
        Me.gbStudentImport.Controls.Add(Me.butStudentsRecordsSelectAll)
        Me.gbStudentImport.Controls.Add(Me.butStudentsRecordsSelectNone)
        Me.gbStudentImport.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbStudentImport.Name = "gbStudentImport"
        Me.gbStudentImport.TabIndex = 0
        Me.gbStudentImport.Text = "Import Students from Excel"
        Me.gbStudentImport.Visible = False
        '
        'butStudentLoad
        '
        Me.butStudentLoad.Location = New System.Drawing.Point(10, 20)
        Me.butStudentLoad.Name = "butStudentLoad"
        Me.butStudentLoad.Size = New System.Drawing.Size(120, 26)
        Me.butStudentLoad.TabIndex = 0
        Me.butStudentLoad.Text = "Load File..."
        Me.butStudentLoad.UseVisualStyleBackColor = True
        '
        'lblStudentsLoadRecords
        '
        Me.lblStudentsLoadRecords.Location = New System.Drawing.Point(140, 25)
        Me.lblStudentsLoadRecords.Name = "lblStudentsLoadRecords"
        Me.lblStudentsLoadRecords.Size = New System.Drawing.Size(300, 20)
        Me.lblStudentsLoadRecords.TabIndex = 1
        Me.lblStudentsLoadRecords.Text = ""
        '
        'pbrStudentsLoad
        '
        Me.pbrStudentsLoad.Location = New System.Drawing.Point(10, 52)
        Me.pbrStudentsLoad.Name = "pbrStudentsLoad"
        Me.pbrStudentsLoad.Size = New System.Drawing.Size(440, 16)
        Me.pbrStudentsLoad.TabIndex = 2
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.clbStudentImport)
        Me.GroupBox5.Controls.Add(Me.butStudentsFieldsSelectAll)
        Me.GroupBox5.Controls.Add(Me.butStudentsFieldsSelectNone)
        Me.GroupBox5.Location = New System.Drawing.Point(10, 75)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(230, 300)
        Me.GroupBox5.TabIndex = 3
        Me.GroupBox5.Text = "Fields"
        '
        'clbStudentImport
        '
        Me.clbStudentImport.CheckOnClick = True
        Me.clbStudentImport.FormattingEnabled = True
        Me.clbStudentImport.Location = New System.Drawing.Point(10, 20)
        Me.clbStudentImport.Name = "clbStudentImport"
        Me.clbStudentImport.Size = New System.Drawing.Size(210, 229)
        Me.clbStudentImport.TabIndex = 0
        '
        'butStudentsFieldsSelectAll
        '
        Me.butStudentsFieldsSelectAll.Location = New System.Drawing.Point(10, 262)
        Me.butStudentsFieldsSelectAll.Name = "butStudentsFieldsSelectAll"
        Me.butStudentsFieldsSelectAll.Size = New System.Drawing.Size(100, 26)
        Me.butStudentsFieldsSelectAll.TabIndex = 1
        Me.butStudentsFieldsSelectAll.Text = "Select All"
        Me.butStudentsFieldsSelectAll.UseVisualStyleBackColor = True
        '
        'butStudentsFieldsSelectNone
        '
        Me.butStudentsFieldsSelectNone.Location = New System.Drawing.Point(115, 262)
        Me.butStudentsFieldsSelectNone.Name = "butStudentsFieldsSelectNone"
        Me.butStudentsFieldsSelectNone.Size = New System.Drawing.Size(105, 26)
        Me.butStudentsFieldsSelectNone.TabIndex = 2
        Me.butStudentsFieldsSelectNone.Text = "Select None"
        Me.butStudentsFieldsSelectNone.UseVisualStyleBackColor = True
        '
        'chkStudentOverwrite
        '
        Me.chkStudentOverwrite.Location = New System.Drawing.Point(10, 385)
        Me.chkStudentOverwrite.Name = "chkStudentOverwrite"
        Me.chkStudentOverwrite.Size = New System.Drawing.Size(230, 20)
        Me.chkStudentOverwrite.TabIndex = 4
        Me.chkStudentOverwrite.Text = "Overwrite existing records"
        Me.chkStudentOverwrite.UseVisualStyleBackColor = True
        '
        'butStudentBulkImport
        '
        Me.butStudentBulkImport.Location = New System.Drawing.Point(10, 410)
        Me.butStudentBulkImport.Name = "butStudentBulkImport"
        Me.butStudentBulkImport.Size = New System.Drawing.Size(180, 26)
        Me.butStudentBulkImport.TabIndex = 5
        Me.butStudentBulkImport.Text = "Import Selected Fields"
        Me.butStudentBulkImport.UseVisualStyleBackColor = True
        '
        'butStudentsCancel
        '
        Me.butStudentsCancel.Location = New System.Drawing.Point(10, 442)
        Me.butStudentsCancel.Name = "butStudentsCancel"
        Me.butStudentsCancel.Size = New System.Drawing.Size(100, 26)
        Me.butStudentsCancel.TabIndex = 6
        Me.butStudentsCancel.Text = "Cancel"
        Me.butStudentsCancel.UseVisualStyleBackColor = True
        '
        'dgvStudentImportSample
        '
        Me.dgvStudentImportSample.AllowUserToAddRows = False
        Me.dgvStudentImportSample.AllowUserToDeleteRows = False
        Me.dgvStudentImportSample.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvStudentImportSample.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvStudentImportSample.Location = New System.Drawing.Point(250, 80)
        Me.dgvStudentImportSample.Name = "dgvStudentImportSample"
        Me.dgvStudentImportSample.Size = New System.Drawing.Size(470, 440)
        Me.dgvStudentImportSample.TabIndex = 7
        '
        'butStudentsRecordsSelectAll
        '
        Me.butStudentsRecordsSelectAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.butStudentsRecordsSelectAll.Location = New System.Drawing.Point(250, 525)
        Me.butStudentsRecordsSelectAll.Name = "butStudentsRecordsSelectAll"
        Me.butStudentsRecordsSelectAll.Size = New System.Drawing.Size(110, 26)
        Me.butStudentsRecordsSelectAll.TabIndex = 8
        Me.butStudentsRecordsSelectAll.Text = "All Records"
        Me.butStudentsRecordsSelectAll.UseVisualStyleBackColor = True
        '
        'butStudentsRecordsSelectNone
        '
        Me.butStudentsRecordsSelectNone.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.butStudentsRecordsSelectNone.Location = New System.Drawing.Point(365, 525)
        Me.butStudentsRecordsSelectNone.Name = "butStudentsRecordsSelectNone"
        Me.butStudentsRecordsSelectNone.Size = New System.Drawing.Size(110, 26)
        Me.butStudentsRecordsSelectNone.TabIndex = 9
        Me.butStudentsRecordsSelectNone.Text = "No Records"
        Me.butStudentsRecordsSelectNone.UseVisualStyleBackColor = True
        '
        'pnlStudentFields
        '
        Me.pnlStudentFields.AutoScroll = True
        Me.pnlStudentFields.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlStudentFields.Name = "pnlStudentFields"
        Me.pnlStudentFields.TabIndex = 1
        '
        'lstDays
        '
        Me.lstDays.FormattingEnabled = True
        Me.lstDays.Location = New System.Drawing.Point(8, 8)
        Me.lstDays.Name = "lstDays"
        Me.lstDays.Size = New System.Drawing.Size(200, 199)
        Me.lstDays.TabIndex = 0
        '
        'ButAddPatternDay
        '
        Me.ButAddPatternDay.Location = New System.Drawing.Point(8, 212)
        Me.ButAddPatternDay.Name = "ButAddPatternDay"
        Me.ButAddPatternDay.Size = New System.Drawing.Size(64, 26)
        Me.ButAddPatternDay.TabIndex = 1
        Me.ButAddPatternDay.Text = "Add"
        Me.ButAddPatternDay.UseVisualStyleBackColor = True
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
        Me.txtDayID.ReadOnly = True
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
        Me.txtDay.ReadOnly = True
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
        Me.txtWeek.ReadOnly = True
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
        Me.txtDayNumber.ReadOnly = True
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
        Me.dgvTerms.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dgvTerms.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvTerms.Location = New System.Drawing.Point(8, 180)
        Me.dgvTerms.Name = "dgvTerms"
        Me.dgvTerms.Size = New System.Drawing.Size(300, 410)
        Me.dgvTerms.TabIndex = 1
        '
        'butTermAdd
        '
        Me.butTermAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.butTermAdd.Location = New System.Drawing.Point(8, 596)
        Me.butTermAdd.Name = "butTermAdd"
        Me.butTermAdd.Size = New System.Drawing.Size(145, 26)
        Me.butTermAdd.TabIndex = 2
        Me.butTermAdd.Text = "Add Half Term"
        Me.butTermAdd.UseVisualStyleBackColor = True
        '
        'butTermRemove
        '
        Me.butTermRemove.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.butTermRemove.Location = New System.Drawing.Point(160, 596)
        Me.butTermRemove.Name = "butTermRemove"
        Me.butTermRemove.Size = New System.Drawing.Size(148, 26)
        Me.butTermRemove.TabIndex = 3
        Me.butTermRemove.Text = "Remove Term"
        Me.butTermRemove.UseVisualStyleBackColor = True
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
        Me.gbSchoolDates.Size = New System.Drawing.Size(670, 620)
        Me.gbSchoolDates.TabIndex = 4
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
        Me.dgvTimetableDates.Size = New System.Drawing.Size(650, 560)
        Me.dgvTimetableDates.TabIndex = 0
        '
        'butTimetableDatesDelete
        '
        Me.butTimetableDatesDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.butTimetableDatesDelete.Location = New System.Drawing.Point(10, 585)
        Me.butTimetableDatesDelete.Name = "butTimetableDatesDelete"
        Me.butTimetableDatesDelete.Size = New System.Drawing.Size(150, 26)
        Me.butTimetableDatesDelete.TabIndex = 1
        Me.butTimetableDatesDelete.Text = "Delete Dates"
        Me.butTimetableDatesDelete.UseVisualStyleBackColor = True
        Me.butTimetableDatesDelete.Visible = False
        '
        'butDateRemove
        '
        Me.butDateRemove.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.butDateRemove.Location = New System.Drawing.Point(165, 585)
        Me.butDateRemove.Name = "butDateRemove"
        Me.butDateRemove.Size = New System.Drawing.Size(150, 26)
        Me.butDateRemove.TabIndex = 2
        Me.butDateRemove.Text = "Remove Dates"
        Me.butDateRemove.UseVisualStyleBackColor = True
        Me.butDateRemove.Visible = False
        '
        'pbTimetableDates
        '
        Me.pbTimetableDates.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbTimetableDates.Location = New System.Drawing.Point(325, 590)
        Me.pbTimetableDates.Name = "pbTimetableDates"
        Me.pbTimetableDates.Size = New System.Drawing.Size(335, 16)
        Me.pbTimetableDates.TabIndex = 3
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(8, 8)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(300, 20)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "Houses"
        '
        'dgvHouseColour
        '
        Me.dgvHouseColour.AllowUserToAddRows = False
        Me.dgvHouseColour.AllowUserToDeleteRows = False
        Me.dgvHouseColour.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dgvHouseColour.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvHouseColour.Location = New System.Drawing.Point(8, 30)
        Me.dgvHouseColour.Name = "dgvHouseColour"
        Me.dgvHouseColour.Size = New System.Drawing.Size(480, 560)
        Me.dgvHouseColour.TabIndex = 1
        '
        'butHouseAdd
        '
        Me.butHouseAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.butHouseAdd.Location = New System.Drawing.Point(8, 596)
        Me.butHouseAdd.Name = "butHouseAdd"
        Me.butHouseAdd.Size = New System.Drawing.Size(110, 26)
        Me.butHouseAdd.TabIndex = 2
        Me.butHouseAdd.Text = "Add House"
        Me.butHouseAdd.UseVisualStyleBackColor = True
        '
        'butHouseRemove
        '
        Me.butHouseRemove.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.butHouseRemove.Location = New System.Drawing.Point(123, 596)
        Me.butHouseRemove.Name = "butHouseRemove"
        Me.butHouseRemove.Size = New System.Drawing.Size(120, 26)
        Me.butHouseRemove.TabIndex = 3
        Me.butHouseRemove.Text = "Remove House"
        Me.butHouseRemove.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(500, 8)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(300, 20)
        Me.Label11.TabIndex = 4
        Me.Label11.Text = "Weeks"
        '
        'dgvWeeksColours
        '
        Me.dgvWeeksColours.AllowUserToAddRows = False
        Me.dgvWeeksColours.AllowUserToDeleteRows = False
        Me.dgvWeeksColours.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dgvWeeksColours.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvWeeksColours.Location = New System.Drawing.Point(500, 30)
        Me.dgvWeeksColours.Name = "dgvWeeksColours"
        Me.dgvWeeksColours.Size = New System.Drawing.Size(480, 560)
        Me.dgvWeeksColours.TabIndex = 5
        '
        'butWeekTypeAdd
        '
        Me.butWeekTypeAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.butWeekTypeAdd.Location = New System.Drawing.Point(500, 596)
        Me.butWeekTypeAdd.Name = "butWeekTypeAdd"
        Me.butWeekTypeAdd.Size = New System.Drawing.Size(110, 26)
        Me.butWeekTypeAdd.TabIndex = 6
        Me.butWeekTypeAdd.Text = "Add Week"
        Me.butWeekTypeAdd.UseVisualStyleBackColor = True
        '
        'butWeekTypeRemove
        '
        Me.butWeekTypeRemove.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.butWeekTypeRemove.Location = New System.Drawing.Point(615, 596)
        Me.butWeekTypeRemove.Name = "butWeekTypeRemove"
        Me.butWeekTypeRemove.Size = New System.Drawing.Size(120, 26)
        Me.butWeekTypeRemove.TabIndex = 7
        Me.butWeekTypeRemove.Text = "Remove Week"
        Me.butWeekTypeRemove.UseVisualStyleBackColor = True
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(8, 8)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(300, 20)
        Me.Label22.TabIndex = 0
        Me.Label22.Text = "Faculties and departments (right-click to change)"
        '
        'tvFaculties
        '
        Me.tvFaculties.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tvFaculties.Location = New System.Drawing.Point(8, 30)
        Me.tvFaculties.Name = "tvFaculties"
        Me.tvFaculties.Size = New System.Drawing.Size(300, 600)
        Me.tvFaculties.TabIndex = 1
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(315, 8)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(300, 20)
        Me.Label23.TabIndex = 2
        Me.Label23.Text = "Subjects (right-click to change)"
        '
        'dgvSubjects
        '
        Me.dgvSubjects.AllowUserToAddRows = False
        Me.dgvSubjects.AllowUserToDeleteRows = False
        Me.dgvSubjects.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvSubjects.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvSubjects.Location = New System.Drawing.Point(315, 30)
        Me.dgvSubjects.Name = "dgvSubjects"
        Me.dgvSubjects.Size = New System.Drawing.Size(670, 560)
        Me.dgvSubjects.TabIndex = 3
        '
        'gbSort
        '
        Me.gbSort.Controls.Add(Me.rbName)
        Me.gbSort.Controls.Add(Me.rbPriority)
        Me.gbSort.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.gbSort.Location = New System.Drawing.Point(315, 590)
        Me.gbSort.Name = "gbSort"
        Me.gbSort.Size = New System.Drawing.Size(200, 45)
        Me.gbSort.TabIndex = 4
        Me.gbSort.Text = "Sort By"
        '
        'rbName
        '
        Me.rbName.Checked = True
        Me.rbName.Location = New System.Drawing.Point(10, 18)
        Me.rbName.Name = "rbName"
        Me.rbName.Size = New System.Drawing.Size(80, 20)
        Me.rbName.TabIndex = 0
        Me.rbName.TabStop = True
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
        'chkTeachingSubjects
        '
        Me.chkTeachingSubjects.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkTeachingSubjects.Location = New System.Drawing.Point(525, 608)
        Me.chkTeachingSubjects.Name = "chkTeachingSubjects"
        Me.chkTeachingSubjects.Size = New System.Drawing.Size(200, 20)
        Me.chkTeachingSubjects.TabIndex = 5
        Me.chkTeachingSubjects.Text = "Teaching subjects only"
        Me.chkTeachingSubjects.UseVisualStyleBackColor = True
        '
        'Label24
        '
        Me.Label24.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label24.Location = New System.Drawing.Point(735, 608)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(250, 20)
        Me.Label24.TabIndex = 6
        Me.Label24.Text = "Click a colour button to change it"
        '
        'lblReviews
        '
        Me.lblReviews.Location = New System.Drawing.Point(8, 8)
        Me.lblReviews.Name = "lblReviews"
        Me.lblReviews.Size = New System.Drawing.Size(600, 20)
        Me.lblReviews.TabIndex = 0
        Me.lblReviews.Text = "Review (HTR) rounds: dates and the years reviewed"
        '
        'dgvReviews
        '
        Me.dgvReviews.AllowUserToAddRows = False
        Me.dgvReviews.AllowUserToDeleteRows = False
        Me.dgvReviews.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvReviews.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvReviews.Location = New System.Drawing.Point(8, 30)
        Me.dgvReviews.Name = "dgvReviews"
        Me.dgvReviews.Size = New System.Drawing.Size(975, 560)
        Me.dgvReviews.TabIndex = 1
        '
        'butReviewAdd
        '
        Me.butReviewAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.butReviewAdd.Location = New System.Drawing.Point(8, 596)
        Me.butReviewAdd.Name = "butReviewAdd"
        Me.butReviewAdd.Size = New System.Drawing.Size(120, 26)
        Me.butReviewAdd.TabIndex = 2
        Me.butReviewAdd.Text = "Add Review"
        Me.butReviewAdd.UseVisualStyleBackColor = True
        '
        'butReviewRemove
        '
        Me.butReviewRemove.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.butReviewRemove.Location = New System.Drawing.Point(133, 596)
        Me.butReviewRemove.Name = "butReviewRemove"
        Me.butReviewRemove.Size = New System.Drawing.Size(130, 26)
        Me.butReviewRemove.TabIndex = 3
        Me.butReviewRemove.Text = "Remove Review"
        Me.butReviewRemove.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Controls.Add(Me.gbStaffSubjects, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.gbBlocks, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.gbSixthFormMatrix, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox7, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox8, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox9, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox10, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox11, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.GroupBox12, 2, 2)
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Label21
        '
        Me.Label21.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(986, 30)
        Me.Label21.TabIndex = 1
        Me.Label21.Text = "Timetabling steps: each button opens its screen"
        '
        'gbStaffSubjects
        '
        Me.gbStaffSubjects.Controls.Add(Me.lblStaffSubjects)
        Me.gbStaffSubjects.Controls.Add(Me.butStaffSubjectChange)
        Me.gbStaffSubjects.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbStaffSubjects.Name = "gbStaffSubjects"
        Me.gbStaffSubjects.TabIndex = 0
        Me.gbStaffSubjects.Text = "Staff Subjects"
        '
        'lblStaffSubjects
        '
        Me.lblStaffSubjects.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblStaffSubjects.Name = "lblStaffSubjects"
        Me.lblStaffSubjects.TabIndex = 0
        Me.lblStaffSubjects.Text = ""
        '
        'butStaffSubjectChange
        '
        Me.butStaffSubjectChange.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.butStaffSubjectChange.Name = "butStaffSubjectChange"
        Me.butStaffSubjectChange.Size = New System.Drawing.Size(100, 40)
        Me.butStaffSubjectChange.TabIndex = 1
        Me.butStaffSubjectChange.Text = "Staff Subjects"
        Me.butStaffSubjectChange.UseVisualStyleBackColor = True
        '
        'gbBlocks
        '
        Me.gbBlocks.Controls.Add(Me.lblBlocks)
        Me.gbBlocks.Controls.Add(Me.butBlocksChange)
        Me.gbBlocks.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbBlocks.Name = "gbBlocks"
        Me.gbBlocks.TabIndex = 1
        Me.gbBlocks.Text = "Blocks"
        '
        'lblBlocks
        '
        Me.lblBlocks.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblBlocks.Name = "lblBlocks"
        Me.lblBlocks.TabIndex = 0
        Me.lblBlocks.Text = ""
        '
        'butBlocksChange
        '
        Me.butBlocksChange.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.butBlocksChange.Name = "butBlocksChange"
        Me.butBlocksChange.Size = New System.Drawing.Size(100, 40)
        Me.butBlocksChange.TabIndex = 1
        Me.butBlocksChange.Text = "Blocks"
        Me.butBlocksChange.UseVisualStyleBackColor = True
        '
        'gbSixthFormMatrix
        '
        Me.gbSixthFormMatrix.Controls.Add(Me.lblVIMatrix)
        Me.gbSixthFormMatrix.Controls.Add(Me.butVIMatrix)
        Me.gbSixthFormMatrix.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbSixthFormMatrix.Name = "gbSixthFormMatrix"
        Me.gbSixthFormMatrix.TabIndex = 2
        Me.gbSixthFormMatrix.Text = "Sixth Form Matrix"
        '
        'lblVIMatrix
        '
        Me.lblVIMatrix.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblVIMatrix.Name = "lblVIMatrix"
        Me.lblVIMatrix.TabIndex = 0
        Me.lblVIMatrix.Text = ""
        '
        'butVIMatrix
        '
        Me.butVIMatrix.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.butVIMatrix.Name = "butVIMatrix"
        Me.butVIMatrix.Size = New System.Drawing.Size(100, 40)
        Me.butVIMatrix.TabIndex = 1
        Me.butVIMatrix.Text = "Sixth Form Matrix"
        Me.butVIMatrix.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.lblOverview)
        Me.GroupBox7.Controls.Add(Me.butOverview)
        Me.GroupBox7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.TabIndex = 3
        Me.GroupBox7.Text = "Staff Overview"
        '
        'lblOverview
        '
        Me.lblOverview.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblOverview.Name = "lblOverview"
        Me.lblOverview.TabIndex = 0
        Me.lblOverview.Text = ""
        '
        'butOverview
        '
        Me.butOverview.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.butOverview.Name = "butOverview"
        Me.butOverview.Size = New System.Drawing.Size(100, 40)
        Me.butOverview.TabIndex = 1
        Me.butOverview.Text = "Staff Overview"
        Me.butOverview.UseVisualStyleBackColor = True
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.lblAssign)
        Me.GroupBox8.Controls.Add(Me.butAssign)
        Me.GroupBox8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.TabIndex = 4
        Me.GroupBox8.Text = "Assign Blocks"
        '
        'lblAssign
        '
        Me.lblAssign.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblAssign.Name = "lblAssign"
        Me.lblAssign.TabIndex = 0
        Me.lblAssign.Text = ""
        '
        'butAssign
        '
        Me.butAssign.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.butAssign.Name = "butAssign"
        Me.butAssign.Size = New System.Drawing.Size(100, 40)
        Me.butAssign.TabIndex = 1
        Me.butAssign.Text = "Assign Blocks"
        Me.butAssign.UseVisualStyleBackColor = True
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.lblFitBlocks)
        Me.GroupBox9.Controls.Add(Me.butFitBlocks)
        Me.GroupBox9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.TabIndex = 5
        Me.GroupBox9.Text = "Fit Blocks"
        '
        'lblFitBlocks
        '
        Me.lblFitBlocks.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblFitBlocks.Name = "lblFitBlocks"
        Me.lblFitBlocks.TabIndex = 0
        Me.lblFitBlocks.Text = ""
        '
        'butFitBlocks
        '
        Me.butFitBlocks.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.butFitBlocks.Name = "butFitBlocks"
        Me.butFitBlocks.Size = New System.Drawing.Size(100, 40)
        Me.butFitBlocks.TabIndex = 1
        Me.butFitBlocks.Text = "Fit Blocks"
        Me.butFitBlocks.UseVisualStyleBackColor = True
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.lblPopulate)
        Me.GroupBox10.Controls.Add(Me.butPopulate)
        Me.GroupBox10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.TabIndex = 6
        Me.GroupBox10.Text = "Populate Classes"
        '
        'lblPopulate
        '
        Me.lblPopulate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblPopulate.Name = "lblPopulate"
        Me.lblPopulate.TabIndex = 0
        Me.lblPopulate.Text = ""
        '
        'butPopulate
        '
        Me.butPopulate.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.butPopulate.Name = "butPopulate"
        Me.butPopulate.Size = New System.Drawing.Size(100, 40)
        Me.butPopulate.TabIndex = 1
        Me.butPopulate.Text = "Populate Classes"
        Me.butPopulate.UseVisualStyleBackColor = True
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.lblSummary)
        Me.GroupBox11.Controls.Add(Me.butSummary)
        Me.GroupBox11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.TabIndex = 7
        Me.GroupBox11.Text = "Summary"
        '
        'lblSummary
        '
        Me.lblSummary.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblSummary.Name = "lblSummary"
        Me.lblSummary.TabIndex = 0
        Me.lblSummary.Text = ""
        '
        'butSummary
        '
        Me.butSummary.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.butSummary.Name = "butSummary"
        Me.butSummary.Size = New System.Drawing.Size(100, 40)
        Me.butSummary.TabIndex = 1
        Me.butSummary.Text = "Summary"
        Me.butSummary.UseVisualStyleBackColor = True
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.lblAdmin)
        Me.GroupBox12.Controls.Add(Me.butAdmin)
        Me.GroupBox12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.TabIndex = 8
        Me.GroupBox12.Text = "Admin"
        '
        'lblAdmin
        '
        Me.lblAdmin.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblAdmin.Name = "lblAdmin"
        Me.lblAdmin.TabIndex = 0
        Me.lblAdmin.Text = ""
        '
        'butAdmin
        '
        Me.butAdmin.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.butAdmin.Name = "butAdmin"
        Me.butAdmin.Size = New System.Drawing.Size(100, 40)
        Me.butAdmin.TabIndex = 1
        Me.butAdmin.Text = "Admin"
        Me.butAdmin.UseVisualStyleBackColor = True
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
        'mnuSubjects
        '
        Me.mnuSubjects.Name = "mnuSubjects"
        Me.mnuSubjects.Size = New System.Drawing.Size(61, 4)
        '
        'mnuSubjects2
        '
        Me.mnuSubjects2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSubjectAdd, Me.mnuSubjectRemove})
        Me.mnuSubjects2.Name = "mnuSubjects2"
        Me.mnuSubjects2.Size = New System.Drawing.Size(160, 48)
        '
        'mnuSubjectAdd
        '
        Me.mnuSubjectAdd.Name = "mnuSubjectAdd"
        Me.mnuSubjectAdd.Size = New System.Drawing.Size(159, 22)
        Me.mnuSubjectAdd.Text = "Add Subject"
        '
        'mnuSubjectRemove
        '
        Me.mnuSubjectRemove.Name = "mnuSubjectRemove"
        Me.mnuSubjectRemove.Size = New System.Drawing.Size(159, 22)
        Me.mnuSubjectRemove.Text = "Remove Subject"
        '
        'frmSetupWizard
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1000, 680)
        Me.Controls.Add(Me.tabWizard)
        Me.Name = "frmSetupWizard"
        Me.Text = "School Setup Wizard"
        Me.mnuSubjects2.ResumeLayout(False)
        Me.mnuSubjects.ResumeLayout(False)
        Me.mnuLessons.ResumeLayout(False)
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.gbSixthFormMatrix.ResumeLayout(False)
        Me.gbSixthFormMatrix.PerformLayout()
        Me.gbBlocks.ResumeLayout(False)
        Me.gbBlocks.PerformLayout()
        Me.gbStaffSubjects.ResumeLayout(False)
        Me.gbStaffSubjects.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.dgvReviews, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbSort.ResumeLayout(False)
        Me.gbSort.PerformLayout()
        CType(Me.dgvSubjects, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvWeeksColours, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvHouseColour, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvTimetableDates, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbSchoolDates.ResumeLayout(False)
        Me.gbSchoolDates.PerformLayout()
        CType(Me.dgvTerms, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbTerms.ResumeLayout(False)
        Me.gbTerms.PerformLayout()
        CType(Me.dgvDays, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvDayPattern, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlStudentFields.ResumeLayout(False)
        Me.pnlStudentFields.PerformLayout()
        CType(Me.dgvStudentImportSample, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.gbStudentImport.ResumeLayout(False)
        Me.gbStudentImport.PerformLayout()
        Me.scStudentTable.Panel1.ResumeLayout(False)
        Me.scStudentTable.Panel2.ResumeLayout(False)
        CType(Me.scStudentTable, System.ComponentModel.ISupportInitialize).EndInit()
        Me.scStudentTable.ResumeLayout(False)
        Me.pnlStaffFields.ResumeLayout(False)
        Me.pnlStaffFields.PerformLayout()
        CType(Me.dgvStaffImportSample, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbFields.ResumeLayout(False)
        Me.gbFields.PerformLayout()
        Me.gbStaffImport.ResumeLayout(False)
        Me.gbStaffImport.PerformLayout()
        Me.scStaffTables.Panel1.ResumeLayout(False)
        Me.scStaffTables.Panel2.ResumeLayout(False)
        CType(Me.scStaffTables, System.ComponentModel.ISupportInitialize).EndInit()
        Me.scStaffTables.ResumeLayout(False)
        CType(Me.pbMaps, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.pbLogos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbImages.ResumeLayout(False)
        Me.gbImages.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.gbSchool.ResumeLayout(False)
        Me.gbSchool.PerformLayout()
        Me.gpSector.ResumeLayout(False)
        Me.gpSector.PerformLayout()
        Me.tbTimetables.ResumeLayout(False)
        Me.tbTimetables.PerformLayout()
        Me.tbReviews.ResumeLayout(False)
        Me.tbReviews.PerformLayout()
        Me.tbSubjects.ResumeLayout(False)
        Me.tbSubjects.PerformLayout()
        Me.tbHouses.ResumeLayout(False)
        Me.tbHouses.PerformLayout()
        Me.tbTerms.ResumeLayout(False)
        Me.tbTerms.PerformLayout()
        Me.tbSchoolDay.ResumeLayout(False)
        Me.tbSchoolDay.PerformLayout()
        Me.tbStudents.ResumeLayout(False)
        Me.tbStudents.PerformLayout()
        Me.tbStaff.ResumeLayout(False)
        Me.tbStaff.PerformLayout()
        Me.tbSchool.ResumeLayout(False)
        Me.tbSchool.PerformLayout()
        Me.tabWizard.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
