Partial Class frmFinanceSWF
    Inherits SAForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tbHeader = New System.Windows.Forms.TabPage()
        Me.lblProgress = New System.Windows.Forms.Label()
        Me.pbrCollect = New System.Windows.Forms.ProgressBar()
        Me.butSummary = New System.Windows.Forms.Button()
        Me.butCOLLECT = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.chkSchool = New System.Windows.Forms.CheckBox()
        Me.chkStaff = New System.Windows.Forms.CheckBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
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
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.txtOccUnk = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtOccUnq = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtOccQTS = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.chkLockSupport = New System.Windows.Forms.CheckBox()
        Me.butRemoveSupport = New System.Windows.Forms.Button()
        Me.butAddSupport = New System.Windows.Forms.Button()
        Me.dgvSupport = New System.Windows.Forms.DataGridView()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.chkLockVacancy = New System.Windows.Forms.CheckBox()
        Me.butRemoveVacancy = New System.Windows.Forms.Button()
        Me.butAddVacancy = New System.Windows.Forms.Button()
        Me.dgvVacancies = New System.Windows.Forms.DataGridView()
        Me.tbStaff = New System.Windows.Forms.TabPage()
        Me.gbStaffType = New System.Windows.Forms.GroupBox()
        Me.chkSupport = New System.Windows.Forms.CheckBox()
        Me.chkTeachers = New System.Windows.Forms.CheckBox()
        Me.chkEmployees = New System.Windows.Forms.CheckBox()
        Me.lstStaff = New System.Windows.Forms.ListBox()
        Me.tabExtras = New System.Windows.Forms.TabControl()
        Me.tbAbsence = New System.Windows.Forms.TabPage()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.chkAbsenceLock = New System.Windows.Forms.CheckBox()
        Me.butAbsenceRemove = New System.Windows.Forms.Button()
        Me.butAbsenceAdd = New System.Windows.Forms.Button()
        Me.dgvAbsence = New System.Windows.Forms.DataGridView()
        Me.tbRoles = New System.Windows.Forms.TabPage()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.chkRoleLock = New System.Windows.Forms.CheckBox()
        Me.butRoleRemove = New System.Windows.Forms.Button()
        Me.butRoleAdd = New System.Windows.Forms.Button()
        Me.dgvRoles = New System.Windows.Forms.DataGridView()
        Me.tbQualifications = New System.Windows.Forms.TabPage()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.chkQualificationLock = New System.Windows.Forms.CheckBox()
        Me.butQualificationRemove = New System.Windows.Forms.Button()
        Me.butQualificationAdd = New System.Windows.Forms.Button()
        Me.dgvQualifications = New System.Windows.Forms.DataGridView()
        Me.tbExtraPayments = New System.Windows.Forms.TabPage()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.chkExtraPaymentLock = New System.Windows.Forms.CheckBox()
        Me.butExtraPaymentRemove = New System.Windows.Forms.Button()
        Me.butExtraPaymentAdd = New System.Windows.Forms.Button()
        Me.dgvExtraPayments = New System.Windows.Forms.DataGridView()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.txtFTE = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtContractEndDate = New System.Windows.Forms.TextBox()
        Me.txtContractStartDate = New System.Windows.Forms.TextBox()
        Me.txtPayRangeMaximum = New System.Windows.Forms.TextBox()
        Me.txtPayRangeMinimum = New System.Windows.Forms.TextBox()
        Me.txtPayFramework = New System.Windows.Forms.TextBox()
        Me.txtPayReviewDate = New System.Windows.Forms.TextBox()
        Me.txtContract = New System.Windows.Forms.TextBox()
        Me.txtAbsencesOnDay = New System.Windows.Forms.TextBox()
        Me.txtSafeguardSalary = New System.Windows.Forms.TextBox()
        Me.txtQTSRoute = New System.Windows.Forms.TextBox()
        Me.txtTotalPay = New System.Windows.Forms.TextBox()
        Me.txtHLTAStatus = New System.Windows.Forms.TextBox()
        Me.txtSpinePoint = New System.Windows.Forms.TextBox()
        Me.txtQTStatus = New System.Windows.Forms.TextBox()
        Me.txtRegionSpine = New System.Windows.Forms.TextBox()
        Me.txtDisability = New System.Windows.Forms.TextBox()
        Me.txtScale = New System.Windows.Forms.TextBox()
        Me.txtEthnicity = New System.Windows.Forms.TextBox()
        Me.txtWeeksPerYear = New System.Windows.Forms.TextBox()
        Me.txtDOB = New System.Windows.Forms.TextBox()
        Me.txtFTEHours = New System.Windows.Forms.TextBox()
        Me.txtGender = New System.Windows.Forms.TextBox()
        Me.txtHoursPerWeek = New System.Windows.Forms.TextBox()
        Me.txtPsurname = New System.Windows.Forms.TextBox()
        Me.txtStaffEstab = New System.Windows.Forms.TextBox()
        Me.txtFsurname = New System.Windows.Forms.TextBox()
        Me.txtLASchoolLevel = New System.Windows.Forms.TextBox()
        Me.txtMiddlenames = New System.Windows.Forms.TextBox()
        Me.txtOrigin = New System.Windows.Forms.TextBox()
        Me.txtForename = New System.Windows.Forms.TextBox()
        Me.txtDestination = New System.Windows.Forms.TextBox()
        Me.txtSurname = New System.Windows.Forms.TextBox()
        Me.txtDailyRate = New System.Windows.Forms.TextBox()
        Me.txtNINumber = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.txtPost = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtTeacherNo = New System.Windows.Forms.TextBox()
        Me.tbCurriculum = New System.Windows.Forms.TabPage()
        Me.dgvCurriculum = New System.Windows.Forms.DataGridView()
        Me.PlascCD = New System.Windows.Forms.SaveFileDialog()
        Me.txtStartDate = New System.Windows.Forms.TextBox()
        Me.txtLeavingDate = New System.Windows.Forms.TextBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.TabControl1.SuspendLayout()
        Me.tbHeader.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.tbSchool.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.dgvSupport, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.dgvVacancies, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbStaff.SuspendLayout()
        Me.gbStaffType.SuspendLayout()
        Me.tabExtras.SuspendLayout()
        Me.tbAbsence.SuspendLayout()
        CType(Me.dgvAbsence, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbRoles.SuspendLayout()
        CType(Me.dgvRoles, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbQualifications.SuspendLayout()
        CType(Me.dgvQualifications, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbExtraPayments.SuspendLayout()
        CType(Me.dgvExtraPayments, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        Me.tbCurriculum.SuspendLayout()
        CType(Me.dgvCurriculum, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tbHeader)
        Me.TabControl1.Controls.Add(Me.tbSchool)
        Me.TabControl1.Controls.Add(Me.tbStaff)
        Me.TabControl1.Controls.Add(Me.tbCurriculum)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.HotTrack = True
        Me.TabControl1.ItemSize = New System.Drawing.Size(150, 24)
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(4)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1276, 829)
        Me.TabControl1.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.TabControl1.TabIndex = 0
        '
        'tbHeader
        '
        Me.tbHeader.Controls.Add(Me.lblProgress)
        Me.tbHeader.Controls.Add(Me.pbrCollect)
        Me.tbHeader.Controls.Add(Me.butSummary)
        Me.tbHeader.Controls.Add(Me.butCOLLECT)
        Me.tbHeader.Controls.Add(Me.GroupBox1)
        Me.tbHeader.Location = New System.Drawing.Point(4, 28)
        Me.tbHeader.Margin = New System.Windows.Forms.Padding(4)
        Me.tbHeader.Name = "tbHeader"
        Me.tbHeader.Padding = New System.Windows.Forms.Padding(4)
        Me.tbHeader.Size = New System.Drawing.Size(1268, 797)
        Me.tbHeader.TabIndex = 0
        Me.tbHeader.Text = "Header"
        Me.tbHeader.UseVisualStyleBackColor = True
        '
        'lblProgress
        '
        Me.lblProgress.Location = New System.Drawing.Point(6, 260)
        Me.lblProgress.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblProgress.Name = "lblProgress"
        Me.lblProgress.Size = New System.Drawing.Size(569, 41)
        Me.lblProgress.TabIndex = 8
        Me.lblProgress.Text = "Ready"
        Me.lblProgress.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pbrCollect
        '
        Me.pbrCollect.Location = New System.Drawing.Point(11, 202)
        Me.pbrCollect.Margin = New System.Windows.Forms.Padding(4)
        Me.pbrCollect.Name = "pbrCollect"
        Me.pbrCollect.Size = New System.Drawing.Size(559, 51)
        Me.pbrCollect.TabIndex = 7
        '
        'butSummary
        '
        Me.butSummary.Location = New System.Drawing.Point(811, 202)
        Me.butSummary.Margin = New System.Windows.Forms.Padding(4)
        Me.butSummary.Name = "butSummary"
        Me.butSummary.Size = New System.Drawing.Size(304, 51)
        Me.butSummary.TabIndex = 5
        Me.butSummary.Text = "Produce Summary"
        Me.butSummary.UseVisualStyleBackColor = True
        '
        'butCOLLECT
        '
        Me.butCOLLECT.Location = New System.Drawing.Point(599, 202)
        Me.butCOLLECT.Margin = New System.Windows.Forms.Padding(4)
        Me.butCOLLECT.Name = "butCOLLECT"
        Me.butCOLLECT.Size = New System.Drawing.Size(204, 51)
        Me.butCOLLECT.TabIndex = 6
        Me.butCOLLECT.Text = "Produce Return"
        Me.butCOLLECT.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.GroupBox12)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label4)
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
        Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Size = New System.Drawing.Size(1073, 186)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Header Data"
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.chkSchool)
        Me.GroupBox12.Controls.Add(Me.chkStaff)
        Me.GroupBox12.Location = New System.Drawing.Point(963, 36)
        Me.GroupBox12.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox12.Size = New System.Drawing.Size(144, 123)
        Me.GroupBox12.TabIndex = 5
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "Return Type"
        '
        'chkSchool
        '
        Me.chkSchool.AutoSize = True
        Me.chkSchool.Checked = True
        Me.chkSchool.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSchool.Location = New System.Drawing.Point(36, 51)
        Me.chkSchool.Margin = New System.Windows.Forms.Padding(4)
        Me.chkSchool.Name = "chkSchool"
        Me.chkSchool.Size = New System.Drawing.Size(74, 21)
        Me.chkSchool.TabIndex = 4
        Me.chkSchool.Text = "School"
        Me.chkSchool.UseVisualStyleBackColor = True
        '
        'chkStaff
        '
        Me.chkStaff.AutoSize = True
        Me.chkStaff.Checked = True
        Me.chkStaff.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkStaff.Location = New System.Drawing.Point(36, 89)
        Me.chkStaff.Margin = New System.Windows.Forms.Padding(4)
        Me.chkStaff.Name = "chkStaff"
        Me.chkStaff.Size = New System.Drawing.Size(61, 21)
        Me.chkStaff.TabIndex = 4
        Me.chkStaff.Text = "Staff"
        Me.chkStaff.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(587, 139)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(115, 17)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "Reference Date"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(587, 91)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(75, 17)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "Serial No."
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(587, 39)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(38, 17)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Year"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(282, 39)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(107, 17)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Establishment"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(8, 139)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(112, 17)
        Me.Label8.TabIndex = 2
        Me.Label8.Text = "Message Name"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(8, 90)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(175, 17)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "Message Date and Time"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 39)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(67, 17)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "LA Code"
        '
        'dtpRefDate
        '
        Me.dtpRefDate.CustomFormat = "dd/MMM/yyyy HH:mm"
        Me.dtpRefDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpRefDate.Location = New System.Drawing.Point(752, 133)
        Me.dtpRefDate.Margin = New System.Windows.Forms.Padding(4)
        Me.dtpRefDate.Name = "dtpRefDate"
        Me.dtpRefDate.Size = New System.Drawing.Size(191, 24)
        Me.dtpRefDate.TabIndex = 1
        Me.dtpRefDate.Tag = "ReferenceDate"
        '
        'dtpMessageDateTime
        '
        Me.dtpMessageDateTime.CustomFormat = "d MMM yyyy HH:mm"
        Me.dtpMessageDateTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpMessageDateTime.Location = New System.Drawing.Point(296, 88)
        Me.dtpMessageDateTime.Margin = New System.Windows.Forms.Padding(4)
        Me.dtpMessageDateTime.Name = "dtpMessageDateTime"
        Me.dtpMessageDateTime.Size = New System.Drawing.Size(266, 24)
        Me.dtpMessageDateTime.TabIndex = 1
        Me.dtpMessageDateTime.Tag = "MessageDateTime"
        '
        'txtMessageNo
        '
        Me.txtMessageNo.Location = New System.Drawing.Point(752, 88)
        Me.txtMessageNo.Margin = New System.Windows.Forms.Padding(4)
        Me.txtMessageNo.Name = "txtMessageNo"
        Me.txtMessageNo.Size = New System.Drawing.Size(93, 24)
        Me.txtMessageNo.TabIndex = 0
        Me.txtMessageNo.Tag = "MessageNo"
        Me.txtMessageNo.Text = "1"
        '
        'txtYear
        '
        Me.txtYear.Location = New System.Drawing.Point(752, 36)
        Me.txtYear.Margin = New System.Windows.Forms.Padding(4)
        Me.txtYear.Name = "txtYear"
        Me.txtYear.Size = New System.Drawing.Size(93, 24)
        Me.txtYear.TabIndex = 0
        Me.txtYear.Tag = "Year"
        Me.txtYear.Text = "2015"
        '
        'txtEstab
        '
        Me.txtEstab.Location = New System.Drawing.Point(438, 36)
        Me.txtEstab.Margin = New System.Windows.Forms.Padding(4)
        Me.txtEstab.Name = "txtEstab"
        Me.txtEstab.Size = New System.Drawing.Size(124, 24)
        Me.txtEstab.TabIndex = 0
        Me.txtEstab.Tag = "Estab"
        Me.txtEstab.Text = "5404"
        '
        'txtMessageName
        '
        Me.txtMessageName.Location = New System.Drawing.Point(198, 139)
        Me.txtMessageName.Margin = New System.Windows.Forms.Padding(4)
        Me.txtMessageName.Name = "txtMessageName"
        Me.txtMessageName.Size = New System.Drawing.Size(364, 24)
        Me.txtMessageName.TabIndex = 0
        Me.txtMessageName.Tag = "MessageName"
        Me.txtMessageName.Text = "School Workforce Census"
        '
        'txtLA
        '
        Me.txtLA.Location = New System.Drawing.Point(144, 36)
        Me.txtLA.Margin = New System.Windows.Forms.Padding(4)
        Me.txtLA.Name = "txtLA"
        Me.txtLA.Size = New System.Drawing.Size(93, 24)
        Me.txtLA.TabIndex = 0
        Me.txtLA.Tag = "LEA"
        Me.txtLA.Text = "319"
        '
        'tbSchool
        '
        Me.tbSchool.Controls.Add(Me.GroupBox4)
        Me.tbSchool.Controls.Add(Me.GroupBox3)
        Me.tbSchool.Controls.Add(Me.GroupBox2)
        Me.tbSchool.Location = New System.Drawing.Point(4, 28)
        Me.tbSchool.Margin = New System.Windows.Forms.Padding(4)
        Me.tbSchool.Name = "tbSchool"
        Me.tbSchool.Padding = New System.Windows.Forms.Padding(4)
        Me.tbSchool.Size = New System.Drawing.Size(1268, 797)
        Me.tbSchool.TabIndex = 1
        Me.tbSchool.Text = "School"
        Me.tbSchool.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox4.Controls.Add(Me.txtOccUnk)
        Me.GroupBox4.Controls.Add(Me.Label10)
        Me.GroupBox4.Controls.Add(Me.txtOccUnq)
        Me.GroupBox4.Controls.Add(Me.Label9)
        Me.GroupBox4.Controls.Add(Me.txtOccQTS)
        Me.GroupBox4.Controls.Add(Me.Label3)
        Me.GroupBox4.Location = New System.Drawing.Point(11, 463)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(1068, 92)
        Me.GroupBox4.TabIndex = 2
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Occasional Teachers on Census Day"
        '
        'txtOccUnk
        '
        Me.txtOccUnk.Location = New System.Drawing.Point(699, 36)
        Me.txtOccUnk.Name = "txtOccUnk"
        Me.txtOccUnk.Size = New System.Drawing.Size(100, 24)
        Me.txtOccUnk.TabIndex = 1
        Me.txtOccUnk.Tag = "OccasionalUnknown/n"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(492, 39)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(162, 17)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "Qualification Unknown"
        '
        'txtOccUnq
        '
        Me.txtOccUnq.Location = New System.Drawing.Point(354, 36)
        Me.txtOccUnq.Name = "txtOccUnq"
        Me.txtOccUnq.Size = New System.Drawing.Size(100, 24)
        Me.txtOccUnq.TabIndex = 1
        Me.txtOccUnq.Tag = "OccasionalNonTeachers/n"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(242, 39)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(84, 17)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "Unqualified"
        '
        'txtOccQTS
        '
        Me.txtOccQTS.Location = New System.Drawing.Point(101, 36)
        Me.txtOccQTS.Name = "txtOccQTS"
        Me.txtOccQTS.Size = New System.Drawing.Size(100, 24)
        Me.txtOccQTS.TabIndex = 1
        Me.txtOccQTS.Tag = "OccasionalTeachers/n"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(10, 39)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(67, 17)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Qualified"
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.chkLockSupport)
        Me.GroupBox3.Controls.Add(Me.butRemoveSupport)
        Me.GroupBox3.Controls.Add(Me.butAddSupport)
        Me.GroupBox3.Controls.Add(Me.dgvSupport)
        Me.GroupBox3.Location = New System.Drawing.Point(8, 236)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(1252, 221)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Support"
        '
        'chkLockSupport
        '
        Me.chkLockSupport.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkLockSupport.AutoSize = True
        Me.chkLockSupport.Checked = True
        Me.chkLockSupport.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkLockSupport.Location = New System.Drawing.Point(1087, 150)
        Me.chkLockSupport.Name = "chkLockSupport"
        Me.chkLockSupport.Size = New System.Drawing.Size(76, 21)
        Me.chkLockSupport.TabIndex = 9
        Me.chkLockSupport.Text = "Locked"
        Me.chkLockSupport.UseVisualStyleBackColor = True
        '
        'butRemoveSupport
        '
        Me.butRemoveSupport.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butRemoveSupport.Enabled = False
        Me.butRemoveSupport.Location = New System.Drawing.Point(1087, 177)
        Me.butRemoveSupport.Name = "butRemoveSupport"
        Me.butRemoveSupport.Size = New System.Drawing.Size(99, 40)
        Me.butRemoveSupport.TabIndex = 7
        Me.butRemoveSupport.Text = "Remove"
        Me.butRemoveSupport.UseVisualStyleBackColor = True
        '
        'butAddSupport
        '
        Me.butAddSupport.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butAddSupport.Location = New System.Drawing.Point(1087, 20)
        Me.butAddSupport.Name = "butAddSupport"
        Me.butAddSupport.Size = New System.Drawing.Size(59, 40)
        Me.butAddSupport.TabIndex = 8
        Me.butAddSupport.Text = "Add"
        Me.butAddSupport.UseVisualStyleBackColor = True
        '
        'dgvSupport
        '
        Me.dgvSupport.AllowUserToAddRows = False
        Me.dgvSupport.AllowUserToDeleteRows = False
        Me.dgvSupport.AllowUserToOrderColumns = True
        Me.dgvSupport.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvSupport.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvSupport.Location = New System.Drawing.Point(3, 20)
        Me.dgvSupport.Name = "dgvSupport"
        Me.dgvSupport.RowTemplate.Height = 24
        Me.dgvSupport.Size = New System.Drawing.Size(1068, 198)
        Me.dgvSupport.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.chkLockVacancy)
        Me.GroupBox2.Controls.Add(Me.butRemoveVacancy)
        Me.GroupBox2.Controls.Add(Me.butAddVacancy)
        Me.GroupBox2.Controls.Add(Me.dgvVacancies)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 7)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(1252, 223)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Vacancies"
        '
        'chkLockVacancy
        '
        Me.chkLockVacancy.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkLockVacancy.AutoSize = True
        Me.chkLockVacancy.Checked = True
        Me.chkLockVacancy.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkLockVacancy.Location = New System.Drawing.Point(1087, 150)
        Me.chkLockVacancy.Name = "chkLockVacancy"
        Me.chkLockVacancy.Size = New System.Drawing.Size(76, 21)
        Me.chkLockVacancy.TabIndex = 6
        Me.chkLockVacancy.Text = "Locked"
        Me.chkLockVacancy.UseVisualStyleBackColor = True
        '
        'butRemoveVacancy
        '
        Me.butRemoveVacancy.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butRemoveVacancy.Enabled = False
        Me.butRemoveVacancy.Location = New System.Drawing.Point(1087, 177)
        Me.butRemoveVacancy.Name = "butRemoveVacancy"
        Me.butRemoveVacancy.Size = New System.Drawing.Size(99, 40)
        Me.butRemoveVacancy.TabIndex = 4
        Me.butRemoveVacancy.Text = "Remove"
        Me.butRemoveVacancy.UseVisualStyleBackColor = True
        '
        'butAddVacancy
        '
        Me.butAddVacancy.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butAddVacancy.Location = New System.Drawing.Point(1087, 20)
        Me.butAddVacancy.Name = "butAddVacancy"
        Me.butAddVacancy.Size = New System.Drawing.Size(59, 40)
        Me.butAddVacancy.TabIndex = 5
        Me.butAddVacancy.Text = "Add"
        Me.butAddVacancy.UseVisualStyleBackColor = True
        '
        'dgvVacancies
        '
        Me.dgvVacancies.AllowUserToAddRows = False
        Me.dgvVacancies.AllowUserToDeleteRows = False
        Me.dgvVacancies.AllowUserToOrderColumns = True
        Me.dgvVacancies.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvVacancies.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvVacancies.Location = New System.Drawing.Point(3, 20)
        Me.dgvVacancies.Name = "dgvVacancies"
        Me.dgvVacancies.RowTemplate.Height = 24
        Me.dgvVacancies.Size = New System.Drawing.Size(1068, 200)
        Me.dgvVacancies.TabIndex = 0
        '
        'tbStaff
        '
        Me.tbStaff.Controls.Add(Me.gbStaffType)
        Me.tbStaff.Controls.Add(Me.chkEmployees)
        Me.tbStaff.Controls.Add(Me.lstStaff)
        Me.tbStaff.Controls.Add(Me.tabExtras)
        Me.tbStaff.Controls.Add(Me.GroupBox5)
        Me.tbStaff.Location = New System.Drawing.Point(4, 28)
        Me.tbStaff.Margin = New System.Windows.Forms.Padding(4)
        Me.tbStaff.Name = "tbStaff"
        Me.tbStaff.Padding = New System.Windows.Forms.Padding(4)
        Me.tbStaff.Size = New System.Drawing.Size(1268, 797)
        Me.tbStaff.TabIndex = 2
        Me.tbStaff.Text = "Staff"
        Me.tbStaff.UseVisualStyleBackColor = True
        '
        'gbStaffType
        '
        Me.gbStaffType.Controls.Add(Me.chkSupport)
        Me.gbStaffType.Controls.Add(Me.chkTeachers)
        Me.gbStaffType.Location = New System.Drawing.Point(509, 39)
        Me.gbStaffType.Name = "gbStaffType"
        Me.gbStaffType.Size = New System.Drawing.Size(136, 106)
        Me.gbStaffType.TabIndex = 4
        Me.gbStaffType.TabStop = False
        Me.gbStaffType.Text = "Type"
        '
        'chkSupport
        '
        Me.chkSupport.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkSupport.AutoSize = True
        Me.chkSupport.Checked = True
        Me.chkSupport.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSupport.Location = New System.Drawing.Point(14, 65)
        Me.chkSupport.Name = "chkSupport"
        Me.chkSupport.Size = New System.Drawing.Size(85, 21)
        Me.chkSupport.TabIndex = 3
        Me.chkSupport.Text = "Support"
        Me.chkSupport.UseVisualStyleBackColor = True
        '
        'chkTeachers
        '
        Me.chkTeachers.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkTeachers.AutoSize = True
        Me.chkTeachers.Checked = True
        Me.chkTeachers.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkTeachers.Location = New System.Drawing.Point(14, 35)
        Me.chkTeachers.Name = "chkTeachers"
        Me.chkTeachers.Size = New System.Drawing.Size(88, 21)
        Me.chkTeachers.TabIndex = 3
        Me.chkTeachers.Text = "Teachers"
        Me.chkTeachers.UseVisualStyleBackColor = True
        '
        'chkEmployees
        '
        Me.chkEmployees.AutoSize = True
        Me.chkEmployees.Checked = True
        Me.chkEmployees.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkEmployees.Location = New System.Drawing.Point(509, 10)
        Me.chkEmployees.Name = "chkEmployees"
        Me.chkEmployees.Size = New System.Drawing.Size(102, 21)
        Me.chkEmployees.TabIndex = 3
        Me.chkEmployees.Text = "Employees"
        Me.chkEmployees.UseVisualStyleBackColor = True
        '
        'lstStaff
        '
        Me.lstStaff.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lstStaff.FormattingEnabled = True
        Me.lstStaff.IntegralHeight = False
        Me.lstStaff.ItemHeight = 17
        Me.lstStaff.Location = New System.Drawing.Point(8, 9)
        Me.lstStaff.Name = "lstStaff"
        Me.lstStaff.Size = New System.Drawing.Size(479, 185)
        Me.lstStaff.TabIndex = 2
        '
        'tabExtras
        '
        Me.tabExtras.Alignment = System.Windows.Forms.TabAlignment.Left
        Me.tabExtras.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tabExtras.Controls.Add(Me.tbAbsence)
        Me.tabExtras.Controls.Add(Me.tbRoles)
        Me.tabExtras.Controls.Add(Me.tbQualifications)
        Me.tabExtras.Controls.Add(Me.tbExtraPayments)
        Me.tabExtras.HotTrack = True
        Me.tabExtras.Location = New System.Drawing.Point(667, 0)
        Me.tabExtras.Multiline = True
        Me.tabExtras.Name = "tabExtras"
        Me.tabExtras.SelectedIndex = 0
        Me.tabExtras.Size = New System.Drawing.Size(598, 789)
        Me.tabExtras.TabIndex = 1
        '
        'tbAbsence
        '
        Me.tbAbsence.BackColor = System.Drawing.Color.Transparent
        Me.tbAbsence.Controls.Add(Me.Label44)
        Me.tbAbsence.Controls.Add(Me.chkAbsenceLock)
        Me.tbAbsence.Controls.Add(Me.butAbsenceRemove)
        Me.tbAbsence.Controls.Add(Me.butAbsenceAdd)
        Me.tbAbsence.Controls.Add(Me.dgvAbsence)
        Me.tbAbsence.Location = New System.Drawing.Point(28, 4)
        Me.tbAbsence.Name = "tbAbsence"
        Me.tbAbsence.Size = New System.Drawing.Size(566, 781)
        Me.tbAbsence.TabIndex = 2
        Me.tbAbsence.Text = "Absence"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Verdana", 10.212!)
        Me.Label44.Location = New System.Drawing.Point(173, 15)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(75, 17)
        Me.Label44.TabIndex = 4
        Me.Label44.Text = "Absences"
        '
        'chkAbsenceLock
        '
        Me.chkAbsenceLock.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkAbsenceLock.AutoSize = True
        Me.chkAbsenceLock.Checked = True
        Me.chkAbsenceLock.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAbsenceLock.Location = New System.Drawing.Point(346, 15)
        Me.chkAbsenceLock.Name = "chkAbsenceLock"
        Me.chkAbsenceLock.Size = New System.Drawing.Size(76, 21)
        Me.chkAbsenceLock.TabIndex = 3
        Me.chkAbsenceLock.Text = "Locked"
        Me.chkAbsenceLock.UseVisualStyleBackColor = True
        '
        'butAbsenceRemove
        '
        Me.butAbsenceRemove.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butAbsenceRemove.Enabled = False
        Me.butAbsenceRemove.Location = New System.Drawing.Point(428, 6)
        Me.butAbsenceRemove.Name = "butAbsenceRemove"
        Me.butAbsenceRemove.Size = New System.Drawing.Size(99, 40)
        Me.butAbsenceRemove.TabIndex = 2
        Me.butAbsenceRemove.Text = "Remove"
        Me.butAbsenceRemove.UseVisualStyleBackColor = True
        '
        'butAbsenceAdd
        '
        Me.butAbsenceAdd.Location = New System.Drawing.Point(3, 6)
        Me.butAbsenceAdd.Name = "butAbsenceAdd"
        Me.butAbsenceAdd.Size = New System.Drawing.Size(59, 40)
        Me.butAbsenceAdd.TabIndex = 2
        Me.butAbsenceAdd.Text = "Add"
        Me.butAbsenceAdd.UseVisualStyleBackColor = True
        '
        'dgvAbsence
        '
        Me.dgvAbsence.AllowUserToAddRows = False
        Me.dgvAbsence.AllowUserToDeleteRows = False
        Me.dgvAbsence.AllowUserToOrderColumns = True
        Me.dgvAbsence.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvAbsence.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvAbsence.Location = New System.Drawing.Point(3, 50)
        Me.dgvAbsence.Name = "dgvAbsence"
        Me.dgvAbsence.RowTemplate.Height = 24
        Me.dgvAbsence.Size = New System.Drawing.Size(560, 728)
        Me.dgvAbsence.TabIndex = 1
        '
        'tbRoles
        '
        Me.tbRoles.Controls.Add(Me.Label45)
        Me.tbRoles.Controls.Add(Me.chkRoleLock)
        Me.tbRoles.Controls.Add(Me.butRoleRemove)
        Me.tbRoles.Controls.Add(Me.butRoleAdd)
        Me.tbRoles.Controls.Add(Me.dgvRoles)
        Me.tbRoles.Location = New System.Drawing.Point(25, 4)
        Me.tbRoles.Name = "tbRoles"
        Me.tbRoles.Size = New System.Drawing.Size(569, 781)
        Me.tbRoles.TabIndex = 4
        Me.tbRoles.Text = "Roles"
        Me.tbRoles.UseVisualStyleBackColor = True
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Verdana", 10.212!)
        Me.Label45.Location = New System.Drawing.Point(173, 15)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(46, 17)
        Me.Label45.TabIndex = 7
        Me.Label45.Text = "Roles"
        '
        'chkRoleLock
        '
        Me.chkRoleLock.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkRoleLock.AutoSize = True
        Me.chkRoleLock.Checked = True
        Me.chkRoleLock.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkRoleLock.Location = New System.Drawing.Point(382, 15)
        Me.chkRoleLock.Name = "chkRoleLock"
        Me.chkRoleLock.Size = New System.Drawing.Size(76, 21)
        Me.chkRoleLock.TabIndex = 6
        Me.chkRoleLock.Text = "Locked"
        Me.chkRoleLock.UseVisualStyleBackColor = True
        '
        'butRoleRemove
        '
        Me.butRoleRemove.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butRoleRemove.Enabled = False
        Me.butRoleRemove.Location = New System.Drawing.Point(464, 6)
        Me.butRoleRemove.Name = "butRoleRemove"
        Me.butRoleRemove.Size = New System.Drawing.Size(99, 40)
        Me.butRoleRemove.TabIndex = 4
        Me.butRoleRemove.Text = "Remove"
        Me.butRoleRemove.UseVisualStyleBackColor = True
        '
        'butRoleAdd
        '
        Me.butRoleAdd.Location = New System.Drawing.Point(3, 6)
        Me.butRoleAdd.Name = "butRoleAdd"
        Me.butRoleAdd.Size = New System.Drawing.Size(59, 40)
        Me.butRoleAdd.TabIndex = 5
        Me.butRoleAdd.Text = "Add"
        Me.butRoleAdd.UseVisualStyleBackColor = True
        '
        'dgvRoles
        '
        Me.dgvRoles.AllowUserToAddRows = False
        Me.dgvRoles.AllowUserToDeleteRows = False
        Me.dgvRoles.AllowUserToOrderColumns = True
        Me.dgvRoles.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvRoles.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvRoles.Location = New System.Drawing.Point(3, 50)
        Me.dgvRoles.Name = "dgvRoles"
        Me.dgvRoles.RowTemplate.Height = 24
        Me.dgvRoles.Size = New System.Drawing.Size(563, 725)
        Me.dgvRoles.TabIndex = 1
        '
        'tbQualifications
        '
        Me.tbQualifications.Controls.Add(Me.Label46)
        Me.tbQualifications.Controls.Add(Me.chkQualificationLock)
        Me.tbQualifications.Controls.Add(Me.butQualificationRemove)
        Me.tbQualifications.Controls.Add(Me.butQualificationAdd)
        Me.tbQualifications.Controls.Add(Me.dgvQualifications)
        Me.tbQualifications.Location = New System.Drawing.Point(25, 4)
        Me.tbQualifications.Name = "tbQualifications"
        Me.tbQualifications.Padding = New System.Windows.Forms.Padding(3)
        Me.tbQualifications.Size = New System.Drawing.Size(569, 781)
        Me.tbQualifications.TabIndex = 0
        Me.tbQualifications.Text = "Qualifications"
        Me.tbQualifications.UseVisualStyleBackColor = True
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Verdana", 10.212!)
        Me.Label46.Location = New System.Drawing.Point(173, 15)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(100, 17)
        Me.Label46.TabIndex = 10
        Me.Label46.Text = "Qualifications"
        '
        'chkQualificationLock
        '
        Me.chkQualificationLock.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkQualificationLock.AutoSize = True
        Me.chkQualificationLock.Checked = True
        Me.chkQualificationLock.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkQualificationLock.Location = New System.Drawing.Point(382, 15)
        Me.chkQualificationLock.Name = "chkQualificationLock"
        Me.chkQualificationLock.Size = New System.Drawing.Size(76, 21)
        Me.chkQualificationLock.TabIndex = 9
        Me.chkQualificationLock.Text = "Locked"
        Me.chkQualificationLock.UseVisualStyleBackColor = True
        '
        'butQualificationRemove
        '
        Me.butQualificationRemove.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butQualificationRemove.Enabled = False
        Me.butQualificationRemove.Location = New System.Drawing.Point(464, 6)
        Me.butQualificationRemove.Name = "butQualificationRemove"
        Me.butQualificationRemove.Size = New System.Drawing.Size(99, 40)
        Me.butQualificationRemove.TabIndex = 7
        Me.butQualificationRemove.Text = "Remove"
        Me.butQualificationRemove.UseVisualStyleBackColor = True
        '
        'butQualificationAdd
        '
        Me.butQualificationAdd.Location = New System.Drawing.Point(3, 6)
        Me.butQualificationAdd.Name = "butQualificationAdd"
        Me.butQualificationAdd.Size = New System.Drawing.Size(59, 40)
        Me.butQualificationAdd.TabIndex = 8
        Me.butQualificationAdd.Text = "Add"
        Me.butQualificationAdd.UseVisualStyleBackColor = True
        '
        'dgvQualifications
        '
        Me.dgvQualifications.AllowUserToAddRows = False
        Me.dgvQualifications.AllowUserToDeleteRows = False
        Me.dgvQualifications.AllowUserToOrderColumns = True
        Me.dgvQualifications.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvQualifications.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvQualifications.Location = New System.Drawing.Point(3, 50)
        Me.dgvQualifications.Name = "dgvQualifications"
        Me.dgvQualifications.RowTemplate.Height = 24
        Me.dgvQualifications.Size = New System.Drawing.Size(560, 725)
        Me.dgvQualifications.TabIndex = 0
        '
        'tbExtraPayments
        '
        Me.tbExtraPayments.Controls.Add(Me.Label47)
        Me.tbExtraPayments.Controls.Add(Me.chkExtraPaymentLock)
        Me.tbExtraPayments.Controls.Add(Me.butExtraPaymentRemove)
        Me.tbExtraPayments.Controls.Add(Me.butExtraPaymentAdd)
        Me.tbExtraPayments.Controls.Add(Me.dgvExtraPayments)
        Me.tbExtraPayments.Location = New System.Drawing.Point(25, 4)
        Me.tbExtraPayments.Name = "tbExtraPayments"
        Me.tbExtraPayments.Padding = New System.Windows.Forms.Padding(3)
        Me.tbExtraPayments.Size = New System.Drawing.Size(569, 781)
        Me.tbExtraPayments.TabIndex = 1
        Me.tbExtraPayments.Text = "Extra Payments"
        Me.tbExtraPayments.UseVisualStyleBackColor = True
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Verdana", 10.212!)
        Me.Label47.Location = New System.Drawing.Point(173, 15)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(119, 17)
        Me.Label47.TabIndex = 13
        Me.Label47.Text = "Extra Payments"
        '
        'chkExtraPaymentLock
        '
        Me.chkExtraPaymentLock.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkExtraPaymentLock.AutoSize = True
        Me.chkExtraPaymentLock.Checked = True
        Me.chkExtraPaymentLock.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkExtraPaymentLock.Location = New System.Drawing.Point(382, 15)
        Me.chkExtraPaymentLock.Name = "chkExtraPaymentLock"
        Me.chkExtraPaymentLock.Size = New System.Drawing.Size(76, 21)
        Me.chkExtraPaymentLock.TabIndex = 12
        Me.chkExtraPaymentLock.Text = "Locked"
        Me.chkExtraPaymentLock.UseVisualStyleBackColor = True
        '
        'butExtraPaymentRemove
        '
        Me.butExtraPaymentRemove.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butExtraPaymentRemove.Enabled = False
        Me.butExtraPaymentRemove.Location = New System.Drawing.Point(464, 6)
        Me.butExtraPaymentRemove.Name = "butExtraPaymentRemove"
        Me.butExtraPaymentRemove.Size = New System.Drawing.Size(99, 40)
        Me.butExtraPaymentRemove.TabIndex = 10
        Me.butExtraPaymentRemove.Text = "Remove"
        Me.butExtraPaymentRemove.UseVisualStyleBackColor = True
        '
        'butExtraPaymentAdd
        '
        Me.butExtraPaymentAdd.Location = New System.Drawing.Point(3, 6)
        Me.butExtraPaymentAdd.Name = "butExtraPaymentAdd"
        Me.butExtraPaymentAdd.Size = New System.Drawing.Size(59, 40)
        Me.butExtraPaymentAdd.TabIndex = 11
        Me.butExtraPaymentAdd.Text = "Add"
        Me.butExtraPaymentAdd.UseVisualStyleBackColor = True
        '
        'dgvExtraPayments
        '
        Me.dgvExtraPayments.AllowUserToAddRows = False
        Me.dgvExtraPayments.AllowUserToDeleteRows = False
        Me.dgvExtraPayments.AllowUserToOrderColumns = True
        Me.dgvExtraPayments.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvExtraPayments.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvExtraPayments.Location = New System.Drawing.Point(3, 50)
        Me.dgvExtraPayments.Name = "dgvExtraPayments"
        Me.dgvExtraPayments.RowTemplate.Height = 24
        Me.dgvExtraPayments.Size = New System.Drawing.Size(560, 725)
        Me.dgvExtraPayments.TabIndex = 1
        '
        'GroupBox5
        '
        Me.GroupBox5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox5.Controls.Add(Me.Label43)
        Me.GroupBox5.Controls.Add(Me.txtFTE)
        Me.GroupBox5.Controls.Add(Me.Label53)
        Me.GroupBox5.Controls.Add(Me.Label28)
        Me.GroupBox5.Controls.Add(Me.Label52)
        Me.GroupBox5.Controls.Add(Me.Label27)
        Me.GroupBox5.Controls.Add(Me.Label26)
        Me.GroupBox5.Controls.Add(Me.Label48)
        Me.GroupBox5.Controls.Add(Me.Label51)
        Me.GroupBox5.Controls.Add(Me.Label50)
        Me.GroupBox5.Controls.Add(Me.Label49)
        Me.GroupBox5.Controls.Add(Me.Label25)
        Me.GroupBox5.Controls.Add(Me.Label42)
        Me.GroupBox5.Controls.Add(Me.Label24)
        Me.GroupBox5.Controls.Add(Me.Label41)
        Me.GroupBox5.Controls.Add(Me.Label23)
        Me.GroupBox5.Controls.Add(Me.Label40)
        Me.GroupBox5.Controls.Add(Me.Label22)
        Me.GroupBox5.Controls.Add(Me.Label39)
        Me.GroupBox5.Controls.Add(Me.Label21)
        Me.GroupBox5.Controls.Add(Me.Label38)
        Me.GroupBox5.Controls.Add(Me.Label20)
        Me.GroupBox5.Controls.Add(Me.Label37)
        Me.GroupBox5.Controls.Add(Me.Label19)
        Me.GroupBox5.Controls.Add(Me.Label36)
        Me.GroupBox5.Controls.Add(Me.Label18)
        Me.GroupBox5.Controls.Add(Me.Label35)
        Me.GroupBox5.Controls.Add(Me.Label17)
        Me.GroupBox5.Controls.Add(Me.Label34)
        Me.GroupBox5.Controls.Add(Me.Label16)
        Me.GroupBox5.Controls.Add(Me.Label33)
        Me.GroupBox5.Controls.Add(Me.Label15)
        Me.GroupBox5.Controls.Add(Me.Label32)
        Me.GroupBox5.Controls.Add(Me.Label14)
        Me.GroupBox5.Controls.Add(Me.Label31)
        Me.GroupBox5.Controls.Add(Me.Label13)
        Me.GroupBox5.Controls.Add(Me.Label30)
        Me.GroupBox5.Controls.Add(Me.txtLeavingDate)
        Me.GroupBox5.Controls.Add(Me.Label12)
        Me.GroupBox5.Controls.Add(Me.txtStartDate)
        Me.GroupBox5.Controls.Add(Me.txtContractEndDate)
        Me.GroupBox5.Controls.Add(Me.txtContractStartDate)
        Me.GroupBox5.Controls.Add(Me.txtPayRangeMaximum)
        Me.GroupBox5.Controls.Add(Me.txtPayRangeMinimum)
        Me.GroupBox5.Controls.Add(Me.txtPayFramework)
        Me.GroupBox5.Controls.Add(Me.txtPayReviewDate)
        Me.GroupBox5.Controls.Add(Me.txtContract)
        Me.GroupBox5.Controls.Add(Me.txtAbsencesOnDay)
        Me.GroupBox5.Controls.Add(Me.txtSafeguardSalary)
        Me.GroupBox5.Controls.Add(Me.txtQTSRoute)
        Me.GroupBox5.Controls.Add(Me.txtTotalPay)
        Me.GroupBox5.Controls.Add(Me.txtHLTAStatus)
        Me.GroupBox5.Controls.Add(Me.txtSpinePoint)
        Me.GroupBox5.Controls.Add(Me.txtQTStatus)
        Me.GroupBox5.Controls.Add(Me.txtRegionSpine)
        Me.GroupBox5.Controls.Add(Me.txtDisability)
        Me.GroupBox5.Controls.Add(Me.txtScale)
        Me.GroupBox5.Controls.Add(Me.txtEthnicity)
        Me.GroupBox5.Controls.Add(Me.txtWeeksPerYear)
        Me.GroupBox5.Controls.Add(Me.txtDOB)
        Me.GroupBox5.Controls.Add(Me.txtFTEHours)
        Me.GroupBox5.Controls.Add(Me.txtGender)
        Me.GroupBox5.Controls.Add(Me.txtHoursPerWeek)
        Me.GroupBox5.Controls.Add(Me.txtPsurname)
        Me.GroupBox5.Controls.Add(Me.txtStaffEstab)
        Me.GroupBox5.Controls.Add(Me.txtFsurname)
        Me.GroupBox5.Controls.Add(Me.txtLASchoolLevel)
        Me.GroupBox5.Controls.Add(Me.txtMiddlenames)
        Me.GroupBox5.Controls.Add(Me.txtOrigin)
        Me.GroupBox5.Controls.Add(Me.txtForename)
        Me.GroupBox5.Controls.Add(Me.txtDestination)
        Me.GroupBox5.Controls.Add(Me.txtSurname)
        Me.GroupBox5.Controls.Add(Me.txtDailyRate)
        Me.GroupBox5.Controls.Add(Me.txtNINumber)
        Me.GroupBox5.Controls.Add(Me.Label29)
        Me.GroupBox5.Controls.Add(Me.txtPost)
        Me.GroupBox5.Controls.Add(Me.Label11)
        Me.GroupBox5.Controls.Add(Me.txtTeacherNo)
        Me.GroupBox5.Location = New System.Drawing.Point(8, 200)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(653, 589)
        Me.GroupBox5.TabIndex = 0
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Staff Details"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(327, 130)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(34, 17)
        Me.Label43.TabIndex = 5
        Me.Label43.Text = "FTE"
        '
        'txtFTE
        '
        Me.txtFTE.Location = New System.Drawing.Point(507, 127)
        Me.txtFTE.Name = "txtFTE"
        Me.txtFTE.Size = New System.Drawing.Size(130, 24)
        Me.txtFTE.TabIndex = 4
        Me.txtFTE.Tag = "FTE/n"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(6, 480)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(139, 17)
        Me.Label28.TabIndex = 3
        Me.Label28.Text = "Contract End Date"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(6, 455)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(148, 17)
        Me.Label27.TabIndex = 3
        Me.Label27.Text = "Contract Start Date"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(6, 380)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(107, 17)
        Me.Label26.TabIndex = 3
        Me.Label26.Text = "Contract Type"
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(328, 430)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(179, 17)
        Me.Label48.TabIndex = 3
        Me.Label48.Text = "Absence on Census Day"
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(328, 380)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(152, 17)
        Me.Label51.TabIndex = 3
        Me.Label51.Text = "Pay Range Maximum"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(328, 355)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(147, 17)
        Me.Label50.TabIndex = 3
        Me.Label50.Text = "Pay Range Minimum"
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(328, 330)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(114, 17)
        Me.Label49.TabIndex = 3
        Me.Label49.Text = "Pay Framework"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(328, 305)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(123, 17)
        Me.Label25.TabIndex = 3
        Me.Label25.Text = "Pay Review Date"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(328, 280)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(128, 17)
        Me.Label42.TabIndex = 3
        Me.Label42.Text = "Safeguard Salary"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(6, 355)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(85, 17)
        Me.Label24.TabIndex = 3
        Me.Label24.Text = "QTS Route"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(328, 255)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(70, 17)
        Me.Label41.TabIndex = 3
        Me.Label41.Text = "Total Pay"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(6, 330)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(95, 17)
        Me.Label23.TabIndex = 3
        Me.Label23.Text = "HLTA Status"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(339, 458)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(87, 17)
        Me.Label40.TabIndex = 3
        Me.Label40.Text = "Spine Point"
        Me.Label40.Visible = False
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(6, 305)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(80, 17)
        Me.Label22.TabIndex = 3
        Me.Label22.Text = "QT Status"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(328, 230)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(134, 17)
        Me.Label39.TabIndex = 3
        Me.Label39.Text = "Region Pay Range"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(6, 280)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(70, 17)
        Me.Label21.TabIndex = 3
        Me.Label21.Text = "Disability"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(328, 205)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(81, 17)
        Me.Label38.TabIndex = 3
        Me.Label38.Text = "Pay Range"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(6, 255)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(68, 17)
        Me.Label20.TabIndex = 3
        Me.Label20.Text = "Ethnicity"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(328, 180)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(117, 17)
        Me.Label37.TabIndex = 3
        Me.Label37.Text = "Weeks per Year"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(6, 230)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(99, 17)
        Me.Label19.TabIndex = 3
        Me.Label19.Text = "Date of Birth"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(328, 155)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(81, 17)
        Me.Label36.TabIndex = 3
        Me.Label36.Text = "FTE Hours"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(6, 205)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(59, 17)
        Me.Label18.TabIndex = 3
        Me.Label18.Text = "Gender"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(328, 105)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(126, 17)
        Me.Label35.TabIndex = 3
        Me.Label35.Text = "Hours per Week "
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(6, 180)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(140, 17)
        Me.Label17.TabIndex = 3
        Me.Label17.Text = "Preferred Surname"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(328, 80)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(48, 17)
        Me.Label34.TabIndex = 3
        Me.Label34.Text = "Estab"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(6, 155)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(126, 17)
        Me.Label16.TabIndex = 3
        Me.Label16.Text = "Former Surname"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(328, 55)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(118, 17)
        Me.Label33.TabIndex = 3
        Me.Label33.Text = "LA School Level"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(6, 130)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(103, 17)
        Me.Label15.TabIndex = 3
        Me.Label15.Text = "Middle Names"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(6, 529)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(49, 17)
        Me.Label32.TabIndex = 3
        Me.Label32.Text = "Origin"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(6, 105)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(91, 17)
        Me.Label14.TabIndex = 3
        Me.Label14.Text = "Given Name"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(6, 553)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(129, 17)
        Me.Label31.TabIndex = 3
        Me.Label31.Text = "Destination Code"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(6, 80)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(71, 17)
        Me.Label13.TabIndex = 3
        Me.Label13.Text = "Surname"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(6, 505)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(78, 17)
        Me.Label30.TabIndex = 3
        Me.Label30.Text = "Daily Rate"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(6, 55)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(83, 17)
        Me.Label12.TabIndex = 3
        Me.Label12.Text = "NI Number"
        '
        'txtContractEndDate
        '
        Me.txtContractEndDate.Location = New System.Drawing.Point(192, 477)
        Me.txtContractEndDate.Name = "txtContractEndDate"
        Me.txtContractEndDate.Size = New System.Drawing.Size(130, 24)
        Me.txtContractEndDate.TabIndex = 2
        Me.txtContractEndDate.Tag = "ContractEnd/d"
        '
        'txtContractStartDate
        '
        Me.txtContractStartDate.Location = New System.Drawing.Point(192, 452)
        Me.txtContractStartDate.Name = "txtContractStartDate"
        Me.txtContractStartDate.Size = New System.Drawing.Size(130, 24)
        Me.txtContractStartDate.TabIndex = 2
        Me.txtContractStartDate.Tag = "ContractStart/d"
        '
        'txtPayRangeMaximum
        '
        Me.txtPayRangeMaximum.Location = New System.Drawing.Point(507, 377)
        Me.txtPayRangeMaximum.Name = "txtPayRangeMaximum"
        Me.txtPayRangeMaximum.Size = New System.Drawing.Size(130, 24)
        Me.txtPayRangeMaximum.TabIndex = 2
        Me.txtPayRangeMaximum.Tag = "PayRangeMaximum/n"
        '
        'txtPayRangeMinimum
        '
        Me.txtPayRangeMinimum.Location = New System.Drawing.Point(507, 352)
        Me.txtPayRangeMinimum.Name = "txtPayRangeMinimum"
        Me.txtPayRangeMinimum.Size = New System.Drawing.Size(130, 24)
        Me.txtPayRangeMinimum.TabIndex = 2
        Me.txtPayRangeMinimum.Tag = "PayRangeMinimum/n"
        '
        'txtPayFramework
        '
        Me.txtPayFramework.Location = New System.Drawing.Point(507, 327)
        Me.txtPayFramework.Name = "txtPayFramework"
        Me.txtPayFramework.Size = New System.Drawing.Size(130, 24)
        Me.txtPayFramework.TabIndex = 2
        Me.txtPayFramework.Tag = "PayFramework/t"
        '
        'txtPayReviewDate
        '
        Me.txtPayReviewDate.Location = New System.Drawing.Point(507, 302)
        Me.txtPayReviewDate.Name = "txtPayReviewDate"
        Me.txtPayReviewDate.Size = New System.Drawing.Size(130, 24)
        Me.txtPayReviewDate.TabIndex = 2
        Me.txtPayReviewDate.Tag = "PayReviewDate/d"
        '
        'txtContract
        '
        Me.txtContract.Location = New System.Drawing.Point(192, 377)
        Me.txtContract.Name = "txtContract"
        Me.txtContract.Size = New System.Drawing.Size(130, 24)
        Me.txtContract.TabIndex = 2
        Me.txtContract.Tag = "ContractType/t"
        '
        'txtAbsencesOnDay
        '
        Me.txtAbsencesOnDay.Location = New System.Drawing.Point(541, 427)
        Me.txtAbsencesOnDay.Name = "txtAbsencesOnDay"
        Me.txtAbsencesOnDay.Size = New System.Drawing.Size(96, 24)
        Me.txtAbsencesOnDay.TabIndex = 2
        Me.txtAbsencesOnDay.Tag = "AbsentOnCensusDay/b"
        '
        'txtSafeguardSalary
        '
        Me.txtSafeguardSalary.Location = New System.Drawing.Point(507, 277)
        Me.txtSafeguardSalary.Name = "txtSafeguardSalary"
        Me.txtSafeguardSalary.Size = New System.Drawing.Size(130, 24)
        Me.txtSafeguardSalary.TabIndex = 2
        Me.txtSafeguardSalary.Tag = "Safeguarded/b"
        '
        'txtQTSRoute
        '
        Me.txtQTSRoute.Location = New System.Drawing.Point(192, 352)
        Me.txtQTSRoute.Name = "txtQTSRoute"
        Me.txtQTSRoute.Size = New System.Drawing.Size(130, 24)
        Me.txtQTSRoute.TabIndex = 2
        Me.txtQTSRoute.Tag = "QTSRoute/t"
        '
        'txtTotalPay
        '
        Me.txtTotalPay.Location = New System.Drawing.Point(507, 252)
        Me.txtTotalPay.Name = "txtTotalPay"
        Me.txtTotalPay.Size = New System.Drawing.Size(130, 24)
        Me.txtTotalPay.TabIndex = 2
        Me.txtTotalPay.Tag = "Support Annual Salary/n"
        '
        'txtHLTAStatus
        '
        Me.txtHLTAStatus.Location = New System.Drawing.Point(192, 327)
        Me.txtHLTAStatus.Name = "txtHLTAStatus"
        Me.txtHLTAStatus.Size = New System.Drawing.Size(130, 24)
        Me.txtHLTAStatus.TabIndex = 2
        Me.txtHLTAStatus.Tag = "HLTAStatus/b"
        '
        'txtSpinePoint
        '
        Me.txtSpinePoint.Location = New System.Drawing.Point(518, 455)
        Me.txtSpinePoint.Name = "txtSpinePoint"
        Me.txtSpinePoint.Size = New System.Drawing.Size(130, 24)
        Me.txtSpinePoint.TabIndex = 2
        Me.txtSpinePoint.Tag = "Scale Point/n"
        Me.txtSpinePoint.Visible = False
        '
        'txtQTStatus
        '
        Me.txtQTStatus.Location = New System.Drawing.Point(192, 302)
        Me.txtQTStatus.Name = "txtQTStatus"
        Me.txtQTStatus.Size = New System.Drawing.Size(130, 24)
        Me.txtQTStatus.TabIndex = 2
        Me.txtQTStatus.Tag = "QTStatus/b"
        '
        'txtRegionSpine
        '
        Me.txtRegionSpine.Location = New System.Drawing.Point(507, 227)
        Me.txtRegionSpine.Name = "txtRegionSpine"
        Me.txtRegionSpine.Size = New System.Drawing.Size(130, 24)
        Me.txtRegionSpine.TabIndex = 2
        Me.txtRegionSpine.Tag = "RegionSpine/t"
        '
        'txtDisability
        '
        Me.txtDisability.Location = New System.Drawing.Point(192, 277)
        Me.txtDisability.Name = "txtDisability"
        Me.txtDisability.Size = New System.Drawing.Size(130, 24)
        Me.txtDisability.TabIndex = 2
        Me.txtDisability.Tag = "Disability/t"
        '
        'txtScale
        '
        Me.txtScale.Location = New System.Drawing.Point(507, 202)
        Me.txtScale.Name = "txtScale"
        Me.txtScale.Size = New System.Drawing.Size(130, 24)
        Me.txtScale.TabIndex = 2
        Me.txtScale.Tag = "Scale/t"
        '
        'txtEthnicity
        '
        Me.txtEthnicity.Location = New System.Drawing.Point(192, 252)
        Me.txtEthnicity.Name = "txtEthnicity"
        Me.txtEthnicity.Size = New System.Drawing.Size(130, 24)
        Me.txtEthnicity.TabIndex = 2
        Me.txtEthnicity.Tag = "Ethnicity/t"
        '
        'txtWeeksPerYear
        '
        Me.txtWeeksPerYear.Location = New System.Drawing.Point(507, 177)
        Me.txtWeeksPerYear.Name = "txtWeeksPerYear"
        Me.txtWeeksPerYear.Size = New System.Drawing.Size(130, 24)
        Me.txtWeeksPerYear.TabIndex = 2
        Me.txtWeeksPerYear.Tag = "WeeksPerYear/n"
        '
        'txtDOB
        '
        Me.txtDOB.Location = New System.Drawing.Point(192, 227)
        Me.txtDOB.Name = "txtDOB"
        Me.txtDOB.Size = New System.Drawing.Size(130, 24)
        Me.txtDOB.TabIndex = 2
        Me.txtDOB.Tag = "DOB/d"
        '
        'txtFTEHours
        '
        Me.txtFTEHours.Location = New System.Drawing.Point(507, 152)
        Me.txtFTEHours.Name = "txtFTEHours"
        Me.txtFTEHours.Size = New System.Drawing.Size(130, 24)
        Me.txtFTEHours.TabIndex = 2
        Me.txtFTEHours.Tag = "FTEHours/n"
        '
        'txtGender
        '
        Me.txtGender.Location = New System.Drawing.Point(192, 202)
        Me.txtGender.Name = "txtGender"
        Me.txtGender.Size = New System.Drawing.Size(130, 24)
        Me.txtGender.TabIndex = 2
        Me.txtGender.Tag = "Gender/t"
        '
        'txtHoursPerWeek
        '
        Me.txtHoursPerWeek.Location = New System.Drawing.Point(507, 102)
        Me.txtHoursPerWeek.Name = "txtHoursPerWeek"
        Me.txtHoursPerWeek.Size = New System.Drawing.Size(130, 24)
        Me.txtHoursPerWeek.TabIndex = 2
        Me.txtHoursPerWeek.Tag = "HoursPerWeek/n"
        '
        'txtPsurname
        '
        Me.txtPsurname.Location = New System.Drawing.Point(192, 177)
        Me.txtPsurname.Name = "txtPsurname"
        Me.txtPsurname.Size = New System.Drawing.Size(130, 24)
        Me.txtPsurname.TabIndex = 2
        Me.txtPsurname.Tag = "Previous Names/t"
        '
        'txtStaffEstab
        '
        Me.txtStaffEstab.Location = New System.Drawing.Point(507, 77)
        Me.txtStaffEstab.Name = "txtStaffEstab"
        Me.txtStaffEstab.Size = New System.Drawing.Size(130, 24)
        Me.txtStaffEstab.TabIndex = 2
        Me.txtStaffEstab.Tag = "Estab/t"
        '
        'txtFsurname
        '
        Me.txtFsurname.Location = New System.Drawing.Point(192, 152)
        Me.txtFsurname.Name = "txtFsurname"
        Me.txtFsurname.Size = New System.Drawing.Size(130, 24)
        Me.txtFsurname.TabIndex = 2
        Me.txtFsurname.Tag = "FormerSurname/t"
        '
        'txtLASchoolLevel
        '
        Me.txtLASchoolLevel.Location = New System.Drawing.Point(507, 52)
        Me.txtLASchoolLevel.Name = "txtLASchoolLevel"
        Me.txtLASchoolLevel.Size = New System.Drawing.Size(130, 24)
        Me.txtLASchoolLevel.TabIndex = 2
        Me.txtLASchoolLevel.Tag = "LASchoolLevel/t"
        '
        'txtMiddlenames
        '
        Me.txtMiddlenames.Location = New System.Drawing.Point(192, 127)
        Me.txtMiddlenames.Name = "txtMiddlenames"
        Me.txtMiddlenames.Size = New System.Drawing.Size(130, 24)
        Me.txtMiddlenames.TabIndex = 2
        Me.txtMiddlenames.Tag = "Middle Name/t"
        '
        'txtOrigin
        '
        Me.txtOrigin.Location = New System.Drawing.Point(192, 526)
        Me.txtOrigin.Name = "txtOrigin"
        Me.txtOrigin.Size = New System.Drawing.Size(130, 24)
        Me.txtOrigin.TabIndex = 2
        Me.txtOrigin.Tag = "Origin/t"
        '
        'txtForename
        '
        Me.txtForename.Location = New System.Drawing.Point(192, 102)
        Me.txtForename.Name = "txtForename"
        Me.txtForename.Size = New System.Drawing.Size(130, 24)
        Me.txtForename.TabIndex = 2
        Me.txtForename.Tag = "Forenames/t"
        '
        'txtDestination
        '
        Me.txtDestination.Location = New System.Drawing.Point(192, 550)
        Me.txtDestination.Name = "txtDestination"
        Me.txtDestination.Size = New System.Drawing.Size(130, 24)
        Me.txtDestination.TabIndex = 2
        Me.txtDestination.Tag = "DestinationCode/t"
        '
        'txtSurname
        '
        Me.txtSurname.Location = New System.Drawing.Point(192, 77)
        Me.txtSurname.Name = "txtSurname"
        Me.txtSurname.Size = New System.Drawing.Size(130, 24)
        Me.txtSurname.TabIndex = 2
        Me.txtSurname.Tag = "Surname/t"
        '
        'txtDailyRate
        '
        Me.txtDailyRate.Location = New System.Drawing.Point(192, 502)
        Me.txtDailyRate.Name = "txtDailyRate"
        Me.txtDailyRate.Size = New System.Drawing.Size(130, 24)
        Me.txtDailyRate.TabIndex = 2
        Me.txtDailyRate.Tag = "DailyRate/t"
        '
        'txtNINumber
        '
        Me.txtNINumber.Location = New System.Drawing.Point(192, 52)
        Me.txtNINumber.Name = "txtNINumber"
        Me.txtNINumber.Size = New System.Drawing.Size(130, 24)
        Me.txtNINumber.TabIndex = 2
        Me.txtNINumber.Tag = "NI Number/t"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(328, 30)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(39, 17)
        Me.Label29.TabIndex = 1
        Me.Label29.Text = "Post"
        '
        'txtPost
        '
        Me.txtPost.Location = New System.Drawing.Point(507, 27)
        Me.txtPost.Name = "txtPost"
        Me.txtPost.Size = New System.Drawing.Size(130, 24)
        Me.txtPost.TabIndex = 0
        Me.txtPost.Tag = "Post/t"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(6, 30)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(121, 17)
        Me.Label11.TabIndex = 1
        Me.Label11.Text = "Teacher Number"
        '
        'txtTeacherNo
        '
        Me.txtTeacherNo.Location = New System.Drawing.Point(192, 27)
        Me.txtTeacherNo.Name = "txtTeacherNo"
        Me.txtTeacherNo.ReadOnly = True
        Me.txtTeacherNo.Size = New System.Drawing.Size(130, 24)
        Me.txtTeacherNo.TabIndex = 0
        Me.txtTeacherNo.Tag = "Employee No/n"
        '
        'tbCurriculum
        '
        Me.tbCurriculum.Controls.Add(Me.dgvCurriculum)
        Me.tbCurriculum.Location = New System.Drawing.Point(4, 28)
        Me.tbCurriculum.Margin = New System.Windows.Forms.Padding(4)
        Me.tbCurriculum.Name = "tbCurriculum"
        Me.tbCurriculum.Padding = New System.Windows.Forms.Padding(4)
        Me.tbCurriculum.Size = New System.Drawing.Size(1268, 797)
        Me.tbCurriculum.TabIndex = 3
        Me.tbCurriculum.Text = "Curriculum"
        Me.tbCurriculum.UseVisualStyleBackColor = True
        '
        'dgvCurriculum
        '
        Me.dgvCurriculum.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvCurriculum.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvCurriculum.Location = New System.Drawing.Point(8, 7)
        Me.dgvCurriculum.Name = "dgvCurriculum"
        Me.dgvCurriculum.RowTemplate.Height = 24
        Me.dgvCurriculum.Size = New System.Drawing.Size(1252, 782)
        Me.dgvCurriculum.TabIndex = 0
        '
        'txtStartDate
        '
        Me.txtStartDate.Location = New System.Drawing.Point(192, 403)
        Me.txtStartDate.Name = "txtStartDate"
        Me.txtStartDate.Size = New System.Drawing.Size(130, 24)
        Me.txtStartDate.TabIndex = 2
        Me.txtStartDate.Tag = "Start Date/d"
        '
        'txtLeavingDate
        '
        Me.txtLeavingDate.Location = New System.Drawing.Point(192, 428)
        Me.txtLeavingDate.Name = "txtLeavingDate"
        Me.txtLeavingDate.Size = New System.Drawing.Size(130, 24)
        Me.txtLeavingDate.TabIndex = 2
        Me.txtLeavingDate.Tag = "Leaving Date/d"
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(6, 406)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(82, 17)
        Me.Label52.TabIndex = 3
        Me.Label52.Text = "Start Date"
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(6, 431)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(99, 17)
        Me.Label53.TabIndex = 3
        Me.Label53.Tag = ""
        Me.Label53.Text = "Leaving Date"
        '
        'frmFinanceSWF
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1276, 829)
        Me.ControlBox = False
        Me.Controls.Add(Me.TabControl1)
        Me.Font = New System.Drawing.Font("Verdana", 10.2!)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmFinanceSWF"
        Me.Text = "School Workforce"
        Me.TabControl1.ResumeLayout(False)
        Me.tbHeader.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.tbSchool.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.dgvSupport, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.dgvVacancies, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbStaff.ResumeLayout(False)
        Me.tbStaff.PerformLayout()
        Me.gbStaffType.ResumeLayout(False)
        Me.gbStaffType.PerformLayout()
        Me.tabExtras.ResumeLayout(False)
        Me.tbAbsence.ResumeLayout(False)
        Me.tbAbsence.PerformLayout()
        CType(Me.dgvAbsence, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbRoles.ResumeLayout(False)
        Me.tbRoles.PerformLayout()
        CType(Me.dgvRoles, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbQualifications.ResumeLayout(False)
        Me.tbQualifications.PerformLayout()
        CType(Me.dgvQualifications, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbExtraPayments.ResumeLayout(False)
        Me.tbExtraPayments.PerformLayout()
        CType(Me.dgvExtraPayments, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.tbCurriculum.ResumeLayout(False)
        CType(Me.dgvCurriculum, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
