Partial Class frmStudentsShow
    Inherits EvbeTo.SAForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmStudentsShow))
        Me.imlTabs = New System.Windows.Forms.ImageList(Me.components)
        Me.Label16 = New System.Windows.Forms.Label()
        Me.TextBox13 = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.TextBox14 = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.TextBox15 = New System.Windows.Forms.TextBox()
        Me.TextBox16 = New System.Windows.Forms.TextBox()
        Me.TextBox17 = New System.Windows.Forms.TextBox()
        Me.TextBox18 = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.TextBox19 = New System.Windows.Forms.TextBox()
        Me.TextBox20 = New System.Windows.Forms.TextBox()
        Me.TextBox21 = New System.Windows.Forms.TextBox()
        Me.TextBox22 = New System.Windows.Forms.TextBox()
        Me.TextBox23 = New System.Windows.Forms.TextBox()
        Me.TextBox24 = New System.Windows.Forms.TextBox()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.imlFlags = New System.Windows.Forms.ImageList(Me.components)
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.UcStudents = New EvbeTo.ucStudentSearch()
        Me.tabStudents = New System.Windows.Forms.TabControl()
        Me.tabAddress = New System.Windows.Forms.TabPage()
        Me.butStudentAdd = New System.Windows.Forms.Button()
        Me.lvFlags = New System.Windows.Forms.ListView()
        Me.butLetter = New System.Windows.Forms.Button()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.txtAdd11 = New System.Windows.Forms.TextBox()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.imgStudent = New System.Windows.Forms.PictureBox()
        Me.butEmailTeachers = New System.Windows.Forms.Button()
        Me.butEmail = New System.Windows.Forms.Button()
        Me.gbSiblings = New System.Windows.Forms.GroupBox()
        Me.gbSiblingsPossible = New System.Windows.Forms.GroupBox()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.chkSiblingLimit = New System.Windows.Forms.CheckBox()
        Me.clbSiblings = New System.Windows.Forms.CheckedListBox()
        Me.butAddSiblings = New System.Windows.Forms.Button()
        Me.butSiblingRemove = New System.Windows.Forms.Button()
        Me.dgvSiblings = New System.Windows.Forms.DataGridView()
        Me.butSiblingsShow = New System.Windows.Forms.Button()
        Me.gbForm = New System.Windows.Forms.GroupBox()
        Me.txtForm1 = New System.Windows.Forms.TextBox()
        Me.txtFR = New System.Windows.Forms.TextBox()
        Me.txtFT = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtForm2 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.optNone = New System.Windows.Forms.RadioButton()
        Me.optMale = New System.Windows.Forms.RadioButton()
        Me.optFemale = New System.Windows.Forms.RadioButton()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtName5 = New System.Windows.Forms.TextBox()
        Me.txtName4 = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtName3 = New System.Windows.Forms.TextBox()
        Me.txtName2 = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtName1 = New System.Windows.Forms.TextBox()
        Me.txtAdd10 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtAdd9 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtAdd8 = New System.Windows.Forms.TextBox()
        Me.txtAdd7 = New System.Windows.Forms.TextBox()
        Me.txtAdd6 = New System.Windows.Forms.TextBox()
        Me.txtAdd5 = New System.Windows.Forms.TextBox()
        Me.txtAdd4 = New System.Windows.Forms.TextBox()
        Me.txtAdd3 = New System.Windows.Forms.TextBox()
        Me.txtAdd2 = New System.Windows.Forms.TextBox()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtAdd1 = New System.Windows.Forms.TextBox()
        Me.tabContacts = New System.Windows.Forms.TabPage()
        Me.gbContactExtra = New System.Windows.Forms.GroupBox()
        Me.lstContact5 = New System.Windows.Forms.ComboBox()
        Me.VScrollBar1 = New System.Windows.Forms.VScrollBar()
        Me.chkContact1 = New System.Windows.Forms.CheckBox()
        Me.lblContact9 = New System.Windows.Forms.Label()
        Me.txtContact13 = New System.Windows.Forms.TextBox()
        Me.lblContact8 = New System.Windows.Forms.Label()
        Me.txtContact12 = New System.Windows.Forms.TextBox()
        Me.lblContact0 = New System.Windows.Forms.Label()
        Me.lblContact14 = New System.Windows.Forms.Label()
        Me.lblContact5 = New System.Windows.Forms.Label()
        Me.lblContact4 = New System.Windows.Forms.Label()
        Me.txtContact14 = New System.Windows.Forms.TextBox()
        Me.txtContact5 = New System.Windows.Forms.TextBox()
        Me.txtContact1 = New System.Windows.Forms.TextBox()
        Me.txtContact2 = New System.Windows.Forms.TextBox()
        Me.lblContact7 = New System.Windows.Forms.Label()
        Me.txtContact3 = New System.Windows.Forms.TextBox()
        Me.txtContact11 = New System.Windows.Forms.TextBox()
        Me.txtContact4 = New System.Windows.Forms.TextBox()
        Me.lblContact6 = New System.Windows.Forms.Label()
        Me.lblContact3 = New System.Windows.Forms.Label()
        Me.txtContact10 = New System.Windows.Forms.TextBox()
        Me.lblContact1 = New System.Windows.Forms.Label()
        Me.txtContact9 = New System.Windows.Forms.TextBox()
        Me.lblContact2 = New System.Windows.Forms.Label()
        Me.txtContact8 = New System.Windows.Forms.TextBox()
        Me.txtContact7 = New System.Windows.Forms.TextBox()
        Me.txtContact6 = New System.Windows.Forms.TextBox()
        Me.dgvContacts = New System.Windows.Forms.DataGridView()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.tabAdmin = New System.Windows.Forms.TabPage()
        Me.gbPassport = New System.Windows.Forms.GroupBox()
        Me.txtPassportNationality = New System.Windows.Forms.TextBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.txtPassportExpiryDate = New System.Windows.Forms.TextBox()
        Me.txtPassportNo = New System.Windows.Forms.TextBox()
        Me.Label88 = New System.Windows.Forms.Label()
        Me.Label87 = New System.Windows.Forms.Label()
        Me.gbNetwork = New System.Windows.Forms.GroupBox()
        Me.txtNetwork = New System.Windows.Forms.TextBox()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.gbMisc = New System.Windows.Forms.GroupBox()
        Me.chkAdmin5 = New System.Windows.Forms.CheckBox()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.txtAdmin18 = New System.Windows.Forms.TextBox()
        Me.gbSchool = New System.Windows.Forms.GroupBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.txtAdmin17 = New System.Windows.Forms.TextBox()
        Me.txtAdmin16 = New System.Windows.Forms.TextBox()
        Me.txtAdmin15 = New System.Windows.Forms.TextBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.gbNames = New System.Windows.Forms.GroupBox()
        Me.txtAdmin13 = New System.Windows.Forms.TextBox()
        Me.chkAdmin2 = New System.Windows.Forms.CheckBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.txtAdmin12 = New System.Windows.Forms.TextBox()
        Me.txtAdmin14 = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.chkAdmin1 = New System.Windows.Forms.CheckBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.gbEnrol = New System.Windows.Forms.GroupBox()
        Me.txtAdmin11 = New System.Windows.Forms.TextBox()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.txtAdmin7 = New System.Windows.Forms.TextBox()
        Me.txtAdmin8 = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.chkAdmin4 = New System.Windows.Forms.CheckBox()
        Me.chkAdmin3 = New System.Windows.Forms.CheckBox()
        Me.txtAdmin9 = New System.Windows.Forms.TextBox()
        Me.txtAdmin10 = New System.Windows.Forms.TextBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.gbNumbers = New System.Windows.Forms.GroupBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtAdmin1 = New System.Windows.Forms.TextBox()
        Me.txtAdmin2 = New System.Windows.Forms.TextBox()
        Me.txtAdmin3 = New System.Windows.Forms.TextBox()
        Me.txtAdmin4 = New System.Windows.Forms.TextBox()
        Me.txtAdmin5 = New System.Windows.Forms.TextBox()
        Me.txtAdmin6 = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.tabMedical = New System.Windows.Forms.TabPage()
        Me.gbMedical = New System.Windows.Forms.GroupBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.txtMedical1 = New System.Windows.Forms.TextBox()
        Me.txtMedical2 = New System.Windows.Forms.TextBox()
        Me.txtMedical3 = New System.Windows.Forms.TextBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.chkMedical1 = New System.Windows.Forms.CheckBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.tabTimetable = New System.Windows.Forms.TabPage()
        Me.lblClasses = New System.Windows.Forms.Label()
        Me.chkHideBreaks = New System.Windows.Forms.CheckBox()
        Me.dgvTT = New System.Windows.Forms.DataGridView()
        Me.tabFind = New System.Windows.Forms.TabPage()
        Me.lblDate = New System.Windows.Forms.Label()
        Me.lstLocationLessons = New System.Windows.Forms.ListBox()
        Me.llblMap = New System.Windows.Forms.LinkLabel()
        Me.pbStudent = New System.Windows.Forms.PictureBox()
        Me.pbMap = New System.Windows.Forms.PictureBox()
        Me.pbBack = New System.Windows.Forms.PictureBox()
        Me.tabSensitive = New System.Windows.Forms.TabPage()
        Me.gbFunding = New System.Windows.Forms.GroupBox()
        Me.chkFunding2 = New System.Windows.Forms.CheckBox()
        Me.chkFunding1 = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.chkBursary2 = New System.Windows.Forms.CheckBox()
        Me.chkBursary1 = New System.Windows.Forms.CheckBox()
        Me.gbTravel = New System.Windows.Forms.GroupBox()
        Me.cmbTravel = New System.Windows.Forms.ComboBox()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.gbSocial = New System.Windows.Forms.GroupBox()
        Me.gbFSM = New System.Windows.Forms.GroupBox()
        Me.butFinishFSM = New System.Windows.Forms.Button()
        Me.butFSMRemove = New System.Windows.Forms.Button()
        Me.butFSMAdd = New System.Windows.Forms.Button()
        Me.dgvFSM = New System.Windows.Forms.DataGridView()
        Me.chkSensitive4 = New System.Windows.Forms.CheckBox()
        Me.chkSensitive1 = New System.Windows.Forms.CheckBox()
        Me.chkSensitive3 = New System.Windows.Forms.CheckBox()
        Me.chkSensitive2 = New System.Windows.Forms.CheckBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.txtSensitive10 = New System.Windows.Forms.TextBox()
        Me.txtSensitive13 = New System.Windows.Forms.TextBox()
        Me.txtSensitive11 = New System.Windows.Forms.TextBox()
        Me.txtSensitive14 = New System.Windows.Forms.TextBox()
        Me.txtSensitive12 = New System.Windows.Forms.TextBox()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.gbReligion = New System.Windows.Forms.GroupBox()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.txtSensitive7 = New System.Windows.Forms.TextBox()
        Me.txtSensitive8 = New System.Windows.Forms.TextBox()
        Me.txtSensitive9 = New System.Windows.Forms.TextBox()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.gbEthnicity = New System.Windows.Forms.GroupBox()
        Me.txtSensitive5 = New System.Windows.Forms.TextBox()
        Me.txtSensitive4 = New System.Windows.Forms.TextBox()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.txtSensitive1 = New System.Windows.Forms.TextBox()
        Me.txtSensitive3 = New System.Windows.Forms.TextBox()
        Me.txtSensitive2 = New System.Windows.Forms.TextBox()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.tabSEN = New System.Windows.Forms.TabPage()
        Me.gbService = New System.Windows.Forms.GroupBox()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.txtService1 = New System.Windows.Forms.TextBox()
        Me.txtService2 = New System.Windows.Forms.TextBox()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.gbGifted = New System.Windows.Forms.GroupBox()
        Me.chkSEN3 = New System.Windows.Forms.CheckBox()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.txtSEN5 = New System.Windows.Forms.TextBox()
        Me.chkSEN2 = New System.Windows.Forms.CheckBox()
        Me.gbSEN = New System.Windows.Forms.GroupBox()
        Me.txtSEN6 = New System.Windows.Forms.TextBox()
        Me.txtSEN7 = New System.Windows.Forms.TextBox()
        Me.txtSEN4 = New System.Windows.Forms.TextBox()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.txtSEN1 = New System.Windows.Forms.TextBox()
        Me.txtSEN2 = New System.Windows.Forms.TextBox()
        Me.txtSEN3 = New System.Windows.Forms.TextBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.chkSEN1 = New System.Windows.Forms.CheckBox()
        Me.Label90 = New System.Windows.Forms.Label()
        Me.Label89 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.tabAttendance = New System.Windows.Forms.TabPage()
        Me.tbAttend = New System.Windows.Forms.TabControl()
        Me.tbSummaryData = New System.Windows.Forms.TabPage()
        Me.dgvAttendanceSummary = New System.Windows.Forms.DataGridView()
        Me.tbGraph = New System.Windows.Forms.TabPage()
        Me.chtAttendance = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.tbClasses = New System.Windows.Forms.TabPage()
        Me.tbRawData = New System.Windows.Forms.TabPage()
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.dgvSubjects = New System.Windows.Forms.DataGridView()
        Me.Subjects = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvAttendance = New System.Windows.Forms.DataGridView()
        Me.tabClasses = New System.Windows.Forms.TabPage()
        Me.dgvClasses = New System.Windows.Forms.DataGridView()
        Me.tabHP = New System.Windows.Forms.TabPage()
        Me.cmbHPSubjects = New System.Windows.Forms.ComboBox()
        Me.gbHP = New System.Windows.Forms.GroupBox()
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.tabHPGraph = New System.Windows.Forms.TabPage()
        Me.chtHP = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.tabHPDetails = New System.Windows.Forms.TabPage()
        Me.dgvHPDetails = New System.Windows.Forms.DataGridView()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.butHPsRemove = New System.Windows.Forms.Button()
        Me.lblHP = New System.Windows.Forms.Label()
        Me.dgvHPs = New System.Windows.Forms.DataGridView()
        Me.txtComment = New System.Windows.Forms.TextBox()
        Me.butHPadd = New System.Windows.Forms.Button()
        Me.udHP = New System.Windows.Forms.NumericUpDown()
        Me.tabDis = New System.Windows.Forms.TabPage()
        Me.tabDisGroups = New System.Windows.Forms.TabControl()
        Me.tabFF = New System.Windows.Forms.TabPage()
        Me.dgvDisFF = New System.Windows.Forms.DataGridView()
        Me.tabHTR = New System.Windows.Forms.TabPage()
        Me.dgvDisHTR = New System.Windows.Forms.DataGridView()
        Me.tabAttend = New System.Windows.Forms.TabPage()
        Me.dgvDisAtt = New System.Windows.Forms.DataGridView()
        Me.tabLD = New System.Windows.Forms.TabPage()
        Me.dgvDisLD = New System.Windows.Forms.DataGridView()
        Me.tabSENEvents = New System.Windows.Forms.TabPage()
        Me.scSEN = New System.Windows.Forms.SplitContainer()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.lstRecords = New System.Windows.Forms.ListBox()
        Me.butSRAdd = New System.Windows.Forms.Button()
        Me.butSRRemove = New System.Windows.Forms.Button()
        Me.chkSLTLock = New System.Windows.Forms.CheckBox()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.cmbSR = New System.Windows.Forms.ComboBox()
        Me.butSRStaffAdd = New System.Windows.Forms.Button()
        Me.lstFiles = New System.Windows.Forms.ListBox()
        Me.Label82 = New System.Windows.Forms.Label()
        Me.lstSR = New System.Windows.Forms.ListBox()
        Me.txtSR1 = New System.Windows.Forms.TextBox()
        Me.txtSR2 = New System.Windows.Forms.TextBox()
        Me.txtSR = New System.Windows.Forms.TextBox()
        Me.dpSR = New System.Windows.Forms.DateTimePicker()
        Me.Label83 = New System.Windows.Forms.Label()
        Me.Label84 = New System.Windows.Forms.Label()
        Me.Label85 = New System.Windows.Forms.Label()
        Me.Label86 = New System.Windows.Forms.Label()
        Me.tabExams = New System.Windows.Forms.TabPage()
        Me.tabResults = New System.Windows.Forms.TabPage()
        Me.tabPrintouts = New System.Windows.Forms.TabPage()
        Me.lblName = New System.Windows.Forms.Label()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.tabStudents.SuspendLayout()
        Me.tabAddress.SuspendLayout()
        CType(Me.imgStudent, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbSiblings.SuspendLayout()
        Me.gbSiblingsPossible.SuspendLayout()
        CType(Me.dgvSiblings, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbForm.SuspendLayout()
        Me.tabContacts.SuspendLayout()
        CType(Me.dgvContacts, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabAdmin.SuspendLayout()
        Me.gbPassport.SuspendLayout()
        Me.gbNetwork.SuspendLayout()
        Me.gbMisc.SuspendLayout()
        Me.gbSchool.SuspendLayout()
        Me.gbNames.SuspendLayout()
        Me.gbEnrol.SuspendLayout()
        Me.gbNumbers.SuspendLayout()
        Me.tabMedical.SuspendLayout()
        Me.gbMedical.SuspendLayout()
        Me.tabTimetable.SuspendLayout()
        CType(Me.dgvTT, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabFind.SuspendLayout()
        CType(Me.pbStudent, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbMap, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbBack, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabSensitive.SuspendLayout()
        Me.gbFunding.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.gbTravel.SuspendLayout()
        Me.gbSocial.SuspendLayout()
        Me.gbFSM.SuspendLayout()
        CType(Me.dgvFSM, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbReligion.SuspendLayout()
        Me.gbEthnicity.SuspendLayout()
        Me.tabSEN.SuspendLayout()
        Me.gbService.SuspendLayout()
        Me.gbGifted.SuspendLayout()
        Me.gbSEN.SuspendLayout()
        Me.tabAttendance.SuspendLayout()
        Me.tbAttend.SuspendLayout()
        Me.tbSummaryData.SuspendLayout()
        CType(Me.dgvAttendanceSummary, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbGraph.SuspendLayout()
        CType(Me.chtAttendance, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbRawData.SuspendLayout()
        CType(Me.dgvSubjects, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvAttendance, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabClasses.SuspendLayout()
        CType(Me.dgvClasses, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabHP.SuspendLayout()
        Me.gbHP.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.tabHPGraph.SuspendLayout()
        CType(Me.chtHP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabHPDetails.SuspendLayout()
        CType(Me.dgvHPDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvHPs, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udHP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabDis.SuspendLayout()
        Me.tabDisGroups.SuspendLayout()
        Me.tabFF.SuspendLayout()
        CType(Me.dgvDisFF, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabHTR.SuspendLayout()
        CType(Me.dgvDisHTR, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabAttend.SuspendLayout()
        CType(Me.dgvDisAtt, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabLD.SuspendLayout()
        CType(Me.dgvDisLD, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabSENEvents.SuspendLayout()
        CType(Me.scSEN, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.scSEN.Panel1.SuspendLayout()
        Me.scSEN.Panel2.SuspendLayout()
        Me.scSEN.SuspendLayout()
        Me.SuspendLayout()
        '
        'imlTabs
        '
        Me.imlTabs.ImageStream = CType(resources.GetObject("imlTabs.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlTabs.TransparentColor = System.Drawing.Color.Transparent
        Me.imlTabs.Images.SetKeyName(0, "student1.png")
        Me.imlTabs.Images.SetKeyName(1, "studentphone.png")
        Me.imlTabs.Images.SetKeyName(2, "studenta.png")
        Me.imlTabs.Images.SetKeyName(3, "studentc.png")
        Me.imlTabs.Images.SetKeyName(4, "students.png")
        Me.imlTabs.Images.SetKeyName(5, "studentclass.png")
        Me.imlTabs.Images.SetKeyName(6, "ExamStudent.png")
        Me.imlTabs.Images.SetKeyName(7, "studentm.png")
        Me.imlTabs.Images.SetKeyName(8, "studentmarks.png")
        Me.imlTabs.Images.SetKeyName(9, "studentr.png")
        Me.imlTabs.Images.SetKeyName(10, "studentw.png")
        Me.imlTabs.Images.SetKeyName(11, "studentclasses.png")
        Me.imlTabs.Images.SetKeyName(12, "studenttimetable.png")
        Me.imlTabs.Images.SetKeyName(13, "studentprintouts.png")
        Me.imlTabs.Images.SetKeyName(14, "FontAwesome_f005(1)_64.png")
        Me.imlTabs.Images.SetKeyName(15, "FontAwesome_f087(0)_64.png")
        Me.imlTabs.Images.SetKeyName(16, "FontAwesome_f088(2)_64.png")
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(9, 232)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(32, 13)
        Me.Label16.TabIndex = 44
        Me.Label16.Text = "Email"
        '
        'TextBox13
        '
        Me.TextBox13.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox13.Enabled = False
        Me.TextBox13.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.TextBox13.Location = New System.Drawing.Point(86, 228)
        Me.TextBox13.Margin = New System.Windows.Forms.Padding(2)
        Me.TextBox13.Name = "TextBox13"
        Me.TextBox13.Size = New System.Drawing.Size(516, 22)
        Me.TextBox13.TabIndex = 43
        Me.TextBox13.Tag = ""
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(318, 119)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(52, 13)
        Me.Label21.TabIndex = 42
        Me.Label21.Text = "Postcode"
        '
        'TextBox14
        '
        Me.TextBox14.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox14.Enabled = False
        Me.TextBox14.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.TextBox14.Location = New System.Drawing.Point(394, 115)
        Me.TextBox14.Margin = New System.Windows.Forms.Padding(2)
        Me.TextBox14.Name = "TextBox14"
        Me.TextBox14.Size = New System.Drawing.Size(208, 22)
        Me.TextBox14.TabIndex = 41
        Me.TextBox14.Tag = ""
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(7, 188)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(49, 13)
        Me.Label22.TabIndex = 40
        Me.Label22.Text = "Surname"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(7, 166)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(69, 13)
        Me.Label23.TabIndex = 39
        Me.Label23.Text = "Middlenames"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(7, 145)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(54, 13)
        Me.Label24.TabIndex = 38
        Me.Label24.Text = "Forename"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(7, 124)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(27, 13)
        Me.Label25.TabIndex = 37
        Me.Label25.Text = "Title"
        '
        'TextBox15
        '
        Me.TextBox15.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox15.Enabled = False
        Me.TextBox15.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.TextBox15.Location = New System.Drawing.Point(86, 184)
        Me.TextBox15.Margin = New System.Windows.Forms.Padding(2)
        Me.TextBox15.Name = "TextBox15"
        Me.TextBox15.Size = New System.Drawing.Size(208, 22)
        Me.TextBox15.TabIndex = 36
        Me.TextBox15.Tag = ""
        '
        'TextBox16
        '
        Me.TextBox16.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox16.Enabled = False
        Me.TextBox16.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.TextBox16.Location = New System.Drawing.Point(86, 162)
        Me.TextBox16.Margin = New System.Windows.Forms.Padding(2)
        Me.TextBox16.Name = "TextBox16"
        Me.TextBox16.Size = New System.Drawing.Size(208, 22)
        Me.TextBox16.TabIndex = 35
        Me.TextBox16.Tag = ""
        '
        'TextBox17
        '
        Me.TextBox17.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox17.Enabled = False
        Me.TextBox17.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.TextBox17.Location = New System.Drawing.Point(86, 141)
        Me.TextBox17.Margin = New System.Windows.Forms.Padding(2)
        Me.TextBox17.Name = "TextBox17"
        Me.TextBox17.Size = New System.Drawing.Size(208, 22)
        Me.TextBox17.TabIndex = 34
        Me.TextBox17.Tag = ""
        '
        'TextBox18
        '
        Me.TextBox18.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox18.Enabled = False
        Me.TextBox18.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.TextBox18.Location = New System.Drawing.Point(86, 120)
        Me.TextBox18.Margin = New System.Windows.Forms.Padding(2)
        Me.TextBox18.Name = "TextBox18"
        Me.TextBox18.Size = New System.Drawing.Size(208, 22)
        Me.TextBox18.TabIndex = 33
        Me.TextBox18.Tag = ""
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(318, 9)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(71, 84)
        Me.Label26.TabIndex = 29
        Me.Label26.Text = "Address (If different from home)"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(7, 210)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(65, 13)
        Me.Label27.TabIndex = 28
        Me.Label27.Text = "Relationship"
        '
        'TextBox19
        '
        Me.TextBox19.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox19.Enabled = False
        Me.TextBox19.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.TextBox19.Location = New System.Drawing.Point(394, 93)
        Me.TextBox19.Margin = New System.Windows.Forms.Padding(2)
        Me.TextBox19.Name = "TextBox19"
        Me.TextBox19.Size = New System.Drawing.Size(208, 22)
        Me.TextBox19.TabIndex = 27
        Me.TextBox19.Tag = ""
        '
        'TextBox20
        '
        Me.TextBox20.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox20.Enabled = False
        Me.TextBox20.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.TextBox20.Location = New System.Drawing.Point(394, 71)
        Me.TextBox20.Margin = New System.Windows.Forms.Padding(2)
        Me.TextBox20.Name = "TextBox20"
        Me.TextBox20.Size = New System.Drawing.Size(208, 22)
        Me.TextBox20.TabIndex = 26
        Me.TextBox20.Tag = ""
        '
        'TextBox21
        '
        Me.TextBox21.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox21.Enabled = False
        Me.TextBox21.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.TextBox21.Location = New System.Drawing.Point(394, 49)
        Me.TextBox21.Margin = New System.Windows.Forms.Padding(2)
        Me.TextBox21.Name = "TextBox21"
        Me.TextBox21.Size = New System.Drawing.Size(208, 22)
        Me.TextBox21.TabIndex = 25
        Me.TextBox21.Tag = ""
        '
        'TextBox22
        '
        Me.TextBox22.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox22.Enabled = False
        Me.TextBox22.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.TextBox22.Location = New System.Drawing.Point(394, 27)
        Me.TextBox22.Margin = New System.Windows.Forms.Padding(2)
        Me.TextBox22.Name = "TextBox22"
        Me.TextBox22.Size = New System.Drawing.Size(208, 22)
        Me.TextBox22.TabIndex = 24
        Me.TextBox22.Tag = ""
        '
        'TextBox23
        '
        Me.TextBox23.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox23.Enabled = False
        Me.TextBox23.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.TextBox23.Location = New System.Drawing.Point(394, 5)
        Me.TextBox23.Margin = New System.Windows.Forms.Padding(2)
        Me.TextBox23.Name = "TextBox23"
        Me.TextBox23.Size = New System.Drawing.Size(208, 22)
        Me.TextBox23.TabIndex = 23
        Me.TextBox23.Tag = ""
        '
        'TextBox24
        '
        Me.TextBox24.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox24.Enabled = False
        Me.TextBox24.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.TextBox24.Location = New System.Drawing.Point(86, 206)
        Me.TextBox24.Margin = New System.Windows.Forms.Padding(2)
        Me.TextBox24.Name = "TextBox24"
        Me.TextBox24.Size = New System.Drawing.Size(208, 22)
        Me.TextBox24.TabIndex = 22
        Me.TextBox24.Tag = ""
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToOrderColumns = True
        Me.DataGridView1.AllowUserToResizeColumns = False
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(6, 5)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.Size = New System.Drawing.Size(306, 110)
        Me.DataGridView1.TabIndex = 1
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 5000
        '
        'imlFlags
        '
        Me.imlFlags.ImageStream = CType(resources.GetObject("imlFlags.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlFlags.TransparentColor = System.Drawing.Color.Transparent
        Me.imlFlags.Images.SetKeyName(0, "studentr.png")
        Me.imlFlags.Images.SetKeyName(1, "studentm.png")
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Margin = New System.Windows.Forms.Padding(5)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.UcStudents)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.tabStudents)
        Me.SplitContainer1.Panel2.Controls.Add(Me.lblName)
        Me.SplitContainer1.Size = New System.Drawing.Size(1377, 731)
        Me.SplitContainer1.SplitterDistance = 301
        Me.SplitContainer1.SplitterWidth = 5
        Me.SplitContainer1.TabIndex = 0
        '
        'UcStudents
        '
        Me.UcStudents.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UcStudents.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.UcStudents.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.UcStudents.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UcStudents.Location = New System.Drawing.Point(3, 3)
        Me.UcStudents.Name = "UcStudents"
        Me.UcStudents.Size = New System.Drawing.Size(295, 725)
        Me.UcStudents.TabIndex = 0
        '
        'tabStudents
        '
        Me.tabStudents.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tabStudents.Appearance = System.Windows.Forms.TabAppearance.Buttons
        Me.tabStudents.Controls.Add(Me.tabAddress)
        Me.tabStudents.Controls.Add(Me.tabContacts)
        Me.tabStudents.Controls.Add(Me.tabAdmin)
        Me.tabStudents.Controls.Add(Me.tabMedical)
        Me.tabStudents.Controls.Add(Me.tabTimetable)
        Me.tabStudents.Controls.Add(Me.tabFind)
        Me.tabStudents.Controls.Add(Me.tabSensitive)
        Me.tabStudents.Controls.Add(Me.tabSEN)
        Me.tabStudents.Controls.Add(Me.tabAttendance)
        Me.tabStudents.Controls.Add(Me.tabClasses)
        Me.tabStudents.Controls.Add(Me.tabHP)
        Me.tabStudents.Controls.Add(Me.tabDis)
        Me.tabStudents.Controls.Add(Me.tabSENEvents)
        Me.tabStudents.Controls.Add(Me.tabExams)
        Me.tabStudents.Controls.Add(Me.tabResults)
        Me.tabStudents.Controls.Add(Me.tabPrintouts)
        Me.tabStudents.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.tabStudents.HotTrack = True
        Me.tabStudents.ImageList = Me.imlTabs
        Me.tabStudents.ItemSize = New System.Drawing.Size(70, 70)
        Me.tabStudents.Location = New System.Drawing.Point(2, 31)
        Me.tabStudents.Margin = New System.Windows.Forms.Padding(2)
        Me.tabStudents.Name = "tabStudents"
        Me.tabStudents.Padding = New System.Drawing.Point(2, 1)
        Me.tabStudents.SelectedIndex = 0
        Me.tabStudents.ShowToolTips = True
        Me.tabStudents.Size = New System.Drawing.Size(1067, 697)
        Me.tabStudents.TabIndex = 1
        '
        'tabAddress
        '
        Me.tabAddress.AutoScroll = True
        Me.tabAddress.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.tabAddress.Controls.Add(Me.butStudentAdd)
        Me.tabAddress.Controls.Add(Me.lvFlags)
        Me.tabAddress.Controls.Add(Me.butLetter)
        Me.tabAddress.Controls.Add(Me.Label73)
        Me.tabAddress.Controls.Add(Me.txtAdd11)
        Me.tabAddress.Controls.Add(Me.Label72)
        Me.tabAddress.Controls.Add(Me.Label71)
        Me.tabAddress.Controls.Add(Me.Label70)
        Me.tabAddress.Controls.Add(Me.Label69)
        Me.tabAddress.Controls.Add(Me.imgStudent)
        Me.tabAddress.Controls.Add(Me.butEmailTeachers)
        Me.tabAddress.Controls.Add(Me.butEmail)
        Me.tabAddress.Controls.Add(Me.gbSiblings)
        Me.tabAddress.Controls.Add(Me.gbForm)
        Me.tabAddress.Controls.Add(Me.Label17)
        Me.tabAddress.Controls.Add(Me.optNone)
        Me.tabAddress.Controls.Add(Me.optMale)
        Me.tabAddress.Controls.Add(Me.optFemale)
        Me.tabAddress.Controls.Add(Me.Label37)
        Me.tabAddress.Controls.Add(Me.Label15)
        Me.tabAddress.Controls.Add(Me.txtName5)
        Me.tabAddress.Controls.Add(Me.txtName4)
        Me.tabAddress.Controls.Add(Me.Label14)
        Me.tabAddress.Controls.Add(Me.Label13)
        Me.tabAddress.Controls.Add(Me.txtName3)
        Me.tabAddress.Controls.Add(Me.txtName2)
        Me.tabAddress.Controls.Add(Me.Label12)
        Me.tabAddress.Controls.Add(Me.txtName1)
        Me.tabAddress.Controls.Add(Me.txtAdd10)
        Me.tabAddress.Controls.Add(Me.Label7)
        Me.tabAddress.Controls.Add(Me.txtAdd9)
        Me.tabAddress.Controls.Add(Me.Label6)
        Me.tabAddress.Controls.Add(Me.Label5)
        Me.tabAddress.Controls.Add(Me.txtAdd8)
        Me.tabAddress.Controls.Add(Me.txtAdd7)
        Me.tabAddress.Controls.Add(Me.txtAdd6)
        Me.tabAddress.Controls.Add(Me.txtAdd5)
        Me.tabAddress.Controls.Add(Me.txtAdd4)
        Me.tabAddress.Controls.Add(Me.txtAdd3)
        Me.tabAddress.Controls.Add(Me.txtAdd2)
        Me.tabAddress.Controls.Add(Me.Label68)
        Me.tabAddress.Controls.Add(Me.Label4)
        Me.tabAddress.Controls.Add(Me.txtAdd1)
        Me.tabAddress.ImageIndex = 0
        Me.tabAddress.Location = New System.Drawing.Point(4, 74)
        Me.tabAddress.Margin = New System.Windows.Forms.Padding(2)
        Me.tabAddress.Name = "tabAddress"
        Me.tabAddress.Padding = New System.Windows.Forms.Padding(2)
        Me.tabAddress.Size = New System.Drawing.Size(1059, 619)
        Me.tabAddress.TabIndex = 0
        Me.tabAddress.ToolTipText = "Address Details"
        '
        'butStudentAdd
        '
        Me.butStudentAdd.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.butStudentAdd.ImageIndex = 0
        Me.butStudentAdd.ImageList = Me.imlTabs
        Me.butStudentAdd.Location = New System.Drawing.Point(552, 263)
        Me.butStudentAdd.Name = "butStudentAdd"
        Me.butStudentAdd.Size = New System.Drawing.Size(163, 34)
        Me.butStudentAdd.TabIndex = 40
        Me.butStudentAdd.Text = "Add New Student"
        Me.butStudentAdd.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.butStudentAdd.UseVisualStyleBackColor = True
        Me.butStudentAdd.Visible = False
        '
        'lvFlags
        '
        Me.lvFlags.Alignment = System.Windows.Forms.ListViewAlignment.SnapToGrid
        Me.lvFlags.BackColor = System.Drawing.SystemColors.Control
        Me.lvFlags.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lvFlags.LargeImageList = Me.imlFlags
        Me.lvFlags.Location = New System.Drawing.Point(14, 170)
        Me.lvFlags.Name = "lvFlags"
        Me.lvFlags.Scrollable = False
        Me.lvFlags.Size = New System.Drawing.Size(282, 53)
        Me.lvFlags.SmallImageList = Me.imlFlags
        Me.lvFlags.TabIndex = 13
        Me.lvFlags.TileSize = New System.Drawing.Size(50, 50)
        Me.lvFlags.UseCompatibleStateImageBehavior = False
        Me.lvFlags.View = System.Windows.Forms.View.Tile
        '
        'butLetter
        '
        Me.butLetter.Image = My.Resources.Resources.exportword
        Me.butLetter.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.butLetter.Location = New System.Drawing.Point(11, 226)
        Me.butLetter.Name = "butLetter"
        Me.butLetter.Size = New System.Drawing.Size(262, 34)
        Me.butLetter.TabIndex = 33
        Me.butLetter.Text = "Letter to Parents"
        Me.butLetter.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.butLetter.UseVisualStyleBackColor = True
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Location = New System.Drawing.Point(345, 218)
        Me.Label73.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(43, 13)
        Me.Label73.TabIndex = 30
        Me.Label73.Text = "Mobile"
        Me.Label73.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtAdd11
        '
        Me.txtAdd11.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.txtAdd11.Location = New System.Drawing.Point(418, 214)
        Me.txtAdd11.Margin = New System.Windows.Forms.Padding(2)
        Me.txtAdd11.Name = "txtAdd11"
        Me.txtAdd11.Size = New System.Drawing.Size(155, 22)
        Me.txtAdd11.TabIndex = 31
        Me.txtAdd11.Tag = "Mobile"
        '
        'Label72
        '
        Me.Label72.Location = New System.Drawing.Point(303, 138)
        Me.Label72.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(93, 18)
        Me.Label72.TabIndex = 24
        Me.Label72.Text = "POSTCODE"
        Me.Label72.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label71
        '
        Me.Label71.Location = New System.Drawing.Point(303, 112)
        Me.Label71.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(93, 18)
        Me.Label71.TabIndex = 22
        Me.Label71.Text = "County"
        Me.Label71.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label70
        '
        Me.Label70.Location = New System.Drawing.Point(335, 86)
        Me.Label70.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(61, 18)
        Me.Label70.TabIndex = 20
        Me.Label70.Text = "Town"
        Me.Label70.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label69
        '
        Me.Label69.Location = New System.Drawing.Point(303, 60)
        Me.Label69.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(93, 18)
        Me.Label69.TabIndex = 18
        Me.Label69.Text = "Road"
        Me.Label69.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'imgStudent
        '
        Me.imgStudent.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.imgStudent.InitialImage = CType(resources.GetObject("imgStudent.InitialImage"), System.Drawing.Image)
        Me.imgStudent.Location = New System.Drawing.Point(588, 4)
        Me.imgStudent.Name = "imgStudent"
        Me.imgStudent.Size = New System.Drawing.Size(466, 214)
        Me.imgStudent.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.imgStudent.TabIndex = 13
        Me.imgStudent.TabStop = False
        '
        'butEmailTeachers
        '
        Me.butEmailTeachers.Image = My.Resources.Resources.ExamSeatingOne
        Me.butEmailTeachers.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.butEmailTeachers.Location = New System.Drawing.Point(279, 263)
        Me.butEmailTeachers.Name = "butEmailTeachers"
        Me.butEmailTeachers.Size = New System.Drawing.Size(267, 34)
        Me.butEmailTeachers.TabIndex = 35
        Me.butEmailTeachers.Text = "Send Email to Student's Teachers"
        Me.butEmailTeachers.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.butEmailTeachers.UseVisualStyleBackColor = True
        '
        'butEmail
        '
        Me.butEmail.Image = My.Resources.Resources.ExamSeatingOne
        Me.butEmail.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.butEmail.Location = New System.Drawing.Point(11, 263)
        Me.butEmail.Name = "butEmail"
        Me.butEmail.Size = New System.Drawing.Size(262, 34)
        Me.butEmail.TabIndex = 34
        Me.butEmail.Text = "Send Email to Student/Parents"
        Me.butEmail.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.butEmail.UseVisualStyleBackColor = True
        '
        'gbSiblings
        '
        Me.gbSiblings.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbSiblings.Controls.Add(Me.gbSiblingsPossible)
        Me.gbSiblings.Controls.Add(Me.butSiblingRemove)
        Me.gbSiblings.Controls.Add(Me.dgvSiblings)
        Me.gbSiblings.Controls.Add(Me.butSiblingsShow)
        Me.gbSiblings.Location = New System.Drawing.Point(8, 404)
        Me.gbSiblings.Name = "gbSiblings"
        Me.gbSiblings.Size = New System.Drawing.Size(1046, 212)
        Me.gbSiblings.TabIndex = 39
        Me.gbSiblings.TabStop = False
        Me.gbSiblings.Text = "Siblings"
        '
        'gbSiblingsPossible
        '
        Me.gbSiblingsPossible.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbSiblingsPossible.Controls.Add(Me.Button5)
        Me.gbSiblingsPossible.Controls.Add(Me.chkSiblingLimit)
        Me.gbSiblingsPossible.Controls.Add(Me.clbSiblings)
        Me.gbSiblingsPossible.Controls.Add(Me.butAddSiblings)
        Me.gbSiblingsPossible.Location = New System.Drawing.Point(374, 7)
        Me.gbSiblingsPossible.Name = "gbSiblingsPossible"
        Me.gbSiblingsPossible.Size = New System.Drawing.Size(668, 199)
        Me.gbSiblingsPossible.TabIndex = 2
        Me.gbSiblingsPossible.TabStop = False
        Me.gbSiblingsPossible.Text = " "
        Me.gbSiblingsPossible.Visible = False
        '
        'Button5
        '
        Me.Button5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button5.Location = New System.Drawing.Point(538, 163)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(128, 36)
        Me.Button5.TabIndex = 3
        Me.Button5.Text = "Cancel"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'chkSiblingLimit
        '
        Me.chkSiblingLimit.Checked = True
        Me.chkSiblingLimit.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSiblingLimit.Location = New System.Drawing.Point(6, 13)
        Me.chkSiblingLimit.Name = "chkSiblingLimit"
        Me.chkSiblingLimit.Size = New System.Drawing.Size(145, 47)
        Me.chkSiblingLimit.TabIndex = 2
        Me.chkSiblingLimit.Text = "Limit List to Same Surname"
        Me.chkSiblingLimit.UseVisualStyleBackColor = True
        '
        'clbSiblings
        '
        Me.clbSiblings.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.clbSiblings.CheckOnClick = True
        Me.clbSiblings.FormattingEnabled = True
        Me.clbSiblings.IntegralHeight = False
        Me.clbSiblings.Location = New System.Drawing.Point(157, 20)
        Me.clbSiblings.Name = "clbSiblings"
        Me.clbSiblings.Size = New System.Drawing.Size(375, 179)
        Me.clbSiblings.TabIndex = 0
        '
        'butAddSiblings
        '
        Me.butAddSiblings.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.butAddSiblings.Location = New System.Drawing.Point(0, 164)
        Me.butAddSiblings.Name = "butAddSiblings"
        Me.butAddSiblings.Size = New System.Drawing.Size(150, 35)
        Me.butAddSiblings.TabIndex = 1
        Me.butAddSiblings.Text = "Add Siblings"
        Me.butAddSiblings.UseVisualStyleBackColor = True
        '
        'butSiblingRemove
        '
        Me.butSiblingRemove.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.butSiblingRemove.Location = New System.Drawing.Point(282, 170)
        Me.butSiblingRemove.Name = "butSiblingRemove"
        Me.butSiblingRemove.Size = New System.Drawing.Size(86, 36)
        Me.butSiblingRemove.TabIndex = 3
        Me.butSiblingRemove.Text = "Remove Sibling"
        Me.butSiblingRemove.UseVisualStyleBackColor = True
        '
        'dgvSiblings
        '
        Me.dgvSiblings.AllowUserToAddRows = False
        Me.dgvSiblings.AllowUserToDeleteRows = False
        Me.dgvSiblings.AllowUserToResizeColumns = False
        Me.dgvSiblings.AllowUserToResizeRows = False
        Me.dgvSiblings.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dgvSiblings.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvSiblings.ColumnHeadersHeight = 22
        Me.dgvSiblings.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvSiblings.Location = New System.Drawing.Point(6, 27)
        Me.dgvSiblings.Name = "dgvSiblings"
        Me.dgvSiblings.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.dgvSiblings.Size = New System.Drawing.Size(270, 179)
        Me.dgvSiblings.TabIndex = 0
        '
        'butSiblingsShow
        '
        Me.butSiblingsShow.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.butSiblingsShow.Location = New System.Drawing.Point(282, 27)
        Me.butSiblingsShow.Name = "butSiblingsShow"
        Me.butSiblingsShow.Size = New System.Drawing.Size(86, 137)
        Me.butSiblingsShow.TabIndex = 1
        Me.butSiblingsShow.Text = "Edit Siblings"
        Me.butSiblingsShow.UseVisualStyleBackColor = True
        '
        'gbForm
        '
        Me.gbForm.Controls.Add(Me.txtForm1)
        Me.gbForm.Controls.Add(Me.txtFR)
        Me.gbForm.Controls.Add(Me.txtFT)
        Me.gbForm.Controls.Add(Me.Label11)
        Me.gbForm.Controls.Add(Me.txtForm2)
        Me.gbForm.Controls.Add(Me.Label9)
        Me.gbForm.Controls.Add(Me.Label8)
        Me.gbForm.Controls.Add(Me.Label10)
        Me.gbForm.Location = New System.Drawing.Point(8, 332)
        Me.gbForm.Name = "gbForm"
        Me.gbForm.Size = New System.Drawing.Size(649, 73)
        Me.gbForm.TabIndex = 38
        Me.gbForm.TabStop = False
        Me.gbForm.Text = "Form Details"
        '
        'txtForm1
        '
        Me.txtForm1.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.txtForm1.Location = New System.Drawing.Point(65, 18)
        Me.txtForm1.Margin = New System.Windows.Forms.Padding(2)
        Me.txtForm1.Name = "txtForm1"
        Me.txtForm1.Size = New System.Drawing.Size(189, 22)
        Me.txtForm1.TabIndex = 1
        Me.txtForm1.Tag = "RegistrationGroup"
        '
        'txtFR
        '
        Me.txtFR.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFR.Enabled = False
        Me.txtFR.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.txtFR.Location = New System.Drawing.Point(346, 41)
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
    End Sub

End Class
