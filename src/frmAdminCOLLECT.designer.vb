Partial Class frmAdminCOLLECT
    Inherits SAForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.tabCOLLECT = New System.Windows.Forms.TabControl()
        Me.tbHeader = New System.Windows.Forms.TabPage()
        Me.lblProgress = New System.Windows.Forms.Label()
        Me.pbrCollect = New System.Windows.Forms.ProgressBar()
        Me.butSummary = New System.Windows.Forms.Button()
        Me.butCOLLECT = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.chkSchool = New System.Windows.Forms.CheckBox()
        Me.chkPupil = New System.Windows.Forms.CheckBox()
        Me.cmbTerm = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dtpRefDate = New System.Windows.Forms.DateTimePicker()
        Me.dtpMessageDateTime = New System.Windows.Forms.DateTimePicker()
        Me.txtMessageNo = New System.Windows.Forms.TextBox()
        Me.txtYear = New System.Windows.Forms.TextBox()
        Me.txtEstab = New System.Windows.Forms.TextBox()
        Me.txtMessageName = New System.Windows.Forms.TextBox()
        Me.txtLA = New System.Windows.Forms.TextBox()
        Me.tbSchool = New System.Windows.Forms.TabPage()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tbAppeals = New System.Windows.Forms.TabPage()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.txtAppealsRejected = New System.Windows.Forms.TextBox()
        Me.txtAppealsUpheld = New System.Windows.Forms.TextBox()
        Me.txtAppealsHeard = New System.Windows.Forms.TextBox()
        Me.txtAppealsWithdrawn = New System.Windows.Forms.TextBox()
        Me.txtAppealsLodged = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.tbClasses = New System.Windows.Forms.TabPage()
        Me.chkClassLock = New System.Windows.Forms.CheckBox()
        Me.butAddClasses = New System.Windows.Forms.Button()
        Me.butClassDelete = New System.Windows.Forms.Button()
        Me.butClassAdd = New System.Windows.Forms.Button()
        Me.cmbDays = New System.Windows.Forms.ComboBox()
        Me.cmbPeriods = New System.Windows.Forms.ComboBox()
        Me.cmbActivity = New System.Windows.Forms.ComboBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.TextBox15 = New System.Windows.Forms.TextBox()
        Me.TextBox14 = New System.Windows.Forms.TextBox()
        Me.TextBox13 = New System.Windows.Forms.TextBox()
        Me.TextBox12 = New System.Windows.Forms.TextBox()
        Me.txtGuestPupils = New System.Windows.Forms.TextBox()
        Me.txtHomePupils = New System.Windows.Forms.TextBox()
        Me.txtYeargroup = New System.Windows.Forms.TextBox()
        Me.txtSupport = New System.Windows.Forms.TextBox()
        Me.txtTeachers = New System.Windows.Forms.TextBox()
        Me.txtClass = New System.Windows.Forms.TextBox()
        Me.grdClasses = New System.Windows.Forms.DataGridView()
        Me.tbCharacteristics = New System.Windows.Forms.TabPage()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.cmbGenderSixth = New System.Windows.Forms.ComboBox()
        Me.txtSchoolName = New System.Windows.Forms.TextBox()
        Me.cmbPLASCSpec2 = New System.Windows.Forms.ComboBox()
        Me.cmbPLASCSpec1 = New System.Windows.Forms.ComboBox()
        Me.cmbGenderMain = New System.Windows.Forms.ComboBox()
        Me.txtAddress1 = New System.Windows.Forms.TextBox()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.txtAddress2 = New System.Windows.Forms.TextBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.txtAddress3 = New System.Windows.Forms.TextBox()
        Me.txtYearsTo = New System.Windows.Forms.TextBox()
        Me.txtTown = New System.Windows.Forms.TextBox()
        Me.txtYearsFrom = New System.Windows.Forms.TextBox()
        Me.txtCounty = New System.Windows.Forms.TextBox()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.txtPostcode = New System.Windows.Forms.TextBox()
        Me.txtGovernance = New System.Windows.Forms.TextBox()
        Me.txtSchoolType = New System.Windows.Forms.TextBox()
        Me.txtIntake = New System.Windows.Forms.TextBox()
        Me.txtPhase = New System.Windows.Forms.TextBox()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.txtPhoneNo = New System.Windows.Forms.TextBox()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.tbReconciliation = New System.Windows.Forms.TabPage()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.TextBox45 = New System.Windows.Forms.TextBox()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.txtStaffNotTeaching = New System.Windows.Forms.TextBox()
        Me.txtStaffAtOtherSchool = New System.Windows.Forms.TextBox()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.txtStudentNotInClass = New System.Windows.Forms.Label()
        Me.Label85 = New System.Windows.Forms.Label()
        Me.Label84 = New System.Windows.Forms.Label()
        Me.Label83 = New System.Windows.Forms.Label()
        Me.Label82 = New System.Windows.Forms.Label()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.txtStaffTotal = New System.Windows.Forms.TextBox()
        Me.txtStaffSchoolTotal = New System.Windows.Forms.TextBox()
        Me.TextBox35 = New System.Windows.Forms.TextBox()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.txtStaffSubTotal2 = New System.Windows.Forms.TextBox()
        Me.txtStudentTotal = New System.Windows.Forms.TextBox()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.txtStaffOtherSchool = New System.Windows.Forms.TextBox()
        Me.txtStudentPT = New System.Windows.Forms.TextBox()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.txtStaffSubTotal = New System.Windows.Forms.TextBox()
        Me.txtStudentFECollege = New System.Windows.Forms.TextBox()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.txtStudentWorkExp = New System.Windows.Forms.Label()
        Me.txtStaffPTNotIn = New System.Windows.Forms.TextBox()
        Me.TextBox31 = New System.Windows.Forms.TextBox()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.txtStudentOtherSchool = New System.Windows.Forms.TextBox()
        Me.txtStudentPS = New System.Windows.Forms.TextBox()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.tbMisc = New System.Windows.Forms.TabPage()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.clbExtended = New System.Windows.Forms.CheckedListBox()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.txtFSM = New System.Windows.Forms.TextBox()
        Me.Label90 = New System.Windows.Forms.Label()
        Me.txtSessions = New System.Windows.Forms.TextBox()
        Me.Label89 = New System.Windows.Forms.Label()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.Label88 = New System.Windows.Forms.Label()
        Me.Label87 = New System.Windows.Forms.Label()
        Me.txtTeachersICT = New System.Windows.Forms.TextBox()
        Me.txtWhiteboards = New System.Windows.Forms.TextBox()
        Me.Label86 = New System.Windows.Forms.Label()
        Me.txtComputers = New System.Windows.Forms.TextBox()
        Me.tbPupil = New System.Windows.Forms.TabPage()
        Me.tbPupils = New System.Windows.Forms.TabControl()
        Me.tbLA = New System.Windows.Forms.TabPage()
        Me.tbExclusions = New System.Windows.Forms.TabPage()
        Me.chkShowAll = New System.Windows.Forms.CheckBox()
        Me.chkExclusionLock = New System.Windows.Forms.CheckBox()
        Me.butExRemove = New System.Windows.Forms.Button()
        Me.butExAdd = New System.Windows.Forms.Button()
        Me.chkExInCare = New System.Windows.Forms.CheckBox()
        Me.txtExSEN = New System.Windows.Forms.TextBox()
        Me.txtExSessions = New System.Windows.Forms.TextBox()
        Me.dtpExStart = New System.Windows.Forms.DateTimePicker()
        Me.Label98 = New System.Windows.Forms.Label()
        Me.Label93 = New System.Windows.Forms.Label()
        Me.Label97 = New System.Windows.Forms.Label()
        Me.Label96 = New System.Windows.Forms.Label()
        Me.Label95 = New System.Windows.Forms.Label()
        Me.Label92 = New System.Windows.Forms.Label()
        Me.Label94 = New System.Windows.Forms.Label()
        Me.Label91 = New System.Windows.Forms.Label()
        Me.cmbExForename = New System.Windows.Forms.ComboBox()
        Me.cmbExclusionReason = New System.Windows.Forms.ComboBox()
        Me.cmbExclusionCategory = New System.Windows.Forms.ComboBox()
        Me.cmbExSurname = New System.Windows.Forms.ComboBox()
        Me.cmbExForm = New System.Windows.Forms.ComboBox()
        Me.dgvExclusions = New System.Windows.Forms.DataGridView()
        Me.tbGeneral = New System.Windows.Forms.TabPage()
        Me.tbLAs = New System.Windows.Forms.TabPage()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label109 = New System.Windows.Forms.Label()
        Me.Label108 = New System.Windows.Forms.Label()
        Me.Label107 = New System.Windows.Forms.Label()
        Me.Label106 = New System.Windows.Forms.Label()
        Me.Label105 = New System.Windows.Forms.Label()
        Me.Label104 = New System.Windows.Forms.Label()
        Me.Label103 = New System.Windows.Forms.Label()
        Me.Label102 = New System.Windows.Forms.Label()
        Me.Label101 = New System.Windows.Forms.Label()
        Me.Label100 = New System.Windows.Forms.Label()
        Me.Label99 = New System.Windows.Forms.Label()
        Me.TextBox64 = New System.Windows.Forms.TextBox()
        Me.TextBox63 = New System.Windows.Forms.TextBox()
        Me.TextBox62 = New System.Windows.Forms.TextBox()
        Me.TextBox61 = New System.Windows.Forms.TextBox()
        Me.TextBox60 = New System.Windows.Forms.TextBox()
        Me.TextBox59 = New System.Windows.Forms.TextBox()
        Me.TextBox58 = New System.Windows.Forms.TextBox()
        Me.TextBox57 = New System.Windows.Forms.TextBox()
        Me.TextBox56 = New System.Windows.Forms.TextBox()
        Me.TextBox55 = New System.Windows.Forms.TextBox()
        Me.TextBox54 = New System.Windows.Forms.TextBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.RadioButton6 = New System.Windows.Forms.RadioButton()
        Me.RadioButton5 = New System.Windows.Forms.RadioButton()
        Me.RadioButton4 = New System.Windows.Forms.RadioButton()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.CheckBox7 = New System.Windows.Forms.CheckBox()
        Me.CheckBox6 = New System.Windows.Forms.CheckBox()
        Me.CheckBox5 = New System.Windows.Forms.CheckBox()
        Me.CheckBox4 = New System.Windows.Forms.CheckBox()
        Me.CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.tvLAs = New System.Windows.Forms.TreeView()
        Me.tbDates = New System.Windows.Forms.TabPage()
        Me.dtpAtt2To = New System.Windows.Forms.DateTimePicker()
        Me.dtpAtt2From = New System.Windows.Forms.DateTimePicker()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.txtExclusionDescription = New System.Windows.Forms.TextBox()
        Me.dtpFSMTo = New System.Windows.Forms.DateTimePicker()
        Me.dtpLSTo = New System.Windows.Forms.DateTimePicker()
        Me.dtpExTo = New System.Windows.Forms.DateTimePicker()
        Me.dtpLATo = New System.Windows.Forms.DateTimePicker()
        Me.dtpAttTo = New System.Windows.Forms.DateTimePicker()
        Me.dtpFSMFrom = New System.Windows.Forms.DateTimePicker()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.dtpLSFrom = New System.Windows.Forms.DateTimePicker()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.dtpExFrom = New System.Windows.Forms.DateTimePicker()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.dtpLAFrom = New System.Windows.Forms.DateTimePicker()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.dtpAttFrom = New System.Windows.Forms.DateTimePicker()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.PlascCD = New System.Windows.Forms.SaveFileDialog()
        Me.tabCOLLECT.SuspendLayout()
        Me.tbHeader.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.tbSchool.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.tbAppeals.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.tbClasses.SuspendLayout()
        CType(Me.grdClasses, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbCharacteristics.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.tbReconciliation.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.tbMisc.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.tbPupil.SuspendLayout()
        Me.tbPupils.SuspendLayout()
        Me.tbExclusions.SuspendLayout()
        CType(Me.dgvExclusions, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbLAs.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.tbDates.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabCOLLECT
        '
        Me.tabCOLLECT.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tabCOLLECT.Controls.Add(Me.tbHeader)
        Me.tabCOLLECT.Controls.Add(Me.tbSchool)
        Me.tabCOLLECT.Controls.Add(Me.tbPupil)
        Me.tabCOLLECT.Controls.Add(Me.tbLAs)
        Me.tabCOLLECT.Controls.Add(Me.tbDates)
        Me.tabCOLLECT.Location = New System.Drawing.Point(12, 12)
        Me.tabCOLLECT.Name = "tabCOLLECT"
        Me.tabCOLLECT.SelectedIndex = 0
        Me.tabCOLLECT.Size = New System.Drawing.Size(1272, 832)
        Me.tabCOLLECT.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        Me.tabCOLLECT.TabIndex = 0
        '
        'tbHeader
        '
        Me.tbHeader.Controls.Add(Me.lblProgress)
        Me.tbHeader.Controls.Add(Me.pbrCollect)
        Me.tbHeader.Controls.Add(Me.butSummary)
        Me.tbHeader.Controls.Add(Me.butCOLLECT)
        Me.tbHeader.Controls.Add(Me.GroupBox1)
        Me.tbHeader.Location = New System.Drawing.Point(4, 26)
        Me.tbHeader.Name = "tbHeader"
        Me.tbHeader.Padding = New System.Windows.Forms.Padding(3)
        Me.tbHeader.Size = New System.Drawing.Size(1264, 802)
        Me.tbHeader.TabIndex = 0
        Me.tbHeader.Text = "Header Info"
        Me.tbHeader.UseVisualStyleBackColor = True
        '
        'lblProgress
        '
        Me.lblProgress.Location = New System.Drawing.Point(7, 204)
        Me.lblProgress.Name = "lblProgress"
        Me.lblProgress.Size = New System.Drawing.Size(483, 33)
        Me.lblProgress.TabIndex = 2
        Me.lblProgress.Text = "Ready"
        Me.lblProgress.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pbrCollect
        '
        Me.pbrCollect.Location = New System.Drawing.Point(11, 164)
        Me.pbrCollect.Name = "pbrCollect"
        Me.pbrCollect.Size = New System.Drawing.Size(479, 37)
        Me.pbrCollect.TabIndex = 1
        '
        'butSummary
        '
        Me.butSummary.Location = New System.Drawing.Point(734, 161)
        Me.butSummary.Name = "butSummary"
        Me.butSummary.Size = New System.Drawing.Size(224, 41)
        Me.butSummary.TabIndex = 4
        Me.butSummary.Text = "Produce Summary"
        Me.butSummary.UseVisualStyleBackColor = True
        '
        'butCOLLECT
        '
        Me.butCOLLECT.Location = New System.Drawing.Point(510, 161)
        Me.butCOLLECT.Name = "butCOLLECT"
        Me.butCOLLECT.Size = New System.Drawing.Size(218, 41)
        Me.butCOLLECT.TabIndex = 3
        Me.butCOLLECT.Text = "Produce Return"
        Me.butCOLLECT.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.GroupBox12)
        Me.GroupBox1.Controls.Add(Me.cmbTerm)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.dtpRefDate)
        Me.GroupBox1.Controls.Add(Me.dtpMessageDateTime)
        Me.GroupBox1.Controls.Add(Me.txtMessageNo)
        Me.GroupBox1.Controls.Add(Me.txtYear)
        Me.GroupBox1.Controls.Add(Me.txtEstab)
        Me.GroupBox1.Controls.Add(Me.txtMessageName)
        Me.GroupBox1.Controls.Add(Me.txtLA)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1256, 149)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Header Data"
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.chkSchool)
        Me.GroupBox12.Controls.Add(Me.chkPupil)
        Me.GroupBox12.Location = New System.Drawing.Point(960, 27)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(160, 109)
        Me.GroupBox12.TabIndex = 11
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "Return Type"
        '
        'chkSchool
        '
        Me.chkSchool.AutoSize = True
        Me.chkSchool.Checked = True
        Me.chkSchool.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSchool.Location = New System.Drawing.Point(26, 41)
        Me.chkSchool.Name = "chkSchool"
        Me.chkSchool.Size = New System.Drawing.Size(74, 21)
        Me.chkSchool.TabIndex = 0
        Me.chkSchool.Text = "School"
        Me.chkSchool.UseVisualStyleBackColor = True
        '
        'chkPupil
        '
        Me.chkPupil.AutoSize = True
        Me.chkPupil.Checked = True
        Me.chkPupil.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPupil.Location = New System.Drawing.Point(26, 71)
        Me.chkPupil.Name = "chkPupil"
        Me.chkPupil.Size = New System.Drawing.Size(59, 21)
        Me.chkPupil.TabIndex = 1
        Me.chkPupil.Text = "Pupil"
        Me.chkPupil.UseVisualStyleBackColor = True
        '
        'cmbTerm
        '
        Me.cmbTerm.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTerm.FormattingEnabled = True
        Me.cmbTerm.Items.AddRange(New Object() {"SPR", "SUM", "AUT"})
        Me.cmbTerm.Location = New System.Drawing.Point(484, 31)
        Me.cmbTerm.Name = "cmbTerm"
        Me.cmbTerm.Size = New System.Drawing.Size(121, 25)
        Me.cmbTerm.TabIndex = 5
        Me.cmbTerm.Tag = "Term"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(555, 112)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(115, 17)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "Reference Date"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(595, 72)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(75, 17)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "Serial No."
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(611, 34)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(38, 17)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Year"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(416, 34)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(42, 17)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Term"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(181, 34)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(107, 17)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Establishment"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(6, 111)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(112, 17)
        Me.Label8.TabIndex = 2
        Me.Label8.Text = "Message Name"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 72)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(175, 17)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "Message Date and Time"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 34)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(67, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "LA Code"
        '
        'dtpRefDate
        '
        Me.dtpRefDate.CustomFormat = "dd/MMM/yyyy HH:mm"
        Me.dtpRefDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpRefDate.Location = New System.Drawing.Point(728, 107)
        Me.dtpRefDate.Name = "dtpRefDate"
        Me.dtpRefDate.Size = New System.Drawing.Size(201, 24)
        Me.dtpRefDate.TabIndex = 10
        Me.dtpRefDate.Tag = "ReferenceDate"
        '
        'dtpMessageDateTime
        '
        Me.dtpMessageDateTime.CustomFormat = "dd/MMM/yyyy HH:mm"
        Me.dtpMessageDateTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpMessageDateTime.Location = New System.Drawing.Point(263, 70)
        Me.dtpMessageDateTime.Name = "dtpMessageDateTime"
        Me.dtpMessageDateTime.Size = New System.Drawing.Size(313, 24)
        Me.dtpMessageDateTime.TabIndex = 6
        Me.dtpMessageDateTime.Tag = "MessageDateTime"
        '
        'txtMessageNo
        '
        Me.txtMessageNo.Location = New System.Drawing.Point(714, 69)
        Me.txtMessageNo.Name = "txtMessageNo"
        Me.txtMessageNo.Size = New System.Drawing.Size(69, 24)
        Me.txtMessageNo.TabIndex = 9
        Me.txtMessageNo.Tag = "MessageNo"
        '
        'txtYear
        '
        Me.txtYear.Location = New System.Drawing.Point(673, 31)
        Me.txtYear.Name = "txtYear"
        Me.txtYear.Size = New System.Drawing.Size(69, 24)
        Me.txtYear.TabIndex = 8
        Me.txtYear.Tag = "Year"
        '
        'txtEstab
        '
        Me.txtEstab.Location = New System.Drawing.Point(341, 31)
        Me.txtEstab.Name = "txtEstab"
        Me.txtEstab.Size = New System.Drawing.Size(69, 24)
        Me.txtEstab.TabIndex = 4
        Me.txtEstab.Tag = "Estab"
        '
        'txtMessageName
        '
        Me.txtMessageName.Location = New System.Drawing.Point(170, 108)
        Me.txtMessageName.Name = "txtMessageName"
        Me.txtMessageName.Size = New System.Drawing.Size(379, 24)
        Me.txtMessageName.TabIndex = 7
        Me.txtMessageName.Tag = "MessageName"
        '
        'txtLA
        '
        Me.txtLA.Location = New System.Drawing.Point(106, 31)
        Me.txtLA.Name = "txtLA"
        Me.txtLA.Size = New System.Drawing.Size(69, 24)
        Me.txtLA.TabIndex = 3
        Me.txtLA.Tag = "LEA"
        '
        'tbSchool
        '
        Me.tbSchool.Controls.Add(Me.TabControl1)
        Me.tbSchool.Location = New System.Drawing.Point(4, 22)
        Me.tbSchool.Name = "tbSchool"
        Me.tbSchool.Padding = New System.Windows.Forms.Padding(3)
        Me.tbSchool.Size = New System.Drawing.Size(1264, 806)
        Me.tbSchool.TabIndex = 1
        Me.tbSchool.Text = "School Data"
        Me.tbSchool.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Appearance = System.Windows.Forms.TabAppearance.Buttons
        Me.TabControl1.Controls.Add(Me.tbAppeals)
        Me.TabControl1.Controls.Add(Me.tbClasses)
        Me.TabControl1.Controls.Add(Me.tbCharacteristics)
        Me.TabControl1.Controls.Add(Me.tbReconciliation)
        Me.TabControl1.Controls.Add(Me.tbMisc)
        Me.TabControl1.Location = New System.Drawing.Point(6, 6)
        Me.TabControl1.Multiline = True
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1252, 743)
        Me.TabControl1.TabIndex = 0
        '
        'tbAppeals
        '
        Me.tbAppeals.Controls.Add(Me.GroupBox5)
        Me.tbAppeals.Location = New System.Drawing.Point(4, 29)
        Me.tbAppeals.Name = "tbAppeals"
        Me.tbAppeals.Padding = New System.Windows.Forms.Padding(3)
        Me.tbAppeals.Size = New System.Drawing.Size(1244, 710)
        Me.tbAppeals.TabIndex = 0
        Me.tbAppeals.Text = "Appeals"
        Me.tbAppeals.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label34)
        Me.GroupBox5.Controls.Add(Me.Label33)
        Me.GroupBox5.Controls.Add(Me.Label32)
        Me.GroupBox5.Controls.Add(Me.Label31)
        Me.GroupBox5.Controls.Add(Me.Label30)
        Me.GroupBox5.Controls.Add(Me.txtAppealsRejected)
        Me.GroupBox5.Controls.Add(Me.txtAppealsUpheld)
        Me.GroupBox5.Controls.Add(Me.txtAppealsHeard)
        Me.GroupBox5.Controls.Add(Me.txtAppealsWithdrawn)
        Me.GroupBox5.Controls.Add(Me.txtAppealsLodged)
        Me.GroupBox5.Controls.Add(Me.Label29)
        Me.GroupBox5.Controls.Add(Me.Label28)
        Me.GroupBox5.Controls.Add(Me.Label27)
        Me.GroupBox5.Controls.Add(Me.Label26)
        Me.GroupBox5.Controls.Add(Me.Label25)
        Me.GroupBox5.Location = New System.Drawing.Point(15, 12)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(536, 281)
        Me.GroupBox5.TabIndex = 0
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Appeals Details"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(340, 178)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(29, 17)
        Me.Label34.TabIndex = 14
        Me.Label34.Text = "(5)"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(340, 144)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(29, 17)
        Me.Label33.TabIndex = 11
        Me.Label33.Text = "(4)"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(340, 108)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(113, 17)
        Me.Label32.TabIndex = 8
        Me.Label32.Text = "(3) = (4) + (5)"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(340, 72)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(29, 17)
        Me.Label31.TabIndex = 5
        Me.Label31.Text = "(2)"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(340, 40)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(113, 17)
        Me.Label30.TabIndex = 2
        Me.Label30.Text = "(1) = (2) + (3)"
        '
        'txtAppealsRejected
        '
        Me.txtAppealsRejected.Location = New System.Drawing.Point(210, 175)
        Me.txtAppealsRejected.Name = "txtAppealsRejected"
        Me.txtAppealsRejected.Size = New System.Drawing.Size(102, 24)
        Me.txtAppealsRejected.TabIndex = 13
        Me.txtAppealsRejected.Tag = "AppealsRejected"
        '
        'txtAppealsUpheld
        '
        Me.txtAppealsUpheld.Location = New System.Drawing.Point(210, 141)
        Me.txtAppealsUpheld.Name = "txtAppealsUpheld"
        Me.txtAppealsUpheld.Size = New System.Drawing.Size(102, 24)
        Me.txtAppealsUpheld.TabIndex = 10
        Me.txtAppealsUpheld.Tag = "AppealsUpheld"
        '
        'txtAppealsHeard
        '
        Me.txtAppealsHeard.Location = New System.Drawing.Point(210, 105)
        Me.txtAppealsHeard.Name = "txtAppealsHeard"
        Me.txtAppealsHeard.Size = New System.Drawing.Size(102, 24)
        Me.txtAppealsHeard.TabIndex = 7
        Me.txtAppealsHeard.Tag = "AppealsHeard"
        '
        'txtAppealsWithdrawn
        '
        Me.txtAppealsWithdrawn.Location = New System.Drawing.Point(210, 69)
        Me.txtAppealsWithdrawn.Name = "txtAppealsWithdrawn"
        Me.txtAppealsWithdrawn.Size = New System.Drawing.Size(102, 24)
        Me.txtAppealsWithdrawn.TabIndex = 4
        Me.txtAppealsWithdrawn.Tag = "AppealsWithdrawn"
        '
        'txtAppealsLodged
        '
        Me.txtAppealsLodged.Location = New System.Drawing.Point(210, 37)
        Me.txtAppealsLodged.Name = "txtAppealsLodged"
        Me.txtAppealsLodged.Size = New System.Drawing.Size(102, 24)
        Me.txtAppealsLodged.TabIndex = 1
        Me.txtAppealsLodged.Tag = "AppealsLodged"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(18, 178)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(129, 17)
        Me.Label29.TabIndex = 12
        Me.Label29.Text = "Appeals Rejected"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(18, 144)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(116, 17)
        Me.Label28.TabIndex = 9
        Me.Label28.Text = "Appeals Upheld"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(18, 108)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(109, 17)
        Me.Label27.TabIndex = 6
        Me.Label27.Text = "Appeals Heard"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(18, 72)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(144, 17)
        Me.Label26.TabIndex = 3
        Me.Label26.Text = "Appeals Withdrawn"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(18, 40)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(120, 17)
        Me.Label25.TabIndex = 0
        Me.Label25.Text = "Appeals Lodged"
        '
        'tbClasses
        '
        Me.tbClasses.Controls.Add(Me.chkClassLock)
        Me.tbClasses.Controls.Add(Me.butAddClasses)
        Me.tbClasses.Controls.Add(Me.butClassDelete)
        Me.tbClasses.Controls.Add(Me.butClassAdd)
        Me.tbClasses.Controls.Add(Me.cmbDays)
        Me.tbClasses.Controls.Add(Me.cmbPeriods)
        Me.tbClasses.Controls.Add(Me.cmbActivity)
        Me.tbClasses.Controls.Add(Me.Label44)
        Me.tbClasses.Controls.Add(Me.Label42)
        Me.tbClasses.Controls.Add(Me.Label43)
        Me.tbClasses.Controls.Add(Me.Label48)
        Me.tbClasses.Controls.Add(Me.Label47)
        Me.tbClasses.Controls.Add(Me.Label46)
        Me.tbClasses.Controls.Add(Me.Label45)
        Me.tbClasses.Controls.Add(Me.Label41)
        Me.tbClasses.Controls.Add(Me.Label40)
        Me.tbClasses.Controls.Add(Me.Label39)
        Me.tbClasses.Controls.Add(Me.Label38)
        Me.tbClasses.Controls.Add(Me.Label37)
        Me.tbClasses.Controls.Add(Me.Label36)
        Me.tbClasses.Controls.Add(Me.TextBox15)
        Me.tbClasses.Controls.Add(Me.TextBox14)
        Me.tbClasses.Controls.Add(Me.TextBox13)
        Me.tbClasses.Controls.Add(Me.TextBox12)
        Me.tbClasses.Controls.Add(Me.txtGuestPupils)
        Me.tbClasses.Controls.Add(Me.txtHomePupils)
        Me.tbClasses.Controls.Add(Me.txtYeargroup)
        Me.tbClasses.Controls.Add(Me.txtSupport)
        Me.tbClasses.Controls.Add(Me.txtTeachers)
        Me.tbClasses.Controls.Add(Me.txtClass)
        Me.tbClasses.Controls.Add(Me.grdClasses)
        Me.tbClasses.Location = New System.Drawing.Point(4, 25)
        Me.tbClasses.Name = "tbClasses"
        Me.tbClasses.Padding = New System.Windows.Forms.Padding(3)
        Me.tbClasses.Size = New System.Drawing.Size(1244, 714)
        Me.tbClasses.TabIndex = 2
        Me.tbClasses.Text = "Classes"
        Me.tbClasses.UseVisualStyleBackColor = True
        '
        'chkClassLock
        '
        Me.chkClassLock.AutoSize = True
        Me.chkClassLock.Checked = True
        Me.chkClassLock.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkClassLock.Location = New System.Drawing.Point(189, 321)
        Me.chkClassLock.Name = "chkClassLock"
        Me.chkClassLock.Size = New System.Drawing.Size(76, 21)
        Me.chkClassLock.TabIndex = 9
        Me.chkClassLock.Text = "Locked"
        Me.chkClassLock.UseVisualStyleBackColor = True
        '
        'butAddClasses
        '
        Me.butAddClasses.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.butAddClasses.Location = New System.Drawing.Point(9, 683)
        Me.butAddClasses.Name = "butAddClasses"
        Me.butAddClasses.Size = New System.Drawing.Size(243, 28)
        Me.butAddClasses.TabIndex = 4
        Me.butAddClasses.Text = "Add Classes to Grid"
        Me.butAddClasses.UseVisualStyleBackColor = True
        '
        'butClassDelete
        '
        Me.butClassDelete.Enabled = False
        Me.butClassDelete.Location = New System.Drawing.Point(189, 287)
        Me.butClassDelete.Name = "butClassDelete"
        Me.butClassDelete.Size = New System.Drawing.Size(98, 28)
        Me.butClassDelete.TabIndex = 8
        Me.butClassDelete.Text = "Delete"
        Me.butClassDelete.UseVisualStyleBackColor = True
        '
        'butClassAdd
        '
        Me.butClassAdd.Location = New System.Drawing.Point(189, 219)
        Me.butClassAdd.Name = "butClassAdd"
        Me.butClassAdd.Size = New System.Drawing.Size(98, 28)
        Me.butClassAdd.TabIndex = 7
        Me.butClassAdd.Text = "Add New"
        Me.butClassAdd.UseVisualStyleBackColor = True
        '
        'cmbDays
        '
        Me.cmbDays.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmbDays.FormattingEnabled = True
        Me.cmbDays.Location = New System.Drawing.Point(122, 623)
        Me.cmbDays.Name = "cmbDays"
        Me.cmbDays.Size = New System.Drawing.Size(165, 25)
        Me.cmbDays.TabIndex = 3
        '
        'cmbPeriods
        '
        Me.cmbPeriods.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmbPeriods.FormattingEnabled = True
        Me.cmbPeriods.Location = New System.Drawing.Point(145, 654)
        Me.cmbPeriods.Name = "cmbPeriods"
        Me.cmbPeriods.Size = New System.Drawing.Size(142, 25)
        Me.cmbPeriods.TabIndex = 3
        '
        'cmbActivity
        '
        Me.cmbActivity.FormattingEnabled = True
        Me.cmbActivity.Location = New System.Drawing.Point(114, 129)
        Me.cmbActivity.Name = "cmbActivity"
        Me.cmbActivity.Size = New System.Drawing.Size(173, 25)
        Me.cmbActivity.TabIndex = 4
        '
        'Label44
        '
        Me.Label44.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(6, 626)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(91, 17)
        Me.Label44.TabIndex = 2
        Me.Label44.Text = "Sample Day"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(6, 192)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(95, 17)
        Me.Label42.TabIndex = 2
        Me.Label42.Text = "Guest Pupils"
        '
        'Label43
        '
        Me.Label43.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(6, 657)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(107, 17)
        Me.Label43.TabIndex = 2
        Me.Label43.Text = "Sample Period"
        '
        'Label48
        '
        Me.Label48.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(892, 687)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(125, 17)
        Me.Label48.TabIndex = 2
        Me.Label48.Text = "Guest Pupil Total"
        '
        'Label47
        '
        Me.Label47.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(663, 687)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(123, 17)
        Me.Label47.TabIndex = 2
        Me.Label47.Text = "Home Pupil Total"
        '
        'Label46
        '
        Me.Label46.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(463, 687)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(104, 17)
        Me.Label46.TabIndex = 2
        Me.Label46.Text = "Support Total"
        '
        'Label45
        '
        Me.Label45.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(258, 687)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(107, 17)
        Me.Label45.TabIndex = 2
        Me.Label45.Text = "Teachers Total"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(6, 162)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(93, 17)
        Me.Label41.TabIndex = 2
        Me.Label41.Text = "Home Pupils"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(6, 132)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(59, 17)
        Me.Label40.TabIndex = 2
        Me.Label40.Text = "Activity"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(6, 102)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(87, 17)
        Me.Label39.TabIndex = 2
        Me.Label39.Text = "Year Group"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(6, 72)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(66, 17)
        Me.Label38.TabIndex = 2
        Me.Label38.Text = "Support"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(6, 42)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(69, 17)
        Me.Label37.TabIndex = 2
        Me.Label37.Text = "Teachers"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(6, 12)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(86, 17)
        Me.Label36.TabIndex = 2
        Me.Label36.Text = "Class Code"
        '
        'TextBox15
        '
        Me.TextBox15.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TextBox15.Location = New System.Drawing.Point(1054, 683)
        Me.TextBox15.Name = "TextBox15"
        Me.TextBox15.Size = New System.Drawing.Size(58, 24)
        Me.TextBox15.TabIndex = 1
        '
        'TextBox14
        '
        Me.TextBox14.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TextBox14.Location = New System.Drawing.Point(825, 683)
        Me.TextBox14.Name = "TextBox14"
        Me.TextBox14.Size = New System.Drawing.Size(58, 24)
        Me.TextBox14.TabIndex = 1
        '
        'TextBox13
        '
        Me.TextBox13.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TextBox13.Location = New System.Drawing.Point(596, 683)
        Me.TextBox13.Name = "TextBox13"
        Me.TextBox13.Size = New System.Drawing.Size(58, 24)
        Me.TextBox13.TabIndex = 1
        '
        'TextBox12
        '
        Me.TextBox12.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TextBox12.Location = New System.Drawing.Point(396, 683)
        Me.TextBox12.Name = "TextBox12"
        Me.TextBox12.Size = New System.Drawing.Size(58, 24)
        Me.TextBox12.TabIndex = 1
        '
        'txtGuestPupils
        '
        Me.txtGuestPupils.Location = New System.Drawing.Point(189, 189)
        Me.txtGuestPupils.Name = "txtGuestPupils"
        Me.txtGuestPupils.Size = New System.Drawing.Size(98, 24)
        Me.txtGuestPupils.TabIndex = 6
        '
        'txtHomePupils
        '
        Me.txtHomePupils.Location = New System.Drawing.Point(189, 159)
        Me.txtHomePupils.Name = "txtHomePupils"
        Me.txtHomePupils.Size = New System.Drawing.Size(98, 24)
        Me.txtHomePupils.TabIndex = 5
        '
        'txtYeargroup
        '
        Me.txtYeargroup.Location = New System.Drawing.Point(189, 99)
        Me.txtYeargroup.Name = "txtYeargroup"
        Me.txtYeargroup.Size = New System.Drawing.Size(98, 24)
        Me.txtYeargroup.TabIndex = 3
        '
        'txtSupport
        '
        Me.txtSupport.Location = New System.Drawing.Point(189, 69)
        Me.txtSupport.Name = "txtSupport"
        Me.txtSupport.Size = New System.Drawing.Size(98, 24)
        Me.txtSupport.TabIndex = 2
        '
        'txtTeachers
        '
        Me.txtTeachers.Location = New System.Drawing.Point(189, 39)
        Me.txtTeachers.Name = "txtTeachers"
        Me.txtTeachers.Size = New System.Drawing.Size(98, 24)
        Me.txtTeachers.TabIndex = 1
        '
        'txtClass
        '
        Me.txtClass.Location = New System.Drawing.Point(114, 9)
        Me.txtClass.Name = "txtClass"
        Me.txtClass.Size = New System.Drawing.Size(173, 24)
        Me.txtClass.TabIndex = 0
        '
        'grdClasses
        '
        Me.grdClasses.AllowUserToAddRows = False
        Me.grdClasses.AllowUserToDeleteRows = False
        Me.grdClasses.AllowUserToResizeRows = False
        Me.grdClasses.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdClasses.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.grdClasses.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdClasses.Location = New System.Drawing.Point(293, 9)
        Me.grdClasses.Name = "grdClasses"
        Me.grdClasses.RowTemplate.Height = 24
        Me.grdClasses.Size = New System.Drawing.Size(945, 670)
        Me.grdClasses.TabIndex = 10
        '
        'tbCharacteristics
        '
        Me.tbCharacteristics.Controls.Add(Me.GroupBox6)
        Me.tbCharacteristics.Location = New System.Drawing.Point(4, 25)
        Me.tbCharacteristics.Name = "tbCharacteristics"
        Me.tbCharacteristics.Padding = New System.Windows.Forms.Padding(3)
        Me.tbCharacteristics.Size = New System.Drawing.Size(1244, 714)
        Me.tbCharacteristics.TabIndex = 3
        Me.tbCharacteristics.Text = "Characteristics"
        Me.tbCharacteristics.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Label49)
        Me.GroupBox6.Controls.Add(Me.cmbGenderSixth)
        Me.GroupBox6.Controls.Add(Me.txtSchoolName)
        Me.GroupBox6.Controls.Add(Me.cmbPLASCSpec2)
        Me.GroupBox6.Controls.Add(Me.cmbPLASCSpec1)
        Me.GroupBox6.Controls.Add(Me.cmbGenderMain)
        Me.GroupBox6.Controls.Add(Me.txtAddress1)
        Me.GroupBox6.Controls.Add(Me.Label53)
        Me.GroupBox6.Controls.Add(Me.txtAddress2)
        Me.GroupBox6.Controls.Add(Me.Label52)
        Me.GroupBox6.Controls.Add(Me.txtAddress3)
        Me.GroupBox6.Controls.Add(Me.txtYearsTo)
        Me.GroupBox6.Controls.Add(Me.txtTown)
        Me.GroupBox6.Controls.Add(Me.txtYearsFrom)
        Me.GroupBox6.Controls.Add(Me.txtCounty)
        Me.GroupBox6.Controls.Add(Me.Label61)
        Me.GroupBox6.Controls.Add(Me.Label51)
        Me.GroupBox6.Controls.Add(Me.txtPostcode)
        Me.GroupBox6.Controls.Add(Me.txtGovernance)
        Me.GroupBox6.Controls.Add(Me.txtSchoolType)
        Me.GroupBox6.Controls.Add(Me.txtIntake)
        Me.GroupBox6.Controls.Add(Me.txtPhase)
        Me.GroupBox6.Controls.Add(Me.Label63)
        Me.GroupBox6.Controls.Add(Me.Label55)
        Me.GroupBox6.Controls.Add(Me.txtPhoneNo)
        Me.GroupBox6.Controls.Add(Me.Label56)
        Me.GroupBox6.Controls.Add(Me.txtEmail)
        Me.GroupBox6.Controls.Add(Me.Label62)
        Me.GroupBox6.Controls.Add(Me.Label59)
        Me.GroupBox6.Controls.Add(Me.Label60)
        Me.GroupBox6.Controls.Add(Me.Label54)
        Me.GroupBox6.Controls.Add(Me.Label50)
        Me.GroupBox6.Controls.Add(Me.Label58)
        Me.GroupBox6.Controls.Add(Me.Label57)
        Me.GroupBox6.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(851, 271)
        Me.GroupBox6.TabIndex = 10
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Characteristics"
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(6, 23)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(99, 17)
        Me.Label49.TabIndex = 4
        Me.Label49.Text = "School Name"
        '
        'cmbGenderSixth
        '
        Me.cmbGenderSixth.FormattingEnabled = True
        Me.cmbGenderSixth.Location = New System.Drawing.Point(441, 91)
        Me.cmbGenderSixth.Name = "cmbGenderSixth"
        Me.cmbGenderSixth.Size = New System.Drawing.Size(61, 25)
        Me.cmbGenderSixth.TabIndex = 7
        Me.cmbGenderSixth.Tag = "GenderSixth"
        '
        'txtSchoolName
        '
        Me.txtSchoolName.Location = New System.Drawing.Point(134, 20)
        Me.txtSchoolName.Name = "txtSchoolName"
        Me.txtSchoolName.Size = New System.Drawing.Size(311, 24)
        Me.txtSchoolName.TabIndex = 0
        Me.txtSchoolName.Tag = "SchoolName"
        '
        'cmbPLASCSpec2
        '
        Me.cmbPLASCSpec2.FormattingEnabled = True
        Me.cmbPLASCSpec2.Location = New System.Drawing.Point(384, 163)
        Me.cmbPLASCSpec2.Name = "cmbPLASCSpec2"
        Me.cmbPLASCSpec2.Size = New System.Drawing.Size(197, 25)
        Me.cmbPLASCSpec2.TabIndex = 9
        Me.cmbPLASCSpec2.Tag = "Spec2"
        '
        'cmbPLASCSpec1
        '
        Me.cmbPLASCSpec1.FormattingEnabled = True
        Me.cmbPLASCSpec1.Location = New System.Drawing.Point(384, 127)
        Me.cmbPLASCSpec1.Name = "cmbPLASCSpec1"
        Me.cmbPLASCSpec1.Size = New System.Drawing.Size(197, 25)
        Me.cmbPLASCSpec1.TabIndex = 8
        Me.cmbPLASCSpec1.Tag = "Spec1"
        '
        'cmbGenderMain
        '
        Me.cmbGenderMain.FormattingEnabled = True
        Me.cmbGenderMain.Location = New System.Drawing.Point(441, 55)
        Me.cmbGenderMain.Name = "cmbGenderMain"
        Me.cmbGenderMain.Size = New System.Drawing.Size(61, 25)
        Me.cmbGenderMain.TabIndex = 6
        Me.cmbGenderMain.Tag = "GenderMain"
        '
        'txtAddress1
        '
        Me.txtAddress1.Location = New System.Drawing.Point(635, 20)
        Me.txtAddress1.Name = "txtAddress1"
        Me.txtAddress1.Size = New System.Drawing.Size(200, 24)
        Me.txtAddress1.TabIndex = 14
        Me.txtAddress1.Tag = "Address1"
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(112, 131)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(24, 17)
        Me.Label53.TabIndex = 3
        Me.Label53.Text = "To"
        '
        'txtAddress2
        '
        Me.txtAddress2.Location = New System.Drawing.Point(635, 55)
        Me.txtAddress2.Name = "txtAddress2"
        Me.txtAddress2.Size = New System.Drawing.Size(200, 24)
        Me.txtAddress2.TabIndex = 15
        Me.txtAddress2.Tag = "Address2"
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(6, 131)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(46, 17)
        Me.Label52.TabIndex = 8
        Me.Label52.Text = "Years"
        '
        'txtAddress3
        '
        Me.txtAddress3.Location = New System.Drawing.Point(635, 91)
        Me.txtAddress3.Name = "txtAddress3"
        Me.txtAddress3.Size = New System.Drawing.Size(200, 24)
        Me.txtAddress3.TabIndex = 16
        Me.txtAddress3.Tag = "Address3"
        '
        'txtYearsTo
        '
        Me.txtYearsTo.Location = New System.Drawing.Point(150, 127)
        Me.txtYearsTo.Name = "txtYearsTo"
        Me.txtYearsTo.Size = New System.Drawing.Size(30, 24)
        Me.txtYearsTo.TabIndex = 7
        Me.txtYearsTo.Tag = "YearsTo"
        '
        'txtTown
        '
        Me.txtTown.Location = New System.Drawing.Point(635, 127)
        Me.txtTown.Name = "txtTown"
        Me.txtTown.Size = New System.Drawing.Size(200, 24)
        Me.txtTown.TabIndex = 17
        Me.txtTown.Tag = "Town"
        '
        'txtYearsFrom
        '
        Me.txtYearsFrom.Location = New System.Drawing.Point(71, 127)
        Me.txtYearsFrom.Name = "txtYearsFrom"
        Me.txtYearsFrom.Size = New System.Drawing.Size(30, 24)
        Me.txtYearsFrom.TabIndex = 7
        Me.txtYearsFrom.Tag = "YearsFrom"
        '
        'txtCounty
        '
        Me.txtCounty.Location = New System.Drawing.Point(635, 163)
        Me.txtCounty.Name = "txtCounty"
        Me.txtCounty.Size = New System.Drawing.Size(200, 24)
        Me.txtCounty.TabIndex = 18
        Me.txtCounty.Tag = "County"
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Location = New System.Drawing.Point(412, 238)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(91, 17)
        Me.Label61.TabIndex = 11
        Me.Label61.Text = "Governance"
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(6, 95)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(93, 17)
        Me.Label51.TabIndex = 6
        Me.Label51.Text = "School Type"
        '
        'txtPostcode
        '
        Me.txtPostcode.Location = New System.Drawing.Point(695, 199)
        Me.txtPostcode.Name = "txtPostcode"
        Me.txtPostcode.Size = New System.Drawing.Size(140, 24)
        Me.txtPostcode.TabIndex = 19
        Me.txtPostcode.Tag = "Postcode"
        '
        'txtGovernance
        '
        Me.txtGovernance.Location = New System.Drawing.Point(525, 234)
        Me.txtGovernance.Name = "txtGovernance"
        Me.txtGovernance.Size = New System.Drawing.Size(41, 24)
        Me.txtGovernance.TabIndex = 13
        Me.txtGovernance.Tag = "Governance"
        '
        'txtSchoolType
        '
        Me.txtSchoolType.Location = New System.Drawing.Point(134, 91)
        Me.txtSchoolType.Name = "txtSchoolType"
        Me.txtSchoolType.Size = New System.Drawing.Size(41, 24)
        Me.txtSchoolType.TabIndex = 2
        Me.txtSchoolType.Tag = "SchoolType"
        '
        'txtIntake
        '
        Me.txtIntake.Location = New System.Drawing.Point(525, 199)
        Me.txtIntake.Name = "txtIntake"
        Me.txtIntake.Size = New System.Drawing.Size(41, 24)
        Me.txtIntake.TabIndex = 12
        Me.txtIntake.Tag = "Intake"
        '
        'txtPhase
        '
        Me.txtPhase.Location = New System.Drawing.Point(134, 55)
        Me.txtPhase.Name = "txtPhase"
        Me.txtPhase.Size = New System.Drawing.Size(41, 24)
        Me.txtPhase.TabIndex = 1
        Me.txtPhase.Tag = "Phase"
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Location = New System.Drawing.Point(593, 203)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(72, 17)
        Me.Label63.TabIndex = 4
        Me.Label63.Text = "Postcode"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(551, 24)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(66, 17)
        Me.Label55.TabIndex = 4
        Me.Label55.Text = "Address"
        '
        'txtPhoneNo
        '
        Me.txtPhoneNo.Location = New System.Drawing.Point(119, 163)
        Me.txtPhoneNo.Name = "txtPhoneNo"
        Me.txtPhoneNo.Size = New System.Drawing.Size(124, 24)
        Me.txtPhoneNo.TabIndex = 4
        Me.txtPhoneNo.Tag = "Phone"
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(190, 95)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(161, 17)
        Me.Label56.TabIndex = 4
        Me.Label56.Text = "Gender of Sixth Form"
        '
        'txtEmail
        '
        Me.txtEmail.Location = New System.Drawing.Point(119, 199)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(232, 24)
        Me.txtEmail.TabIndex = 5
        Me.txtEmail.Tag = "Email"
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Location = New System.Drawing.Point(257, 167)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(94, 17)
        Me.Label62.TabIndex = 4
        Me.Label62.Text = "Specialism 2"
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Location = New System.Drawing.Point(257, 131)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(94, 17)
        Me.Label59.TabIndex = 4
        Me.Label59.Text = "Specialism 1"
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(412, 203)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(52, 17)
        Me.Label60.TabIndex = 10
        Me.Label60.Text = "Intake"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(190, 59)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(173, 17)
        Me.Label54.TabIndex = 4
        Me.Label54.Text = "Gender of School Entry"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(6, 59)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(49, 17)
        Me.Label50.TabIndex = 4
        Me.Label50.Text = "Phase"
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(9, 203)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(44, 17)
        Me.Label58.TabIndex = 4
        Me.Label58.Text = "Email"
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(9, 167)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(75, 17)
        Me.Label57.TabIndex = 4
        Me.Label57.Text = "Phone No"
        '
        'tbReconciliation
        '
        Me.tbReconciliation.Controls.Add(Me.GroupBox7)
        Me.tbReconciliation.Location = New System.Drawing.Point(4, 25)
        Me.tbReconciliation.Name = "tbReconciliation"
        Me.tbReconciliation.Padding = New System.Windows.Forms.Padding(3)
        Me.tbReconciliation.Size = New System.Drawing.Size(1244, 714)
        Me.tbReconciliation.TabIndex = 5
        Me.tbReconciliation.Text = "Reconciliation"
        Me.tbReconciliation.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.GroupBox8)
        Me.GroupBox7.Controls.Add(Me.Label78)
        Me.GroupBox7.Controls.Add(Me.Label77)
        Me.GroupBox7.Controls.Add(Me.txtStudentNotInClass)
        Me.GroupBox7.Controls.Add(Me.Label85)
        Me.GroupBox7.Controls.Add(Me.Label84)
        Me.GroupBox7.Controls.Add(Me.Label83)
        Me.GroupBox7.Controls.Add(Me.Label82)
        Me.GroupBox7.Controls.Add(Me.Label81)
        Me.GroupBox7.Controls.Add(Me.txtStaffTotal)
        Me.GroupBox7.Controls.Add(Me.txtStaffSchoolTotal)
        Me.GroupBox7.Controls.Add(Me.TextBox35)
        Me.GroupBox7.Controls.Add(Me.Label80)
        Me.GroupBox7.Controls.Add(Me.Label75)
        Me.GroupBox7.Controls.Add(Me.Label67)
        Me.GroupBox7.Controls.Add(Me.txtStaffSubTotal2)
        Me.GroupBox7.Controls.Add(Me.txtStudentTotal)
        Me.GroupBox7.Controls.Add(Me.Label74)
        Me.GroupBox7.Controls.Add(Me.Label66)
        Me.GroupBox7.Controls.Add(Me.txtStaffOtherSchool)
        Me.GroupBox7.Controls.Add(Me.txtStudentPT)
        Me.GroupBox7.Controls.Add(Me.Label73)
        Me.GroupBox7.Controls.Add(Me.Label65)
        Me.GroupBox7.Controls.Add(Me.txtStaffSubTotal)
        Me.GroupBox7.Controls.Add(Me.txtStudentFECollege)
        Me.GroupBox7.Controls.Add(Me.Label72)
        Me.GroupBox7.Controls.Add(Me.txtStudentWorkExp)
        Me.GroupBox7.Controls.Add(Me.txtStaffPTNotIn)
        Me.GroupBox7.Controls.Add(Me.TextBox31)
        Me.GroupBox7.Controls.Add(Me.Label71)
        Me.GroupBox7.Controls.Add(Me.Label68)
        Me.GroupBox7.Controls.Add(Me.txtStudentOtherSchool)
        Me.GroupBox7.Controls.Add(Me.txtStudentPS)
        Me.GroupBox7.Controls.Add(Me.Label70)
        Me.GroupBox7.Controls.Add(Me.Label76)
        Me.GroupBox7.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(934, 315)
        Me.GroupBox7.TabIndex = 0
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Reconciliation"
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.TextBox45)
        Me.GroupBox8.Controls.Add(Me.Label79)
        Me.GroupBox8.Controls.Add(Me.txtStaffNotTeaching)
        Me.GroupBox8.Controls.Add(Me.txtStaffAtOtherSchool)
        Me.GroupBox8.Location = New System.Drawing.Point(662, 6)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(229, 72)
        Me.GroupBox8.TabIndex = 7
        Me.GroupBox8.TabStop = False
        '
        'TextBox45
        '
        Me.TextBox45.Location = New System.Drawing.Point(170, 27)
        Me.TextBox45.Name = "TextBox45"
        Me.TextBox45.Size = New System.Drawing.Size(41, 24)
        Me.TextBox45.TabIndex = 5
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.Location = New System.Drawing.Point(101, 30)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(63, 17)
        Me.Label79.TabIndex = 6
        Me.Label79.Text = "Must = "
        '
        'txtStaffNotTeaching
        '
        Me.txtStaffNotTeaching.Location = New System.Drawing.Point(5, 13)
        Me.txtStaffNotTeaching.Name = "txtStaffNotTeaching"
        Me.txtStaffNotTeaching.Size = New System.Drawing.Size(41, 24)
        Me.txtStaffNotTeaching.TabIndex = 0
        '
        'txtStaffAtOtherSchool
        '
        Me.txtStaffAtOtherSchool.Location = New System.Drawing.Point(5, 43)
        Me.txtStaffAtOtherSchool.Name = "txtStaffAtOtherSchool"
        Me.txtStaffAtOtherSchool.Size = New System.Drawing.Size(41, 24)
        Me.txtStaffAtOtherSchool.TabIndex = 1
        '
        'Label78
        '
        Me.Label78.Location = New System.Drawing.Point(257, 198)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(122, 40)
        Me.Label78.TabIndex = 6
        Me.Label78.Text = "These must match"
        '
        'Label77
        '
        Me.Label77.Location = New System.Drawing.Point(416, 244)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(227, 56)
        Me.Label77.TabIndex = 6
        Me.Label77.Text = "Teaching Staff Total from Staff Information Screen"
        '
        'txtStudentNotInClass
        '
        Me.txtStudentNotInClass.AutoSize = True
        Me.txtStudentNotInClass.Location = New System.Drawing.Point(9, 221)
        Me.txtStudentNotInClass.Name = "txtStudentNotInClass"
        Me.txtStudentNotInClass.Size = New System.Drawing.Size(132, 17)
        Me.txtStudentNotInClass.TabIndex = 6
        Me.txtStudentNotInClass.Text = "Total Not In Class"
        '
        'Label85
        '
        Me.Label85.AutoSize = True
        Me.Label85.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label85.Location = New System.Drawing.Point(640, 158)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(15, 18)
        Me.Label85.TabIndex = 13
        Me.Label85.Text = "-"
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label84.Location = New System.Drawing.Point(636, 118)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(21, 18)
        Me.Label84.TabIndex = 6
        Me.Label84.Text = "="
        '
        'Label83
        '
        Me.Label83.AutoSize = True
        Me.Label83.Location = New System.Drawing.Point(638, 83)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(19, 17)
        Me.Label83.TabIndex = 9
        Me.Label83.Text = "+"
        '
        'Label82
        '
        Me.Label82.AutoSize = True
        Me.Label82.Location = New System.Drawing.Point(638, 53)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(19, 17)
        Me.Label82.TabIndex = 6
        Me.Label82.Text = "+"
        '
        'Label81
        '
        Me.Label81.AutoSize = True
        Me.Label81.Font = New System.Drawing.Font("Verdana", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label81.Location = New System.Drawing.Point(637, 198)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(20, 17)
        Me.Label81.TabIndex = 6
        Me.Label81.Text = "="
        '
        'txtStaffTotal
        '
        Me.txtStaffTotal.Location = New System.Drawing.Point(857, 221)
        Me.txtStaffTotal.Name = "txtStaffTotal"
        Me.txtStaffTotal.Size = New System.Drawing.Size(41, 24)
        Me.txtStaffTotal.TabIndex = 17
        '
        'txtStaffSchoolTotal
        '
        Me.txtStaffSchoolTotal.Location = New System.Drawing.Point(667, 257)
        Me.txtStaffSchoolTotal.Name = "txtStaffSchoolTotal"
        Me.txtStaffSchoolTotal.Size = New System.Drawing.Size(41, 24)
        Me.txtStaffSchoolTotal.TabIndex = 16
        '
        'TextBox35
        '
        Me.TextBox35.Location = New System.Drawing.Point(197, 218)
        Me.TextBox35.Name = "TextBox35"
        Me.TextBox35.Size = New System.Drawing.Size(41, 24)
        Me.TextBox35.TabIndex = 6
        '
        'Label80
        '
        Me.Label80.Location = New System.Drawing.Point(763, 221)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(103, 91)
        Me.Label80.TabIndex = 6
        Me.Label80.Text = "must = Teaching Staff from System"
        '
        'Label75
        '
        Me.Label75.Font = New System.Drawing.Font("Verdana", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label75.Location = New System.Drawing.Point(416, 191)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(204, 47)
        Me.Label75.TabIndex = 6
        Me.Label75.Text = "must = Home staff - staff in Class"
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Location = New System.Drawing.Point(9, 191)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(90, 17)
        Me.Label67.TabIndex = 6
        Me.Label67.Text = "Total Above"
        '
        'txtStaffSubTotal2
        '
        Me.txtStaffSubTotal2.Font = New System.Drawing.Font("Verdana", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStaffSubTotal2.Location = New System.Drawing.Point(667, 195)
        Me.txtStaffSubTotal2.Name = "txtStaffSubTotal2"
        Me.txtStaffSubTotal2.Size = New System.Drawing.Size(41, 24)
        Me.txtStaffSubTotal2.TabIndex = 15
        '
        'txtStudentTotal
        '
        Me.txtStudentTotal.Location = New System.Drawing.Point(197, 188)
        Me.txtStudentTotal.Name = "txtStudentTotal"
        Me.txtStudentTotal.Size = New System.Drawing.Size(41, 24)
        Me.txtStudentTotal.TabIndex = 5
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Location = New System.Drawing.Point(416, 161)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(170, 17)
        Me.Label74.TabIndex = 6
        Me.Label74.Text = "Other School's Present"
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Location = New System.Drawing.Point(9, 146)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(122, 17)
        Me.Label66.TabIndex = 6
        Me.Label66.Text = "Part-time Not In"
        '
        'txtStaffOtherSchool
        '
        Me.txtStaffOtherSchool.Location = New System.Drawing.Point(667, 155)
        Me.txtStaffOtherSchool.Name = "txtStaffOtherSchool"
        Me.txtStaffOtherSchool.Size = New System.Drawing.Size(41, 24)
        Me.txtStaffOtherSchool.TabIndex = 14
        '
        'txtStudentPT
        '
        Me.txtStudentPT.Location = New System.Drawing.Point(197, 142)
        Me.txtStudentPT.Name = "txtStudentPT"
        Me.txtStudentPT.Size = New System.Drawing.Size(41, 24)
        Me.txtStudentPT.TabIndex = 4
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label73.Location = New System.Drawing.Point(416, 118)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(106, 18)
        Me.Label73.TabIndex = 6
        Me.Label73.Text = "Total Above"
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Location = New System.Drawing.Point(9, 114)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(101, 17)
        Me.Label65.TabIndex = 6
        Me.Label65.Text = "At FE College"
        '
        'txtStaffSubTotal
        '
        Me.txtStaffSubTotal.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStaffSubTotal.Location = New System.Drawing.Point(667, 115)
        Me.txtStaffSubTotal.Name = "txtStaffSubTotal"
        Me.txtStaffSubTotal.Size = New System.Drawing.Size(41, 26)
        Me.txtStaffSubTotal.TabIndex = 11
        '
        'txtStudentFECollege
        '
        Me.txtStudentFECollege.Location = New System.Drawing.Point(197, 110)
        Me.txtStudentFECollege.Name = "txtStudentFECollege"
        Me.txtStudentFECollege.Size = New System.Drawing.Size(41, 24)
        Me.txtStudentFECollege.TabIndex = 3
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Location = New System.Drawing.Point(416, 83)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(175, 17)
        Me.Label72.TabIndex = 6
        Me.Label72.Text = "Part Time Not In School"
        '
        'txtStudentWorkExp
        '
        Me.txtStudentWorkExp.AutoSize = True
        Me.txtStudentWorkExp.Location = New System.Drawing.Point(9, 83)
        Me.txtStudentWorkExp.Name = "txtStudentWorkExp"
        Me.txtStudentWorkExp.Size = New System.Drawing.Size(147, 17)
        Me.txtStudentWorkExp.TabIndex = 6
        Me.txtStudentWorkExp.Text = "At Work Experience"
        '
        'txtStaffPTNotIn
        '
        Me.txtStaffPTNotIn.Location = New System.Drawing.Point(667, 83)
        Me.txtStaffPTNotIn.Name = "txtStaffPTNotIn"
        Me.txtStaffPTNotIn.Size = New System.Drawing.Size(41, 24)
        Me.txtStaffPTNotIn.TabIndex = 10
        '
        'TextBox31
        '
        Me.TextBox31.Location = New System.Drawing.Point(197, 79)
        Me.TextBox31.Name = "TextBox31"
        Me.TextBox31.Size = New System.Drawing.Size(41, 24)
        Me.TextBox31.TabIndex = 2
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Location = New System.Drawing.Point(416, 53)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(138, 17)
        Me.Label71.TabIndex = 6
        Me.Label71.Text = "At Another School"
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Location = New System.Drawing.Point(9, 53)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(138, 17)
        Me.Label68.TabIndex = 6
        Me.Label68.Text = "At Another School"
        '
        'txtStudentOtherSchool
        '
        Me.txtStudentOtherSchool.Location = New System.Drawing.Point(197, 49)
        Me.txtStudentOtherSchool.Name = "txtStudentOtherSchool"
        Me.txtStudentOtherSchool.Size = New System.Drawing.Size(41, 24)
        Me.txtStudentOtherSchool.TabIndex = 1
        '
        'txtStudentPS
        '
        Me.txtStudentPS.Location = New System.Drawing.Point(197, 19)
        Me.txtStudentPS.Name = "txtStudentPS"
        Me.txtStudentPS.Size = New System.Drawing.Size(41, 24)
        Me.txtStudentPS.TabIndex = 0
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Location = New System.Drawing.Point(416, 23)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(98, 17)
        Me.Label70.TabIndex = 4
        Me.Label70.Text = "Not Teaching"
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.Location = New System.Drawing.Point(9, 23)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(121, 17)
        Me.Label76.TabIndex = 4
        Me.Label76.Text = "In Private Study"
        '
        'tbMisc
        '
        Me.tbMisc.Controls.Add(Me.GroupBox11)
        Me.tbMisc.Controls.Add(Me.GroupBox10)
        Me.tbMisc.Controls.Add(Me.GroupBox9)
        Me.tbMisc.Location = New System.Drawing.Point(4, 25)
        Me.tbMisc.Name = "tbMisc"
        Me.tbMisc.Padding = New System.Windows.Forms.Padding(3)
        Me.tbMisc.Size = New System.Drawing.Size(1244, 714)
        Me.tbMisc.TabIndex = 4
        Me.tbMisc.Text = "Miscellaneous"
        Me.tbMisc.UseVisualStyleBackColor = True
        '
        'GroupBox11
        '
        Me.GroupBox11.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox11.Controls.Add(Me.clbExtended)
        Me.GroupBox11.Location = New System.Drawing.Point(312, 6)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(916, 702)
        Me.GroupBox11.TabIndex = 6
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Extended Services"
        '
        'clbExtended
        '
        Me.clbExtended.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.clbExtended.FormattingEnabled = True
        Me.clbExtended.Location = New System.Drawing.Point(14, 29)
        Me.clbExtended.Name = "clbExtended"
        Me.clbExtended.Size = New System.Drawing.Size(887, 270)
        Me.clbExtended.TabIndex = 0
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.txtFSM)
        Me.GroupBox10.Controls.Add(Me.Label90)
        Me.GroupBox10.Controls.Add(Me.txtSessions)
        Me.GroupBox10.Controls.Add(Me.Label89)
        Me.GroupBox10.Location = New System.Drawing.Point(3, 126)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(303, 111)
        Me.GroupBox10.TabIndex = 5
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Other"
        '
        'txtFSM
        '
        Me.txtFSM.Location = New System.Drawing.Point(228, 53)
        Me.txtFSM.Name = "txtFSM"
        Me.txtFSM.Size = New System.Drawing.Size(54, 24)
        Me.txtFSM.TabIndex = 3
        Me.txtFSM.Tag = "FSMs"
        '
        'Label90
        '
        Me.Label90.AutoSize = True
        Me.Label90.Location = New System.Drawing.Point(9, 56)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(178, 17)
        Me.Label90.TabIndex = 4
        Me.Label90.Text = "Free School Meals Taken"
        '
        'txtSessions
        '
        Me.txtSessions.Location = New System.Drawing.Point(228, 23)
        Me.txtSessions.Name = "txtSessions"
        Me.txtSessions.Size = New System.Drawing.Size(54, 24)
        Me.txtSessions.TabIndex = 3
        Me.txtSessions.Tag = "AttendanceSessions"
        '
        'Label89
        '
        Me.Label89.AutoSize = True
        Me.Label89.Location = New System.Drawing.Point(17, 26)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(170, 17)
        Me.Label89.TabIndex = 4
        Me.Label89.Text = "Total Sessions Possible"
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.Label88)
        Me.GroupBox9.Controls.Add(Me.Label87)
        Me.GroupBox9.Controls.Add(Me.txtTeachersICT)
        Me.GroupBox9.Controls.Add(Me.txtWhiteboards)
        Me.GroupBox9.Controls.Add(Me.Label86)
        Me.GroupBox9.Controls.Add(Me.txtComputers)
        Me.GroupBox9.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(300, 114)
        Me.GroupBox9.TabIndex = 0
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "ICT"
        '
        'Label88
        '
        Me.Label88.AutoSize = True
        Me.Label88.Location = New System.Drawing.Point(43, 77)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(143, 17)
        Me.Label88.TabIndex = 4
        Me.Label88.Text = "Teacher ICT Access"
        '
        'Label87
        '
        Me.Label87.AutoSize = True
        Me.Label87.Location = New System.Drawing.Point(88, 50)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(98, 17)
        Me.Label87.TabIndex = 4
        Me.Label87.Text = "Whiteboards"
        '
        'txtTeachersICT
        '
        Me.txtTeachersICT.Location = New System.Drawing.Point(229, 77)
        Me.txtTeachersICT.Name = "txtTeachersICT"
        Me.txtTeachersICT.Size = New System.Drawing.Size(53, 24)
        Me.txtTeachersICT.TabIndex = 3
        Me.txtTeachersICT.Tag = "StaffICT"
        '
        'txtWhiteboards
        '
        Me.txtWhiteboards.Location = New System.Drawing.Point(229, 47)
        Me.txtWhiteboards.Name = "txtWhiteboards"
        Me.txtWhiteboards.Size = New System.Drawing.Size(53, 24)
        Me.txtWhiteboards.TabIndex = 3
        Me.txtWhiteboards.Tag = "Whiteboards"
        '
        'Label86
        '
        Me.Label86.AutoSize = True
        Me.Label86.Location = New System.Drawing.Point(100, 20)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(86, 17)
        Me.Label86.TabIndex = 4
        Me.Label86.Text = "Computers"
        '
        'txtComputers
        '
        Me.txtComputers.Location = New System.Drawing.Point(229, 17)
        Me.txtComputers.Name = "txtComputers"
        Me.txtComputers.Size = New System.Drawing.Size(53, 24)
        Me.txtComputers.TabIndex = 3
        Me.txtComputers.Tag = "Computers"
        '
        'tbPupil
        '
        Me.tbPupil.Controls.Add(Me.tbPupils)
        Me.tbPupil.Location = New System.Drawing.Point(4, 26)
        Me.tbPupil.Name = "tbPupil"
        Me.tbPupil.Size = New System.Drawing.Size(1264, 802)
        Me.tbPupil.TabIndex = 2
        Me.tbPupil.Text = "Pupil Data"
        Me.tbPupil.UseVisualStyleBackColor = True
        '
        'tbPupils
        '
        Me.tbPupils.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbPupils.Appearance = System.Windows.Forms.TabAppearance.Buttons
        Me.tbPupils.Controls.Add(Me.tbLA)
        Me.tbPupils.Controls.Add(Me.tbExclusions)
        Me.tbPupils.Controls.Add(Me.tbGeneral)
        Me.tbPupils.Location = New System.Drawing.Point(6, 6)
        Me.tbPupils.Multiline = True
        Me.tbPupils.Name = "tbPupils"
        Me.tbPupils.SelectedIndex = 0
        Me.tbPupils.Size = New System.Drawing.Size(1255, 758)
        Me.tbPupils.TabIndex = 1
        '
        'tbLA
        '
        Me.tbLA.Location = New System.Drawing.Point(4, 29)
        Me.tbLA.Name = "tbLA"
        Me.tbLA.Padding = New System.Windows.Forms.Padding(3)
        Me.tbLA.Size = New System.Drawing.Size(1247, 725)
        Me.tbLA.TabIndex = 2
        Me.tbLA.Text = "Learning Aims"
        Me.tbLA.UseVisualStyleBackColor = True
        '
        'tbExclusions
        '
        Me.tbExclusions.Controls.Add(Me.chkShowAll)
        Me.tbExclusions.Controls.Add(Me.chkExclusionLock)
        Me.tbExclusions.Controls.Add(Me.butExRemove)
        Me.tbExclusions.Controls.Add(Me.butExAdd)
        Me.tbExclusions.Controls.Add(Me.chkExInCare)
        Me.tbExclusions.Controls.Add(Me.txtExSEN)
        Me.tbExclusions.Controls.Add(Me.txtExSessions)
        Me.tbExclusions.Controls.Add(Me.dtpExStart)
        Me.tbExclusions.Controls.Add(Me.Label98)
        Me.tbExclusions.Controls.Add(Me.Label93)
        Me.tbExclusions.Controls.Add(Me.Label97)
        Me.tbExclusions.Controls.Add(Me.Label96)
        Me.tbExclusions.Controls.Add(Me.Label95)
        Me.tbExclusions.Controls.Add(Me.Label92)
        Me.tbExclusions.Controls.Add(Me.Label94)
        Me.tbExclusions.Controls.Add(Me.Label91)
        Me.tbExclusions.Controls.Add(Me.cmbExForename)
        Me.tbExclusions.Controls.Add(Me.cmbExclusionReason)
        Me.tbExclusions.Controls.Add(Me.cmbExclusionCategory)
        Me.tbExclusions.Controls.Add(Me.cmbExSurname)
        Me.tbExclusions.Controls.Add(Me.cmbExForm)
        Me.tbExclusions.Controls.Add(Me.dgvExclusions)
        Me.tbExclusions.Location = New System.Drawing.Point(4, 29)
        Me.tbExclusions.Name = "tbExclusions"
        Me.tbExclusions.Padding = New System.Windows.Forms.Padding(3)
        Me.tbExclusions.Size = New System.Drawing.Size(1247, 725)
        Me.tbExclusions.TabIndex = 3
        Me.tbExclusions.Text = "Exclusions"
        Me.tbExclusions.UseVisualStyleBackColor = True
        '
        'chkShowAll
        '
        Me.chkShowAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkShowAll.AutoSize = True
        Me.chkShowAll.Location = New System.Drawing.Point(1075, 22)
        Me.chkShowAll.Name = "chkShowAll"
        Me.chkShowAll.Size = New System.Drawing.Size(166, 21)
        Me.chkShowAll.TabIndex = 8
        Me.chkShowAll.Text = "Show All Exclusions"
        Me.chkShowAll.UseVisualStyleBackColor = True
        '
        'chkExclusionLock
        '
        Me.chkExclusionLock.AutoSize = True
        Me.chkExclusionLock.Checked = True
        Me.chkExclusionLock.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkExclusionLock.Location = New System.Drawing.Point(687, 111)
        Me.chkExclusionLock.Name = "chkExclusionLock"
        Me.chkExclusionLock.Size = New System.Drawing.Size(76, 21)
        Me.chkExclusionLock.TabIndex = 7
        Me.chkExclusionLock.Text = "Locked"
        Me.chkExclusionLock.UseVisualStyleBackColor = True
        '
        'butExRemove
        '
        Me.butExRemove.Enabled = False
        Me.butExRemove.Location = New System.Drawing.Point(687, 75)
        Me.butExRemove.Name = "butExRemove"
        Me.butExRemove.Size = New System.Drawing.Size(128, 33)
        Me.butExRemove.TabIndex = 6
        Me.butExRemove.Text = "Remove"
        Me.butExRemove.UseVisualStyleBackColor = True
        '
        'butExAdd
        '
        Me.butExAdd.Location = New System.Drawing.Point(687, 17)
        Me.butExAdd.Name = "butExAdd"
        Me.butExAdd.Size = New System.Drawing.Size(128, 33)
        Me.butExAdd.TabIndex = 6
        Me.butExAdd.Text = "Add"
        Me.butExAdd.UseVisualStyleBackColor = True
        '
        'chkExInCare
        '
        Me.chkExInCare.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkExInCare.Location = New System.Drawing.Point(6, 111)
        Me.chkExInCare.Name = "chkExInCare"
        Me.chkExInCare.Size = New System.Drawing.Size(183, 31)
        Me.chkExInCare.TabIndex = 5
        Me.chkExInCare.Text = "In Care"
        Me.chkExInCare.UseVisualStyleBackColor = True
        '
        'txtExSEN
        '
        Me.txtExSEN.Location = New System.Drawing.Point(140, 145)
        Me.txtExSEN.Name = "txtExSEN"
        Me.txtExSEN.Size = New System.Drawing.Size(81, 24)
        Me.txtExSEN.TabIndex = 4
        '
        'txtExSessions
        '
        Me.txtExSessions.Location = New System.Drawing.Point(457, 112)
        Me.txtExSessions.Name = "txtExSessions"
        Me.txtExSessions.Size = New System.Drawing.Size(85, 24)
        Me.txtExSessions.TabIndex = 4
        '
        'dtpExStart
        '
        Me.dtpExStart.Location = New System.Drawing.Point(457, 80)
        Me.dtpExStart.Name = "dtpExStart"
        Me.dtpExStart.Size = New System.Drawing.Size(205, 24)
        Me.dtpExStart.TabIndex = 3
        '
        'Label98
        '
        Me.Label98.AutoSize = True
        Me.Label98.Location = New System.Drawing.Point(6, 148)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(105, 17)
        Me.Label98.TabIndex = 2
        Me.Label98.Text = "SEN Provision"
        '
        'Label93
        '
        Me.Label93.AutoSize = True
        Me.Label93.Location = New System.Drawing.Point(6, 84)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(77, 17)
        Me.Label93.TabIndex = 2
        Me.Label93.Text = "Forename"
        '
        'Label97
        '
        Me.Label97.AutoSize = True
        Me.Label97.Location = New System.Drawing.Point(350, 116)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(71, 17)
        Me.Label97.TabIndex = 2
        Me.Label97.Text = "Sessions"
        '
        'Label96
        '
        Me.Label96.AutoSize = True
        Me.Label96.Location = New System.Drawing.Point(350, 84)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(82, 17)
        Me.Label96.TabIndex = 2
        Me.Label96.Text = "Start Date"
        '
        'Label95
        '
        Me.Label95.AutoSize = True
        Me.Label95.Location = New System.Drawing.Point(350, 53)
        Me.Label95.Name = "Label95"
        Me.Label95.Size = New System.Drawing.Size(60, 17)
        Me.Label95.TabIndex = 2
        Me.Label95.Text = "Reason"
        '
        'Label92
        '
        Me.Label92.AutoSize = True
        Me.Label92.Location = New System.Drawing.Point(6, 53)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(71, 17)
        Me.Label92.TabIndex = 2
        Me.Label92.Text = "Surname"
        '
        'Label94
        '
        Me.Label94.AutoSize = True
        Me.Label94.Location = New System.Drawing.Point(350, 21)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(72, 17)
        Me.Label94.TabIndex = 2
        Me.Label94.Text = "Category"
        '
        'Label91
        '
        Me.Label91.AutoSize = True
        Me.Label91.Location = New System.Drawing.Point(6, 21)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(44, 17)
        Me.Label91.TabIndex = 2
        Me.Label91.Text = "Form"
        '
        'cmbExForename
        '
        Me.cmbExForename.FormattingEnabled = True
        Me.cmbExForename.Location = New System.Drawing.Point(117, 80)
        Me.cmbExForename.Name = "cmbExForename"
        Me.cmbExForename.Size = New System.Drawing.Size(186, 25)
        Me.cmbExForename.TabIndex = 1
        '
        'cmbExclusionReason
        '
        Me.cmbExclusionReason.FormattingEnabled = True
        Me.cmbExclusionReason.Location = New System.Drawing.Point(457, 49)
        Me.cmbExclusionReason.Name = "cmbExclusionReason"
        Me.cmbExclusionReason.Size = New System.Drawing.Size(205, 25)
        Me.cmbExclusionReason.TabIndex = 1
        '
        'cmbExclusionCategory
        '
        Me.cmbExclusionCategory.FormattingEnabled = True
        Me.cmbExclusionCategory.Location = New System.Drawing.Point(457, 17)
        Me.cmbExclusionCategory.Name = "cmbExclusionCategory"
        Me.cmbExclusionCategory.Size = New System.Drawing.Size(205, 25)
        Me.cmbExclusionCategory.TabIndex = 1
        '
        'cmbExSurname
        '
        Me.cmbExSurname.FormattingEnabled = True
        Me.cmbExSurname.Location = New System.Drawing.Point(117, 49)
        Me.cmbExSurname.Name = "cmbExSurname"
        Me.cmbExSurname.Size = New System.Drawing.Size(186, 25)
        Me.cmbExSurname.TabIndex = 1
        '
        'cmbExForm
        '
        Me.cmbExForm.FormattingEnabled = True
        Me.cmbExForm.Location = New System.Drawing.Point(117, 17)
        Me.cmbExForm.Name = "cmbExForm"
        Me.cmbExForm.Size = New System.Drawing.Size(85, 25)
        Me.cmbExForm.TabIndex = 1
        '
        'dgvExclusions
        '
        Me.dgvExclusions.AllowUserToAddRows = False
        Me.dgvExclusions.AllowUserToDeleteRows = False
        Me.dgvExclusions.AllowUserToResizeRows = False
        Me.dgvExclusions.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvExclusions.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvExclusions.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvExclusions.Location = New System.Drawing.Point(6, 193)
        Me.dgvExclusions.Name = "dgvExclusions"
        Me.dgvExclusions.RowTemplate.Height = 24
        Me.dgvExclusions.Size = New System.Drawing.Size(1235, 526)
        Me.dgvExclusions.TabIndex = 0
        '
        'tbGeneral
        '
        Me.tbGeneral.Location = New System.Drawing.Point(4, 25)
        Me.tbGeneral.Name = "tbGeneral"
        Me.tbGeneral.Padding = New System.Windows.Forms.Padding(3)
        Me.tbGeneral.Size = New System.Drawing.Size(1247, 733)
        Me.tbGeneral.TabIndex = 4
        Me.tbGeneral.Text = "General"
        Me.tbGeneral.UseVisualStyleBackColor = True
        '
        'tbLAs
        '
        Me.tbLAs.Controls.Add(Me.GroupBox4)
        Me.tbLAs.Controls.Add(Me.GroupBox3)
        Me.tbLAs.Controls.Add(Me.GroupBox2)
        Me.tbLAs.Controls.Add(Me.tvLAs)
        Me.tbLAs.Location = New System.Drawing.Point(4, 22)
        Me.tbLAs.Name = "tbLAs"
        Me.tbLAs.Size = New System.Drawing.Size(1264, 806)
        Me.tbLAs.TabIndex = 3
        Me.tbLAs.Text = "Learning Aims"
        Me.tbLAs.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox4.Controls.Add(Me.Label109)
        Me.GroupBox4.Controls.Add(Me.Label108)
        Me.GroupBox4.Controls.Add(Me.Label107)
        Me.GroupBox4.Controls.Add(Me.Label106)
        Me.GroupBox4.Controls.Add(Me.Label105)
        Me.GroupBox4.Controls.Add(Me.Label104)
        Me.GroupBox4.Controls.Add(Me.Label103)
        Me.GroupBox4.Controls.Add(Me.Label102)
        Me.GroupBox4.Controls.Add(Me.Label101)
        Me.GroupBox4.Controls.Add(Me.Label100)
        Me.GroupBox4.Controls.Add(Me.Label99)
        Me.GroupBox4.Controls.Add(Me.TextBox64)
        Me.GroupBox4.Controls.Add(Me.TextBox63)
        Me.GroupBox4.Controls.Add(Me.TextBox62)
        Me.GroupBox4.Controls.Add(Me.TextBox61)
        Me.GroupBox4.Controls.Add(Me.TextBox60)
        Me.GroupBox4.Controls.Add(Me.TextBox59)
        Me.GroupBox4.Controls.Add(Me.TextBox58)
        Me.GroupBox4.Controls.Add(Me.TextBox57)
        Me.GroupBox4.Controls.Add(Me.TextBox56)
        Me.GroupBox4.Controls.Add(Me.TextBox55)
        Me.GroupBox4.Controls.Add(Me.TextBox54)
        Me.GroupBox4.Location = New System.Drawing.Point(521, 209)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(646, 468)
        Me.GroupBox4.TabIndex = 2
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Learning Aim Details"
        '
        'Label109
        '
        Me.Label109.AutoSize = True
        Me.Label109.Location = New System.Drawing.Point(7, 331)
        Me.Label109.Name = "Label109"
        Me.Label109.Size = New System.Drawing.Size(52, 17)
        Me.Label109.TabIndex = 1
        Me.Label109.Text = "Result"
        '
        'Label108
        '
        Me.Label108.AutoSize = True
        Me.Label108.Location = New System.Drawing.Point(7, 301)
        Me.Label108.Name = "Label108"
        Me.Label108.Size = New System.Drawing.Size(71, 17)
        Me.Label108.TabIndex = 1
        Me.Label108.Text = "Outcome"
        '
        'Label107
        '
        Me.Label107.AutoSize = True
        Me.Label107.Location = New System.Drawing.Point(7, 271)
        Me.Label107.Name = "Label107"
        Me.Label107.Size = New System.Drawing.Size(111, 17)
        Me.Label107.TabIndex = 1
        Me.Label107.Text = "Discount Code"
        '
        'Label106
        '
        Me.Label106.AutoSize = True
        Me.Label106.Location = New System.Drawing.Point(7, 241)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(99, 17)
        Me.Label106.TabIndex = 1
        Me.Label106.Text = "Learning Aim"
        '
        'Label105
        '
        Me.Label105.AutoSize = True
        Me.Label105.Location = New System.Drawing.Point(7, 211)
        Me.Label105.Name = "Label105"
        Me.Label105.Size = New System.Drawing.Size(121, 17)
        Me.Label105.TabIndex = 1
        Me.Label105.Text = "Actual End Date"
        '
        'Label104
        '
        Me.Label104.AutoSize = True
        Me.Label104.Location = New System.Drawing.Point(7, 181)
        Me.Label104.Name = "Label104"
        Me.Label104.Size = New System.Drawing.Size(132, 17)
        Me.Label104.TabIndex = 1
        Me.Label104.Text = "Planned End Date"
        '
        'Label103
        '
        Me.Label103.AutoSize = True
        Me.Label103.Location = New System.Drawing.Point(7, 151)
        Me.Label103.Name = "Label103"
        Me.Label103.Size = New System.Drawing.Size(99, 17)
        Me.Label103.TabIndex = 1
        Me.Label103.Text = "Date Started"
        '
        'Label102
        '
        Me.Label102.AutoSize = True
        Me.Label102.Location = New System.Drawing.Point(7, 121)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(55, 17)
        Me.Label102.TabIndex = 1
        Me.Label102.Text = "Status"
        '
        'Label101
        '
        Me.Label101.AutoSize = True
        Me.Label101.Location = New System.Drawing.Point(7, 91)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(41, 17)
        Me.Label101.TabIndex = 1
        Me.Label101.Text = "Type"
        '
        'Label100
        '
        Me.Label100.AutoSize = True
        Me.Label100.Location = New System.Drawing.Point(7, 61)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(92, 17)
        Me.Label100.TabIndex = 1
        Me.Label100.Text = "Qualification"
        '
        'Label99
        '
        Me.Label99.AutoSize = True
        Me.Label99.Location = New System.Drawing.Point(7, 31)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(47, 17)
        Me.Label99.TabIndex = 1
        Me.Label99.Text = "Name"
        '
        'TextBox64
        '
        Me.TextBox64.Location = New System.Drawing.Point(141, 328)
        Me.TextBox64.Name = "TextBox64"
        Me.TextBox64.Size = New System.Drawing.Size(90, 24)
        Me.TextBox64.TabIndex = 0
        '
        'TextBox63
        '
        Me.TextBox63.Location = New System.Drawing.Point(141, 298)
        Me.TextBox63.Name = "TextBox63"
        Me.TextBox63.Size = New System.Drawing.Size(90, 24)
        Me.TextBox63.TabIndex = 0
        '
        'TextBox62
        '
        Me.TextBox62.Location = New System.Drawing.Point(141, 268)
        Me.TextBox62.Name = "TextBox62"
        Me.TextBox62.Size = New System.Drawing.Size(90, 24)
        Me.TextBox62.TabIndex = 0
        '
        'TextBox61
        '
        Me.TextBox61.Location = New System.Drawing.Point(141, 238)
        Me.TextBox61.Name = "TextBox61"
        Me.TextBox61.Size = New System.Drawing.Size(182, 24)
        Me.TextBox61.TabIndex = 0
        '
        'TextBox60
        '
        Me.TextBox60.Location = New System.Drawing.Point(141, 208)
        Me.TextBox60.Name = "TextBox60"
        Me.TextBox60.Size = New System.Drawing.Size(90, 24)
        Me.TextBox60.TabIndex = 0
        '
        'TextBox59
        '
        Me.TextBox59.Location = New System.Drawing.Point(141, 178)
        Me.TextBox59.Name = "TextBox59"
        Me.TextBox59.Size = New System.Drawing.Size(90, 24)
        Me.TextBox59.TabIndex = 0
        '
        'TextBox58
        '
        Me.TextBox58.Location = New System.Drawing.Point(141, 148)
        Me.TextBox58.Name = "TextBox58"
        Me.TextBox58.Size = New System.Drawing.Size(90, 24)
        Me.TextBox58.TabIndex = 0
        '
        'TextBox57
        '
        Me.TextBox57.Location = New System.Drawing.Point(141, 118)
        Me.TextBox57.Name = "TextBox57"
        Me.TextBox57.Size = New System.Drawing.Size(90, 24)
        Me.TextBox57.TabIndex = 0
        '
        'TextBox56
        '
        Me.TextBox56.Location = New System.Drawing.Point(141, 88)
        Me.TextBox56.Name = "TextBox56"
        Me.TextBox56.Size = New System.Drawing.Size(182, 24)
        Me.TextBox56.TabIndex = 0
        '
        'TextBox55
        '
        Me.TextBox55.Location = New System.Drawing.Point(141, 58)
        Me.TextBox55.Name = "TextBox55"
        Me.TextBox55.Size = New System.Drawing.Size(396, 24)
        Me.TextBox55.TabIndex = 0
        '
        'TextBox54
        '
        Me.TextBox54.Location = New System.Drawing.Point(141, 28)
        Me.TextBox54.Name = "TextBox54"
        Me.TextBox54.Size = New System.Drawing.Size(396, 24)
        Me.TextBox54.TabIndex = 0
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.RadioButton6)
        Me.GroupBox3.Controls.Add(Me.RadioButton5)
        Me.GroupBox3.Controls.Add(Me.RadioButton4)
        Me.GroupBox3.Controls.Add(Me.RadioButton3)
        Me.GroupBox3.Controls.Add(Me.RadioButton2)
        Me.GroupBox3.Controls.Add(Me.RadioButton1)
        Me.GroupBox3.Location = New System.Drawing.Point(710, 10)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(183, 193)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Order by.."
        '
        'RadioButton6
        '
        Me.RadioButton6.AutoSize = True
        Me.RadioButton6.Location = New System.Drawing.Point(6, 157)
        Me.RadioButton6.Name = "RadioButton6"
        Me.RadioButton6.Size = New System.Drawing.Size(139, 21)
        Me.RadioButton6.TabIndex = 0
        Me.RadioButton6.TabStop = True
        Me.RadioButton6.Text = "Actual End Date"
        Me.RadioButton6.UseVisualStyleBackColor = True
        '
        'RadioButton5
        '
        Me.RadioButton5.AutoSize = True
        Me.RadioButton5.Location = New System.Drawing.Point(6, 130)
        Me.RadioButton5.Name = "RadioButton5"
        Me.RadioButton5.Size = New System.Drawing.Size(150, 21)
        Me.RadioButton5.TabIndex = 0
        Me.RadioButton5.TabStop = True
        Me.RadioButton5.Text = "Planned End Date"
        Me.RadioButton5.UseVisualStyleBackColor = True
        '
        'RadioButton4
        '
        Me.RadioButton4.AutoSize = True
        Me.RadioButton4.Location = New System.Drawing.Point(6, 103)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(100, 21)
        Me.RadioButton4.TabIndex = 0
        Me.RadioButton4.TabStop = True
        Me.RadioButton4.Text = "Start Date"
        Me.RadioButton4.UseVisualStyleBackColor = True
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Location = New System.Drawing.Point(6, 76)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(61, 21)
        Me.RadioButton3.TabIndex = 0
        Me.RadioButton3.TabStop = True
        Me.RadioButton3.Text = "Level"
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(6, 49)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(80, 21)
        Me.RadioButton2.TabIndex = 0
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.Text = "Subject"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Location = New System.Drawing.Point(6, 22)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(56, 21)
        Me.RadioButton1.TabIndex = 0
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "Year"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.CheckBox7)
        Me.GroupBox2.Controls.Add(Me.CheckBox6)
        Me.GroupBox2.Controls.Add(Me.CheckBox5)
        Me.GroupBox2.Controls.Add(Me.CheckBox4)
        Me.GroupBox2.Controls.Add(Me.CheckBox3)
        Me.GroupBox2.Controls.Add(Me.CheckBox2)
        Me.GroupBox2.Location = New System.Drawing.Point(521, 10)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(183, 193)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Filter by.."
        '
        'CheckBox7
        '
        Me.CheckBox7.AutoSize = True
        Me.CheckBox7.Location = New System.Drawing.Point(6, 158)
        Me.CheckBox7.Name = "CheckBox7"
        Me.CheckBox7.Size = New System.Drawing.Size(63, 21)
        Me.CheckBox7.TabIndex = 0
        Me.CheckBox7.Text = "Error"
        Me.CheckBox7.UseVisualStyleBackColor = True
        '
        'CheckBox6
        '
        Me.CheckBox6.AutoSize = True
        Me.CheckBox6.Location = New System.Drawing.Point(6, 131)
        Me.CheckBox6.Name = "CheckBox6"
        Me.CheckBox6.Size = New System.Drawing.Size(108, 21)
        Me.CheckBox6.TabIndex = 0
        Me.CheckBox6.Text = "Transferred"
        Me.CheckBox6.UseVisualStyleBackColor = True
        '
        'CheckBox5
        '
        Me.CheckBox5.AutoSize = True
        Me.CheckBox5.Location = New System.Drawing.Point(6, 104)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Size = New System.Drawing.Size(103, 21)
        Me.CheckBox5.TabIndex = 0
        Me.CheckBox5.Text = "Withdrawn"
        Me.CheckBox5.UseVisualStyleBackColor = True
        '
        'CheckBox4
        '
        Me.CheckBox4.AutoSize = True
        Me.CheckBox4.Location = New System.Drawing.Point(6, 77)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(102, 21)
        Me.CheckBox4.TabIndex = 0
        Me.CheckBox4.Text = "Completed"
        Me.CheckBox4.UseVisualStyleBackColor = True
        '
        'CheckBox3
        '
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.Location = New System.Drawing.Point(6, 50)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(108, 21)
        Me.CheckBox3.TabIndex = 0
        Me.CheckBox3.Text = "In Progress"
        Me.CheckBox3.UseVisualStyleBackColor = True
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Location = New System.Drawing.Point(6, 23)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(71, 21)
        Me.CheckBox2.TabIndex = 0
        Me.CheckBox2.Text = "Re-Sit"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'tvLAs
        '
        Me.tvLAs.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tvLAs.Location = New System.Drawing.Point(3, 3)
        Me.tvLAs.Name = "tvLAs"
        Me.tvLAs.Size = New System.Drawing.Size(512, 674)
        Me.tvLAs.TabIndex = 0
        '
        'tbDates
        '
        Me.tbDates.Controls.Add(Me.dtpAtt2To)
        Me.tbDates.Controls.Add(Me.dtpAtt2From)
        Me.tbDates.Controls.Add(Me.Label35)
        Me.tbDates.Controls.Add(Me.Label64)
        Me.tbDates.Controls.Add(Me.Label69)
        Me.tbDates.Controls.Add(Me.txtExclusionDescription)
        Me.tbDates.Controls.Add(Me.dtpFSMTo)
        Me.tbDates.Controls.Add(Me.dtpLSTo)
        Me.tbDates.Controls.Add(Me.dtpExTo)
        Me.tbDates.Controls.Add(Me.dtpLATo)
        Me.tbDates.Controls.Add(Me.dtpAttTo)
        Me.tbDates.Controls.Add(Me.dtpFSMFrom)
        Me.tbDates.Controls.Add(Me.Label23)
        Me.tbDates.Controls.Add(Me.dtpLSFrom)
        Me.tbDates.Controls.Add(Me.Label20)
        Me.tbDates.Controls.Add(Me.dtpExFrom)
        Me.tbDates.Controls.Add(Me.Label17)
        Me.tbDates.Controls.Add(Me.Label22)
        Me.tbDates.Controls.Add(Me.dtpLAFrom)
        Me.tbDates.Controls.Add(Me.Label19)
        Me.tbDates.Controls.Add(Me.Label14)
        Me.tbDates.Controls.Add(Me.Label16)
        Me.tbDates.Controls.Add(Me.Label21)
        Me.tbDates.Controls.Add(Me.dtpAttFrom)
        Me.tbDates.Controls.Add(Me.Label18)
        Me.tbDates.Controls.Add(Me.Label13)
        Me.tbDates.Controls.Add(Me.Label24)
        Me.tbDates.Controls.Add(Me.Label15)
        Me.tbDates.Controls.Add(Me.Label11)
        Me.tbDates.Controls.Add(Me.Label12)
        Me.tbDates.Controls.Add(Me.Label10)
        Me.tbDates.Controls.Add(Me.Label9)
        Me.tbDates.Location = New System.Drawing.Point(4, 22)
        Me.tbDates.Name = "tbDates"
        Me.tbDates.Size = New System.Drawing.Size(1264, 806)
        Me.tbDates.TabIndex = 4
        Me.tbDates.Text = "Census Dates"
        Me.tbDates.UseVisualStyleBackColor = True
        '
        'dtpAtt2To
        '
        Me.dtpAtt2To.CustomFormat = "dd/MMM/yyyy HH:mm"
        Me.dtpAtt2To.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpAtt2To.Location = New System.Drawing.Point(551, 47)
        Me.dtpAtt2To.Name = "dtpAtt2To"
        Me.dtpAtt2To.Size = New System.Drawing.Size(201, 24)
        Me.dtpAtt2To.TabIndex = 7
        Me.dtpAtt2To.Tag = "AttendanceSumToDate"
        '
        'dtpAtt2From
        '
        Me.dtpAtt2From.CustomFormat = "dd/MMM/yyyy HH:mm"
        Me.dtpAtt2From.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpAtt2From.Location = New System.Drawing.Point(275, 47)
        Me.dtpAtt2From.Name = "dtpAtt2From"
        Me.dtpAtt2From.Size = New System.Drawing.Size(201, 24)
        Me.dtpAtt2From.TabIndex = 8
        Me.dtpAtt2From.Tag = "AttendanceSumFromDate"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(511, 53)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(24, 17)
        Me.Label35.TabIndex = 4
        Me.Label35.Text = "To"
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Location = New System.Drawing.Point(205, 53)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(44, 17)
        Me.Label64.TabIndex = 5
        Me.Label64.Text = "From"
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Location = New System.Drawing.Point(14, 53)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(127, 17)
        Me.Label69.TabIndex = 6
        Me.Label69.Text = "Summer 2 Dates"
        '
        'txtExclusionDescription
        '
        Me.txtExclusionDescription.Location = New System.Drawing.Point(889, 125)
        Me.txtExclusionDescription.Name = "txtExclusionDescription"
        Me.txtExclusionDescription.Size = New System.Drawing.Size(152, 24)
        Me.txtExclusionDescription.TabIndex = 3
        Me.txtExclusionDescription.Tag = "ExclusionDescription"
        '
        'dtpFSMTo
        '
        Me.dtpFSMTo.CustomFormat = "dd/MMM/yyyy HH:mm"
        Me.dtpFSMTo.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFSMTo.Location = New System.Drawing.Point(551, 197)
        Me.dtpFSMTo.Name = "dtpFSMTo"
        Me.dtpFSMTo.Size = New System.Drawing.Size(201, 24)
        Me.dtpFSMTo.TabIndex = 2
        Me.dtpFSMTo.Tag = "FSMToDate"
        '
        'dtpLSTo
        '
        Me.dtpLSTo.CustomFormat = "dd/MMM/yyyy HH:mm"
        Me.dtpLSTo.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpLSTo.Location = New System.Drawing.Point(551, 159)
        Me.dtpLSTo.Name = "dtpLSTo"
        Me.dtpLSTo.Size = New System.Drawing.Size(201, 24)
        Me.dtpLSTo.TabIndex = 2
        Me.dtpLSTo.Tag = "LearningSupportToDate"
        '
        'dtpExTo
        '
        Me.dtpExTo.CustomFormat = "dd/MMM/yyyy HH:mm"
        Me.dtpExTo.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpExTo.Location = New System.Drawing.Point(551, 122)
        Me.dtpExTo.Name = "dtpExTo"
        Me.dtpExTo.Size = New System.Drawing.Size(201, 24)
        Me.dtpExTo.TabIndex = 2
        Me.dtpExTo.Tag = "ExclusionsToDate"
        '
        'dtpLATo
        '
        Me.dtpLATo.CustomFormat = "dd/MMM/yyyy HH:mm"
        Me.dtpLATo.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpLATo.Location = New System.Drawing.Point(551, 86)
        Me.dtpLATo.Name = "dtpLATo"
        Me.dtpLATo.Size = New System.Drawing.Size(201, 24)
        Me.dtpLATo.TabIndex = 2
        Me.dtpLATo.Tag = "LearningAimsToDate"
        '
        'dtpAttTo
        '
        Me.dtpAttTo.CustomFormat = "dd/MMM/yyyy HH:mm"
        Me.dtpAttTo.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpAttTo.Location = New System.Drawing.Point(551, 10)
        Me.dtpAttTo.Name = "dtpAttTo"
        Me.dtpAttTo.Size = New System.Drawing.Size(201, 24)
        Me.dtpAttTo.TabIndex = 2
        Me.dtpAttTo.Tag = "AttendanceToDate"
        '
        'dtpFSMFrom
        '
        Me.dtpFSMFrom.CustomFormat = "dd/MMM/yyyy HH:mm"
        Me.dtpFSMFrom.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFSMFrom.Location = New System.Drawing.Point(275, 197)
        Me.dtpFSMFrom.Name = "dtpFSMFrom"
        Me.dtpFSMFrom.Size = New System.Drawing.Size(201, 24)
        Me.dtpFSMFrom.TabIndex = 2
        Me.dtpFSMFrom.Tag = "FSMFromDate"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(511, 203)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(24, 17)
        Me.Label23.TabIndex = 0
        Me.Label23.Text = "To"
        '
        'dtpLSFrom
        '
        Me.dtpLSFrom.CustomFormat = "dd/MMM/yyyy HH:mm"
        Me.dtpLSFrom.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpLSFrom.Location = New System.Drawing.Point(275, 159)
        Me.dtpLSFrom.Name = "dtpLSFrom"
        Me.dtpLSFrom.Size = New System.Drawing.Size(201, 24)
        Me.dtpLSFrom.TabIndex = 2
        Me.dtpLSFrom.Tag = "LearningSupportFromDate"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(511, 165)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(24, 17)
        Me.Label20.TabIndex = 0
        Me.Label20.Text = "To"
        '
        'dtpExFrom
        '
        Me.dtpExFrom.CustomFormat = "dd/MMM/yyyy HH:mm"
        Me.dtpExFrom.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpExFrom.Location = New System.Drawing.Point(275, 122)
        Me.dtpExFrom.Name = "dtpExFrom"
        Me.dtpExFrom.Size = New System.Drawing.Size(201, 24)
        Me.dtpExFrom.TabIndex = 2
        Me.dtpExFrom.Tag = "ExclusionsFromDate"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(511, 128)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(24, 17)
        Me.Label17.TabIndex = 0
        Me.Label17.Text = "To"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(205, 203)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(44, 17)
        Me.Label22.TabIndex = 0
        Me.Label22.Text = "From"
        '
        'dtpLAFrom
        '
        Me.dtpLAFrom.CustomFormat = "dd/MMM/yyyy HH:mm"
        Me.dtpLAFrom.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpLAFrom.Location = New System.Drawing.Point(275, 86)
        Me.dtpLAFrom.Name = "dtpLAFrom"
        Me.dtpLAFrom.Size = New System.Drawing.Size(201, 24)
        Me.dtpLAFrom.TabIndex = 2
        Me.dtpLAFrom.Tag = "LearningAimsFromDate"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(205, 165)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(44, 17)
        Me.Label19.TabIndex = 0
        Me.Label19.Text = "From"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(511, 92)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(24, 17)
        Me.Label14.TabIndex = 0
        Me.Label14.Text = "To"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(205, 128)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(44, 17)
        Me.Label16.TabIndex = 0
        Me.Label16.Text = "From"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(14, 203)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(101, 17)
        Me.Label21.TabIndex = 0
        Me.Label21.Text = "FSM Eligibility"
        '
        'dtpAttFrom
        '
        Me.dtpAttFrom.CustomFormat = "dd/MMM/yyyy HH:mm"
        Me.dtpAttFrom.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpAttFrom.Location = New System.Drawing.Point(275, 10)
        Me.dtpAttFrom.Name = "dtpAttFrom"
        Me.dtpAttFrom.Size = New System.Drawing.Size(201, 24)
        Me.dtpAttFrom.TabIndex = 2
        Me.dtpAttFrom.Tag = "AttendanceFromDate"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(14, 165)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(131, 17)
        Me.Label18.TabIndex = 0
        Me.Label18.Text = "Learning Support"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(205, 92)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(44, 17)
        Me.Label13.TabIndex = 0
        Me.Label13.Text = "From"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(758, 128)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(87, 17)
        Me.Label24.TabIndex = 0
        Me.Label24.Text = "Description"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(14, 128)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(82, 17)
        Me.Label15.TabIndex = 0
        Me.Label15.Text = "Exclusions"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(511, 16)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(24, 17)
        Me.Label11.TabIndex = 0
        Me.Label11.Text = "To"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(14, 92)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(107, 17)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "Learning Aims"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(205, 16)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(44, 17)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "From"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(14, 16)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(134, 17)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "Attendance Dates"
        '
        'frmAdminCOLLECT
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1296, 856)
        Me.ControlBox = False
        Me.Controls.Add(Me.tabCOLLECT)
        Me.Font = New System.Drawing.Font("Verdana", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "frmAdminCOLLECT"
        Me.Text = "COLLECT Return"
        Me.tabCOLLECT.ResumeLayout(False)
        Me.tbHeader.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.tbSchool.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.tbAppeals.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.tbClasses.ResumeLayout(False)
        Me.tbClasses.PerformLayout()
        CType(Me.grdClasses, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbCharacteristics.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.tbReconciliation.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.tbMisc.ResumeLayout(False)
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.tbPupil.ResumeLayout(False)
        Me.tbPupils.ResumeLayout(False)
        Me.tbExclusions.ResumeLayout(False)
        Me.tbExclusions.PerformLayout()
        CType(Me.dgvExclusions, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbLAs.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.tbDates.ResumeLayout(False)
        Me.tbDates.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
