Partial Class frmAdmissionsAdminister
    Inherits SAForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ofdPictures = New System.Windows.Forms.OpenFileDialog()
        Me.gbDetails = New System.Windows.Forms.GroupBox()
        Me.gbAddress = New System.Windows.Forms.GroupBox()
        Me.txtAddress = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtPostcode = New System.Windows.Forms.TextBox()
        Me.txtTown = New System.Windows.Forms.TextBox()
        Me.txtCounty = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.gbGender = New System.Windows.Forms.GroupBox()
        Me.rbFemale = New System.Windows.Forms.RadioButton()
        Me.rbMale = New System.Windows.Forms.RadioButton()
        Me.butLoadPicture = New System.Windows.Forms.Button()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.chkAppActive = New System.Windows.Forms.CheckBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtAgeReason = New System.Windows.Forms.TextBox()
        Me.txtCandidateID = New System.Windows.Forms.TextBox()
        Me.txtAuditTrail = New System.Windows.Forms.TextBox()
        Me.txtAdditionalInfo = New System.Windows.Forms.TextBox()
        Me.txtDOB = New System.Windows.Forms.TextBox()
        Me.txtALastname = New System.Windows.Forms.TextBox()
        Me.txtAMiddlenames = New System.Windows.Forms.TextBox()
        Me.txtAFirstname = New System.Windows.Forms.TextBox()
        Me.pbApplicant = New System.Windows.Forms.PictureBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tbSchool = New System.Windows.Forms.TabPage()
        Me.gbSchool = New System.Windows.Forms.GroupBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.txtPrimary = New System.Windows.Forms.TextBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.txtPrimaryAddress = New System.Windows.Forms.TextBox()
        Me.txtPrimaryHead = New System.Windows.Forms.TextBox()
        Me.txtPrimaryPostcode = New System.Windows.Forms.TextBox()
        Me.txtPrimaryPhone = New System.Windows.Forms.TextBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtLA = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.txtPLastname = New System.Windows.Forms.TextBox()
        Me.txtPTitle = New System.Windows.Forms.TextBox()
        Me.txtSecondContactNumber = New System.Windows.Forms.TextBox()
        Me.txtMobile = New System.Windows.Forms.TextBox()
        Me.txtWork = New System.Windows.Forms.TextBox()
        Me.txtActivityDate = New System.Windows.Forms.TextBox()
        Me.txtSecondContactName = New System.Windows.Forms.TextBox()
        Me.txtHome = New System.Windows.Forms.TextBox()
        Me.txtUsername = New System.Windows.Forms.TextBox()
        Me.txtPFirstname = New System.Windows.Forms.TextBox()
        Me.tbExamDays = New System.Windows.Forms.TabPage()
        Me.lblLastNumber = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtRankedScore = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.txtSecondExamDayNumber = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.txtCUSID = New System.Windows.Forms.TextBox()
        Me.chkSecondStage = New System.Windows.Forms.CheckBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.txtRank2 = New System.Windows.Forms.TextBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.txtEssayScore = New System.Windows.Forms.TextBox()
        Me.txtTotalScore2 = New System.Windows.Forms.TextBox()
        Me.txtFirstRoundScore = New System.Windows.Forms.TextBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.txtMathsScore = New System.Windows.Forms.TextBox()
        Me.txtAgeAdjustment = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.txtFormGroup = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtHouseGroup = New System.Windows.Forms.TextBox()
        Me.txtOffer = New System.Windows.Forms.TextBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.chkSEN = New System.Windows.Forms.CheckBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.cmbSeating = New System.Windows.Forms.ComboBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.txtEnglish = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtReasoning = New System.Windows.Forms.TextBox()
        Me.txtExamDayNumber = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.chkReserve = New System.Windows.Forms.CheckBox()
        Me.cmbActualCentre = New System.Windows.Forms.ComboBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.chkTALBEVIOPass = New System.Windows.Forms.CheckBox()
        Me.txtRank1 = New System.Windows.Forms.TextBox()
        Me.txtTotalScore = New System.Windows.Forms.TextBox()
        Me.chkPELSARAPass = New System.Windows.Forms.CheckBox()
        Me.txtChosenCentre = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.chkEmail = New System.Windows.Forms.CheckBox()
        Me.butArchiveAll = New System.Windows.Forms.Button()
        Me.butArchiveIncomplete = New System.Windows.Forms.Button()
        Me.butArchive = New System.Windows.Forms.Button()
        Me.chkParentFirstName = New System.Windows.Forms.CheckBox()
        Me.chkParentLastName = New System.Windows.Forms.CheckBox()
        Me.chkPostcode = New System.Windows.Forms.CheckBox()
        Me.chkDOB = New System.Windows.Forms.CheckBox()
        Me.chkChildFirstName = New System.Windows.Forms.CheckBox()
        Me.chkChildLastName = New System.Windows.Forms.CheckBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.gbFilter = New System.Windows.Forms.GroupBox()
        Me.chkMale = New System.Windows.Forms.CheckBox()
        Me.chkPELSARAPassFilter2 = New System.Windows.Forms.CheckBox()
        Me.chkPELSARAPassFilter1 = New System.Windows.Forms.CheckBox()
        Me.chkReserveFilter = New System.Windows.Forms.CheckBox()
        Me.chkFemale = New System.Windows.Forms.CheckBox()
        Me.chkNoPicture = New System.Windows.Forms.CheckBox()
        Me.butAddApplicant = New System.Windows.Forms.Button()
        Me.lblCount = New System.Windows.Forms.Label()
        Me.lstApplicants = New System.Windows.Forms.ListBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkNonActive = New System.Windows.Forms.CheckBox()
        Me.cmbDisplay = New System.Windows.Forms.ComboBox()
        Me.chkActive = New System.Windows.Forms.CheckBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.lstSiblings = New System.Windows.Forms.ListBox()
        Me.gbDetails.SuspendLayout()
        Me.gbAddress.SuspendLayout()
        Me.gbGender.SuspendLayout()
        CType(Me.pbApplicant, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.tbSchool.SuspendLayout()
        Me.gbSchool.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.tbExamDays.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.gbFilter.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'ofdPictures
        '
        Me.ofdPictures.Filter = "Picture Files|*.gif;*.jpg;*.png;*.bmp"
        '
        'gbDetails
        '
        Me.gbDetails.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbDetails.Controls.Add(Me.gbAddress)
        Me.gbDetails.Controls.Add(Me.gbGender)
        Me.gbDetails.Controls.Add(Me.butLoadPicture)
        Me.gbDetails.Controls.Add(Me.Label47)
        Me.gbDetails.Controls.Add(Me.Label9)
        Me.gbDetails.Controls.Add(Me.chkAppActive)
        Me.gbDetails.Controls.Add(Me.Label7)
        Me.gbDetails.Controls.Add(Me.Label24)
        Me.gbDetails.Controls.Add(Me.Label10)
        Me.gbDetails.Controls.Add(Me.Label5)
        Me.gbDetails.Controls.Add(Me.Label4)
        Me.gbDetails.Controls.Add(Me.Label3)
        Me.gbDetails.Controls.Add(Me.Label2)
        Me.gbDetails.Controls.Add(Me.txtAgeReason)
        Me.gbDetails.Controls.Add(Me.txtCandidateID)
        Me.gbDetails.Controls.Add(Me.txtAuditTrail)
        Me.gbDetails.Controls.Add(Me.txtAdditionalInfo)
        Me.gbDetails.Controls.Add(Me.txtDOB)
        Me.gbDetails.Controls.Add(Me.txtALastname)
        Me.gbDetails.Controls.Add(Me.txtAMiddlenames)
        Me.gbDetails.Controls.Add(Me.txtAFirstname)
        Me.gbDetails.Controls.Add(Me.pbApplicant)
        Me.gbDetails.Controls.Add(Me.TabControl1)
        Me.gbDetails.Location = New System.Drawing.Point(340, 98)
        Me.gbDetails.Margin = New System.Windows.Forms.Padding(4)
        Me.gbDetails.Name = "gbDetails"
        Me.gbDetails.Padding = New System.Windows.Forms.Padding(4)
        Me.gbDetails.Size = New System.Drawing.Size(976, 768)
        Me.gbDetails.TabIndex = 3
        Me.gbDetails.TabStop = False
        Me.gbDetails.Text = "Child"
        '
        'gbAddress
        '
        Me.gbAddress.Controls.Add(Me.txtAddress)
        Me.gbAddress.Controls.Add(Me.Label22)
        Me.gbAddress.Controls.Add(Me.txtPostcode)
        Me.gbAddress.Controls.Add(Me.txtTown)
        Me.gbAddress.Controls.Add(Me.txtCounty)
        Me.gbAddress.Controls.Add(Me.Label21)
        Me.gbAddress.Controls.Add(Me.Label41)
        Me.gbAddress.Location = New System.Drawing.Point(568, 214)
        Me.gbAddress.Margin = New System.Windows.Forms.Padding(4)
        Me.gbAddress.Name = "gbAddress"
        Me.gbAddress.Padding = New System.Windows.Forms.Padding(4)
        Me.gbAddress.Size = New System.Drawing.Size(388, 163)
        Me.gbAddress.TabIndex = 21
        Me.gbAddress.TabStop = False
        Me.gbAddress.Text = "Address"
        '
        'txtAddress
        '
        Me.txtAddress.Location = New System.Drawing.Point(128, 17)
        Me.txtAddress.Margin = New System.Windows.Forms.Padding(4)
        Me.txtAddress.Multiline = True
        Me.txtAddress.Name = "txtAddress"
        Me.txtAddress.Size = New System.Drawing.Size(251, 57)
        Me.txtAddress.TabIndex = 0
        Me.txtAddress.Tag = "AddressRoad/t"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(8, 84)
        Me.Label22.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(42, 17)
        Me.Label22.TabIndex = 1
        Me.Label22.Text = "Town"
        '
        'txtPostcode
        '
        Me.txtPostcode.Location = New System.Drawing.Point(128, 132)
        Me.txtPostcode.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPostcode.Name = "txtPostcode"
        Me.txtPostcode.Size = New System.Drawing.Size(148, 22)
        Me.txtPostcode.TabIndex = 6
        Me.txtPostcode.Tag = "aDDRESSpostcode/t"
        '
        'txtTown
        '
        Me.txtTown.Location = New System.Drawing.Point(128, 78)
        Me.txtTown.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTown.Name = "txtTown"
        Me.txtTown.Size = New System.Drawing.Size(251, 22)
        Me.txtTown.TabIndex = 2
        Me.txtTown.Tag = "aDDRESStown/t"
        '
        'txtCounty
        '
        Me.txtCounty.Location = New System.Drawing.Point(128, 105)
        Me.txtCounty.Margin = New System.Windows.Forms.Padding(4)
        Me.txtCounty.Name = "txtCounty"
        Me.txtCounty.Size = New System.Drawing.Size(251, 22)
        Me.txtCounty.TabIndex = 4
        Me.txtCounty.Tag = "aDDRESScounty/t"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(8, 135)
        Me.Label21.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(67, 17)
        Me.Label21.TabIndex = 5
        Me.Label21.Text = "Postcode"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(8, 110)
        Me.Label41.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(52, 17)
        Me.Label41.TabIndex = 3
        Me.Label41.Text = "County"
        '
        'gbGender
        '
        Me.gbGender.Controls.Add(Me.rbFemale)
        Me.gbGender.Controls.Add(Me.rbMale)
        Me.gbGender.Location = New System.Drawing.Point(568, 20)
        Me.gbGender.Margin = New System.Windows.Forms.Padding(4)
        Me.gbGender.Name = "gbGender"
        Me.gbGender.Padding = New System.Windows.Forms.Padding(4)
        Me.gbGender.Size = New System.Drawing.Size(101, 105)
        Me.gbGender.TabIndex = 15
        Me.gbGender.TabStop = False
        Me.gbGender.Text = "Gender"
        '
        'rbFemale
        '
        Me.rbFemale.AutoSize = True
        Me.rbFemale.Location = New System.Drawing.Point(15, 33)
        Me.rbFemale.Margin = New System.Windows.Forms.Padding(4)
        Me.rbFemale.Name = "rbFemale"
        Me.rbFemale.Size = New System.Drawing.Size(75, 21)
        Me.rbFemale.TabIndex = 0
        Me.rbFemale.Text = "Female"
        Me.rbFemale.UseVisualStyleBackColor = True
        '
        'rbMale
        '
        Me.rbMale.AutoSize = True
        Me.rbMale.Checked = True
        Me.rbMale.Location = New System.Drawing.Point(15, 60)
        Me.rbMale.Margin = New System.Windows.Forms.Padding(4)
        Me.rbMale.Name = "rbMale"
        Me.rbMale.Size = New System.Drawing.Size(59, 21)
        Me.rbMale.TabIndex = 1
        Me.rbMale.TabStop = True
        Me.rbMale.Text = "Male"
        Me.rbMale.UseVisualStyleBackColor = True
        '
        'butLoadPicture
        '
        Me.butLoadPicture.Location = New System.Drawing.Point(847, 20)
        Me.butLoadPicture.Margin = New System.Windows.Forms.Padding(4)
        Me.butLoadPicture.Name = "butLoadPicture"
        Me.butLoadPicture.Size = New System.Drawing.Size(72, 57)
        Me.butLoadPicture.TabIndex = 16
        Me.butLoadPicture.Text = "Upload Picture"
        Me.butLoadPicture.UseVisualStyleBackColor = True
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(14, 287)
        Me.Label47.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(72, 17)
        Me.Label47.TabIndex = 14
        Me.Label47.Text = "Audit Trail"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(10, 219)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(144, 17)
        Me.Label9.TabIndex = 10
        Me.Label9.Text = "Additional Information"
        '
        'chkAppActive
        '
        Me.chkAppActive.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.chkAppActive.Font = New System.Drawing.Font("Verdana", 10.0!, System.Drawing.FontStyle.Bold)
        Me.chkAppActive.Location = New System.Drawing.Point(693, 158)
        Me.chkAppActive.Margin = New System.Windows.Forms.Padding(4)
        Me.chkAppActive.Name = "chkAppActive"
        Me.chkAppActive.Padding = New System.Windows.Forms.Padding(20, 0, 0, 0)
        Me.chkAppActive.Size = New System.Drawing.Size(249, 47)
        Me.chkAppActive.TabIndex = 19
        Me.chkAppActive.Tag = "appactive"
        Me.chkAppActive.Text = "Active Application"
        Me.chkAppActive.UseVisualStyleBackColor = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(8, 241)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(134, 17)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "Chosen Test Centre"
        Me.Label7.Visible = False
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label24.Location = New System.Drawing.Point(565, 158)
        Me.Label24.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(110, 17)
        Me.Label24.TabIndex = 17
        Me.Label24.Text = "Candidate ID"
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(10, 135)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(132, 58)
        Me.Label10.TabIndex = 8
        Me.Label10.Text = "Reason for being out of age range "
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(10, 107)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(87, 17)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "Date of Birth"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(10, 79)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(76, 17)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Last Name"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(10, 51)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(97, 17)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Middle Names"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(10, 23)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(76, 17)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "First Name"
        '
        'txtAgeReason
        '
        Me.txtAgeReason.Location = New System.Drawing.Point(168, 132)
        Me.txtAgeReason.Margin = New System.Windows.Forms.Padding(4)
        Me.txtAgeReason.Multiline = True
        Me.txtAgeReason.Name = "txtAgeReason"
        Me.txtAgeReason.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtAgeReason.Size = New System.Drawing.Size(376, 75)
        Me.txtAgeReason.TabIndex = 9
        Me.txtAgeReason.Tag = "agereason/t"
        '
        'txtCandidateID
        '
        Me.txtCandidateID.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Bold)
        Me.txtCandidateID.Location = New System.Drawing.Point(569, 178)
        Me.txtCandidateID.Margin = New System.Windows.Forms.Padding(4)
        Me.txtCandidateID.Name = "txtCandidateID"
        Me.txtCandidateID.Size = New System.Drawing.Size(101, 24)
        Me.txtCandidateID.TabIndex = 18
        Me.txtCandidateID.Tag = ""
        '
        'txtAuditTrail
        '
        Me.txtAuditTrail.Location = New System.Drawing.Point(168, 284)
        Me.txtAuditTrail.Margin = New System.Windows.Forms.Padding(4)
        Me.txtAuditTrail.Multiline = True
        Me.txtAuditTrail.Name = "txtAuditTrail"
        Me.txtAuditTrail.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtAuditTrail.Size = New System.Drawing.Size(376, 69)
        Me.txtAuditTrail.TabIndex = 13
        Me.txtAuditTrail.Tag = "audittrail/t"
        '
        'txtAdditionalInfo
        '
        Me.txtAdditionalInfo.Location = New System.Drawing.Point(168, 214)
        Me.txtAdditionalInfo.Margin = New System.Windows.Forms.Padding(4)
        Me.txtAdditionalInfo.Multiline = True
        Me.txtAdditionalInfo.Name = "txtAdditionalInfo"
        Me.txtAdditionalInfo.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtAdditionalInfo.Size = New System.Drawing.Size(376, 62)
        Me.txtAdditionalInfo.TabIndex = 11
        Me.txtAdditionalInfo.Tag = "additionalinfo/t"
        '
        'txtDOB
        '
        Me.txtDOB.Location = New System.Drawing.Point(168, 104)
        Me.txtDOB.Margin = New System.Windows.Forms.Padding(4)
        Me.txtDOB.Name = "txtDOB"
        Me.txtDOB.Size = New System.Drawing.Size(376, 22)
        Me.txtDOB.TabIndex = 7
        Me.txtDOB.Tag = "dob/d"
        '
        'txtALastname
        '
        Me.txtALastname.Location = New System.Drawing.Point(168, 76)
        Me.txtALastname.Margin = New System.Windows.Forms.Padding(4)
        Me.txtALastname.Name = "txtALastname"
        Me.txtALastname.Size = New System.Drawing.Size(376, 22)
        Me.txtALastname.TabIndex = 5
        Me.txtALastname.Tag = "lastname/t"
        '
        'txtAMiddlenames
        '
        Me.txtAMiddlenames.Location = New System.Drawing.Point(168, 48)
        Me.txtAMiddlenames.Margin = New System.Windows.Forms.Padding(4)
        Me.txtAMiddlenames.Name = "txtAMiddlenames"
        Me.txtAMiddlenames.Size = New System.Drawing.Size(376, 22)
        Me.txtAMiddlenames.TabIndex = 3
        Me.txtAMiddlenames.Tag = "middlenames/t"
        '
        'txtAFirstname
        '
        Me.txtAFirstname.Location = New System.Drawing.Point(168, 20)
        Me.txtAFirstname.Margin = New System.Windows.Forms.Padding(4)
        Me.txtAFirstname.Name = "txtAFirstname"
        Me.txtAFirstname.Size = New System.Drawing.Size(376, 22)
        Me.txtAFirstname.TabIndex = 1
        Me.txtAFirstname.Tag = "firstname/t"
        '
        'pbApplicant
        '
        Me.pbApplicant.Location = New System.Drawing.Point(693, 20)
        Me.pbApplicant.Margin = New System.Windows.Forms.Padding(4)
        Me.pbApplicant.Name = "pbApplicant"
        Me.pbApplicant.Size = New System.Drawing.Size(102, 130)
        Me.pbApplicant.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pbApplicant.TabIndex = 0
        Me.pbApplicant.TabStop = False
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tbSchool)
        Me.TabControl1.Controls.Add(Me.tbExamDays)
        Me.TabControl1.Location = New System.Drawing.Point(13, 361)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(4)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(955, 339)
        Me.TabControl1.TabIndex = 0
        '
        'tbSchool
        '
        Me.tbSchool.Controls.Add(Me.gbSchool)
        Me.tbSchool.Controls.Add(Me.GroupBox6)
        Me.tbSchool.Location = New System.Drawing.Point(4, 25)
        Me.tbSchool.Margin = New System.Windows.Forms.Padding(4)
        Me.tbSchool.Name = "tbSchool"
        Me.tbSchool.Padding = New System.Windows.Forms.Padding(4)
        Me.tbSchool.Size = New System.Drawing.Size(947, 310)
        Me.tbSchool.TabIndex = 0
        Me.tbSchool.Text = "Parents and School"
        Me.tbSchool.UseVisualStyleBackColor = True
        '
        'gbSchool
        '
        Me.gbSchool.Controls.Add(Me.Label43)
        Me.gbSchool.Controls.Add(Me.txtPrimary)
        Me.gbSchool.Controls.Add(Me.Label42)
        Me.gbSchool.Controls.Add(Me.txtPrimaryAddress)
        Me.gbSchool.Controls.Add(Me.txtPrimaryHead)
        Me.gbSchool.Controls.Add(Me.txtPrimaryPostcode)
        Me.gbSchool.Controls.Add(Me.txtPrimaryPhone)
        Me.gbSchool.Location = New System.Drawing.Point(600, 7)
        Me.gbSchool.Margin = New System.Windows.Forms.Padding(4)
        Me.gbSchool.Name = "gbSchool"
        Me.gbSchool.Padding = New System.Windows.Forms.Padding(4)
        Me.gbSchool.Size = New System.Drawing.Size(300, 256)
        Me.gbSchool.TabIndex = 1
        Me.gbSchool.TabStop = False
        Me.gbSchool.Text = "School"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(13, 210)
        Me.Label43.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(42, 17)
        Me.Label43.TabIndex = 5
        Me.Label43.Text = "Head"
        '
        'txtPrimary
        '
        Me.txtPrimary.Location = New System.Drawing.Point(76, 26)
        Me.txtPrimary.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPrimary.Name = "txtPrimary"
        Me.txtPrimary.Size = New System.Drawing.Size(205, 22)
        Me.txtPrimary.TabIndex = 1
        Me.txtPrimary.Tag = "PrimarySchool/t"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(13, 30)
        Me.Label42.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(56, 17)
        Me.Label42.TabIndex = 0
        Me.Label42.Text = "Primary"
        '
        'txtPrimaryAddress
        '
        Me.txtPrimaryAddress.Location = New System.Drawing.Point(76, 58)
        Me.txtPrimaryAddress.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPrimaryAddress.Multiline = True
        Me.txtPrimaryAddress.Name = "txtPrimaryAddress"
        Me.txtPrimaryAddress.Size = New System.Drawing.Size(205, 73)
        Me.txtPrimaryAddress.TabIndex = 2
        Me.txtPrimaryAddress.Tag = "PrimarySchoolAddress/t"
        '
        'txtPrimaryHead
        '
        Me.txtPrimaryHead.Location = New System.Drawing.Point(76, 207)
        Me.txtPrimaryHead.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPrimaryHead.Name = "txtPrimaryHead"
        Me.txtPrimaryHead.Size = New System.Drawing.Size(207, 22)
        Me.txtPrimaryHead.TabIndex = 6
        Me.txtPrimaryHead.Tag = "PrimarySchoolHead/t"
        '
        'txtPrimaryPostcode
        '
        Me.txtPrimaryPostcode.Location = New System.Drawing.Point(76, 139)
        Me.txtPrimaryPostcode.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPrimaryPostcode.Name = "txtPrimaryPostcode"
        Me.txtPrimaryPostcode.Size = New System.Drawing.Size(205, 22)
        Me.txtPrimaryPostcode.TabIndex = 3
        Me.txtPrimaryPostcode.Tag = "PrimaryPostcode/t"
        '
        'txtPrimaryPhone
        '
        Me.txtPrimaryPhone.Location = New System.Drawing.Point(76, 171)
        Me.txtPrimaryPhone.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPrimaryPhone.Name = "txtPrimaryPhone"
        Me.txtPrimaryPhone.Size = New System.Drawing.Size(205, 22)
        Me.txtPrimaryPhone.TabIndex = 4
        Me.txtPrimaryPhone.Tag = "PrimaryPhone/t"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Button1)
        Me.GroupBox6.Controls.Add(Me.Label15)
        Me.GroupBox6.Controls.Add(Me.Label14)
        Me.GroupBox6.Controls.Add(Me.Label44)
        Me.GroupBox6.Controls.Add(Me.Label13)
        Me.GroupBox6.Controls.Add(Me.Label45)
        Me.GroupBox6.Controls.Add(Me.Label18)
        Me.GroupBox6.Controls.Add(Me.txtLA)
        Me.GroupBox6.Controls.Add(Me.Label17)
        Me.GroupBox6.Controls.Add(Me.Label26)
        Me.GroupBox6.Controls.Add(Me.Label25)
        Me.GroupBox6.Controls.Add(Me.Label20)
        Me.GroupBox6.Controls.Add(Me.Label16)
        Me.GroupBox6.Controls.Add(Me.Label12)
        Me.GroupBox6.Controls.Add(Me.txtEmail)
        Me.GroupBox6.Controls.Add(Me.txtPLastname)
        Me.GroupBox6.Controls.Add(Me.txtPTitle)
        Me.GroupBox6.Controls.Add(Me.txtSecondContactNumber)
        Me.GroupBox6.Controls.Add(Me.txtMobile)
        Me.GroupBox6.Controls.Add(Me.txtWork)
        Me.GroupBox6.Controls.Add(Me.txtActivityDate)
        Me.GroupBox6.Controls.Add(Me.txtSecondContactName)
        Me.GroupBox6.Controls.Add(Me.txtHome)
        Me.GroupBox6.Controls.Add(Me.txtUsername)
        Me.GroupBox6.Controls.Add(Me.txtPFirstname)
        Me.GroupBox6.Location = New System.Drawing.Point(8, 7)
        Me.GroupBox6.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox6.Size = New System.Drawing.Size(579, 256)
        Me.GroupBox6.TabIndex = 0
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Parent"
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(362, 198)
        Me.Button1.Margin = New System.Windows.Forms.Padding(4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(199, 43)
        Me.Button1.TabIndex = 24
        Me.Button1.Text = "Confirmation Email"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(11, 171)
        Me.Label15.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(42, 17)
        Me.Label15.TabIndex = 10
        Me.Label15.Text = "Email"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(8, 80)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(76, 17)
        Me.Label14.TabIndex = 4
        Me.Label14.Text = "Last Name"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(9, 106)
        Me.Label44.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(66, 17)
        Me.Label44.TabIndex = 6
        Me.Label44.Tag = ""
        Me.Label44.Text = "Home LA"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(9, 28)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(35, 17)
        Me.Label13.TabIndex = 0
        Me.Label13.Text = "Title"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(11, 224)
        Me.Label45.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(49, 17)
        Me.Label45.TabIndex = 14
        Me.Label45.Text = "Phone"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(309, 53)
        Me.Label18.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(49, 17)
        Me.Label18.TabIndex = 18
        Me.Label18.Text = "Mobile"
        '
        'txtLA
        '
        Me.txtLA.Location = New System.Drawing.Point(99, 104)
        Me.txtLA.Margin = New System.Windows.Forms.Padding(4)
        Me.txtLA.Name = "txtLA"
        Me.txtLA.Size = New System.Drawing.Size(196, 22)
        Me.txtLA.TabIndex = 7
        Me.txtLA.Tag = "LocalAuthority/t"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(309, 80)
        Me.Label17.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(41, 17)
        Me.Label17.TabIndex = 20
        Me.Label17.Text = "Work"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(309, 105)
        Me.Label26.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(96, 17)
        Me.Label26.TabIndex = 22
        Me.Label26.Text = "Last Activity"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(11, 137)
        Me.Label25.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(81, 17)
        Me.Label25.TabIndex = 8
        Me.Label25.Text = "Username"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(11, 194)
        Me.Label20.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(116, 17)
        Me.Label20.TabIndex = 12
        Me.Label20.Text = "Additional Parent"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(309, 28)
        Me.Label16.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(45, 17)
        Me.Label16.TabIndex = 16
        Me.Label16.Text = "Home"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(9, 54)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(76, 17)
        Me.Label12.TabIndex = 2
        Me.Label12.Text = "First Name"
        '
        'txtEmail
        '
        Me.txtEmail.Location = New System.Drawing.Point(100, 168)
        Me.txtEmail.Margin = New System.Windows.Forms.Padding(4)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(464, 22)
        Me.txtEmail.TabIndex = 11
        Me.txtEmail.Tag = "email/t"
        '
        'txtPLastname
        '
        Me.txtPLastname.Location = New System.Drawing.Point(100, 77)
        Me.txtPLastname.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPLastname.Name = "txtPLastname"
        Me.txtPLastname.Size = New System.Drawing.Size(195, 22)
        Me.txtPLastname.TabIndex = 5
        Me.txtPLastname.Tag = "lastname/t"
        '
        'txtPTitle
        '
        Me.txtPTitle.Location = New System.Drawing.Point(99, 23)
        Me.txtPTitle.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPTitle.Name = "txtPTitle"
        Me.txtPTitle.Size = New System.Drawing.Size(83, 22)
        Me.txtPTitle.TabIndex = 1
        Me.txtPTitle.Tag = "title/t"
        '
        'txtSecondContactNumber
        '
        Me.txtSecondContactNumber.Location = New System.Drawing.Point(135, 221)
        Me.txtSecondContactNumber.Margin = New System.Windows.Forms.Padding(4)
        Me.txtSecondContactNumber.Name = "txtSecondContactNumber"
        Me.txtSecondContactNumber.Size = New System.Drawing.Size(174, 22)
        Me.txtSecondContactNumber.TabIndex = 15
        Me.txtSecondContactNumber.Tag = "SecondContactNumber/t"
        '
        'txtMobile
        '
        Me.txtMobile.Location = New System.Drawing.Point(385, 50)
        Me.txtMobile.Margin = New System.Windows.Forms.Padding(4)
        Me.txtMobile.Name = "txtMobile"
        Me.txtMobile.Size = New System.Drawing.Size(176, 22)
        Me.txtMobile.TabIndex = 19
        Me.txtMobile.Tag = "mobilephone/t"
        '
        'txtWork
        '
        Me.txtWork.Location = New System.Drawing.Point(385, 77)
        Me.txtWork.Margin = New System.Windows.Forms.Padding(4)
        Me.txtWork.Name = "txtWork"
        Me.txtWork.Size = New System.Drawing.Size(177, 22)
        Me.txtWork.TabIndex = 21
        Me.txtWork.Tag = "workphone/t"
        '
        'txtActivityDate
        '
        Me.txtActivityDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtActivityDate.Location = New System.Drawing.Point(326, 134)
        Me.txtActivityDate.Margin = New System.Windows.Forms.Padding(4)
        Me.txtActivityDate.Name = "txtActivityDate"
        Me.txtActivityDate.ReadOnly = True
        Me.txtActivityDate.Size = New System.Drawing.Size(237, 23)
        Me.txtActivityDate.TabIndex = 23
        Me.txtActivityDate.Tag = ""
        '
        'txtSecondContactName
        '
        Me.txtSecondContactName.Location = New System.Drawing.Point(135, 191)
        Me.txtSecondContactName.Margin = New System.Windows.Forms.Padding(4)
        Me.txtSecondContactName.Name = "txtSecondContactName"
        Me.txtSecondContactName.Size = New System.Drawing.Size(219, 22)
        Me.txtSecondContactName.TabIndex = 13
        Me.txtSecondContactName.Tag = "SecondContactName/t"
        '
        'txtHome
        '
        Me.txtHome.Location = New System.Drawing.Point(386, 23)
        Me.txtHome.Margin = New System.Windows.Forms.Padding(4)
        Me.txtHome.Name = "txtHome"
        Me.txtHome.Size = New System.Drawing.Size(177, 22)
        Me.txtHome.TabIndex = 17
        Me.txtHome.Tag = "homephone/t"
        '
        'txtUsername
        '
        Me.txtUsername.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUsername.Location = New System.Drawing.Point(100, 134)
        Me.txtUsername.Margin = New System.Windows.Forms.Padding(4)
        Me.txtUsername.Name = "txtUsername"
        Me.txtUsername.ReadOnly = True
        Me.txtUsername.Size = New System.Drawing.Size(195, 23)
        Me.txtUsername.TabIndex = 9
        Me.txtUsername.Tag = ""
        '
        'txtPFirstname
        '
        Me.txtPFirstname.Location = New System.Drawing.Point(100, 50)
        Me.txtPFirstname.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPFirstname.Name = "txtPFirstname"
        Me.txtPFirstname.Size = New System.Drawing.Size(195, 22)
        Me.txtPFirstname.TabIndex = 3
        Me.txtPFirstname.Tag = "firstname/t"
        '
        'tbExamDays
        '
        Me.tbExamDays.Controls.Add(Me.lblLastNumber)
        Me.tbExamDays.Controls.Add(Me.GroupBox1)
        Me.tbExamDays.Controls.Add(Me.GroupBox9)
        Me.tbExamDays.Controls.Add(Me.txtChosenCentre)
        Me.tbExamDays.Controls.Add(Me.Label32)
        Me.tbExamDays.Location = New System.Drawing.Point(4, 25)
        Me.tbExamDays.Margin = New System.Windows.Forms.Padding(4)
        Me.tbExamDays.Name = "tbExamDays"
        Me.tbExamDays.Padding = New System.Windows.Forms.Padding(4)
        Me.tbExamDays.Size = New System.Drawing.Size(947, 310)
        Me.tbExamDays.TabIndex = 1
        Me.tbExamDays.Text = "Exam Days"
        Me.tbExamDays.UseVisualStyleBackColor = True
        '
        'lblLastNumber
        '
        Me.lblLastNumber.BackColor = System.Drawing.Color.Gainsboro
        Me.lblLastNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLastNumber.Location = New System.Drawing.Point(186, 254)
        Me.lblLastNumber.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblLastNumber.Name = "lblLastNumber"
        Me.lblLastNumber.Size = New System.Drawing.Size(127, 25)
        Me.lblLastNumber.TabIndex = 2
        Me.lblLastNumber.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.txtRankedScore)
        Me.GroupBox1.Controls.Add(Me.Label30)
        Me.GroupBox1.Controls.Add(Me.txtSecondExamDayNumber)
        Me.GroupBox1.Controls.Add(Me.Label33)
        Me.GroupBox1.Controls.Add(Me.txtCUSID)
        Me.GroupBox1.Controls.Add(Me.chkSecondStage)
        Me.GroupBox1.Controls.Add(Me.Label37)
        Me.GroupBox1.Controls.Add(Me.txtRank2)
        Me.GroupBox1.Controls.Add(Me.Label39)
        Me.GroupBox1.Controls.Add(Me.Label34)
        Me.GroupBox1.Controls.Add(Me.Label36)
        Me.GroupBox1.Controls.Add(Me.txtEssayScore)
        Me.GroupBox1.Controls.Add(Me.txtTotalScore2)
        Me.GroupBox1.Controls.Add(Me.txtFirstRoundScore)
        Me.GroupBox1.Controls.Add(Me.Label40)
        Me.GroupBox1.Controls.Add(Me.txtMathsScore)
        Me.GroupBox1.Controls.Add(Me.txtAgeAdjustment)
        Me.GroupBox1.Controls.Add(Me.Label35)
        Me.GroupBox1.Controls.Add(Me.GroupBox8)
        Me.GroupBox1.Location = New System.Drawing.Point(435, 11)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Size = New System.Drawing.Size(493, 295)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Second Stage"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(8, 232)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(110, 17)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "Ranked Score"
        '
        'txtRankedScore
        '
        Me.txtRankedScore.Location = New System.Drawing.Point(175, 228)
        Me.txtRankedScore.Margin = New System.Windows.Forms.Padding(4)
        Me.txtRankedScore.Name = "txtRankedScore"
        Me.txtRankedScore.Size = New System.Drawing.Size(56, 22)
        Me.txtRankedScore.TabIndex = 16
        Me.txtRankedScore.Tag = "RankedScore/n"
        '
        'Label30
        '
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(5, 43)
        Me.Label30.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(201, 21)
        Me.Label30.TabIndex = 1
        Me.Label30.Text = "Second Exam Day Number"
        '
        'txtSecondExamDayNumber
        '
        Me.txtSecondExamDayNumber.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSecondExamDayNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSecondExamDayNumber.Location = New System.Drawing.Point(241, 38)
        Me.txtSecondExamDayNumber.Margin = New System.Windows.Forms.Padding(4)
        Me.txtSecondExamDayNumber.Name = "txtSecondExamDayNumber"
        Me.txtSecondExamDayNumber.Size = New System.Drawing.Size(205, 23)
        Me.txtSecondExamDayNumber.TabIndex = 2
        Me.txtSecondExamDayNumber.Tag = "SecondExamDayNumber/t"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(8, 264)
        Me.Label33.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(70, 17)
        Me.Label33.TabIndex = 17
        Me.Label33.Text = "LA CUSID"
        '
        'txtCUSID
        '
        Me.txtCUSID.Location = New System.Drawing.Point(175, 255)
        Me.txtCUSID.Margin = New System.Windows.Forms.Padding(4)
        Me.txtCUSID.Name = "txtCUSID"
        Me.txtCUSID.Size = New System.Drawing.Size(301, 22)
        Me.txtCUSID.TabIndex = 18
        Me.txtCUSID.Tag = "CUSID/t"
        '
        'chkSecondStage
        '
        Me.chkSecondStage.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkSecondStage.Location = New System.Drawing.Point(8, 17)
        Me.chkSecondStage.Margin = New System.Windows.Forms.Padding(4)
        Me.chkSecondStage.Name = "chkSecondStage"
        Me.chkSecondStage.Size = New System.Drawing.Size(209, 30)
        Me.chkSecondStage.TabIndex = 0
        Me.chkSecondStage.Tag = "TakeSecondStagePELSARA"
        Me.chkSecondStage.Text = "Take Second Stage"
        Me.chkSecondStage.UseVisualStyleBackColor = True
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.Location = New System.Drawing.Point(8, 205)
        Me.Label37.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(85, 17)
        Me.Label37.TabIndex = 13
        Me.Label37.Text = "Final Rank"
        '
        'txtRank2
        '
        Me.txtRank2.Location = New System.Drawing.Point(175, 201)
        Me.txtRank2.Margin = New System.Windows.Forms.Padding(4)
        Me.txtRank2.Name = "txtRank2"
        Me.txtRank2.Size = New System.Drawing.Size(56, 22)
        Me.txtRank2.TabIndex = 14
        Me.txtRank2.Tag = "Stage2Ranking/n"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.Location = New System.Drawing.Point(8, 69)
        Me.Label39.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(139, 17)
        Me.Label39.TabIndex = 3
        Me.Label39.Text = "First Round Score"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(8, 96)
        Me.Label34.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(98, 17)
        Me.Label34.TabIndex = 5
        Me.Label34.Text = "Essay Score"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(8, 178)
        Me.Label36.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(90, 17)
        Me.Label36.TabIndex = 11
        Me.Label36.Text = "Final Score"
        '
        'txtEssayScore
        '
        Me.txtEssayScore.Location = New System.Drawing.Point(175, 93)
        Me.txtEssayScore.Margin = New System.Windows.Forms.Padding(4)
        Me.txtEssayScore.Name = "txtEssayScore"
        Me.txtEssayScore.Size = New System.Drawing.Size(56, 22)
        Me.txtEssayScore.TabIndex = 6
        Me.txtEssayScore.Tag = "EssayScore/n"
        '
        'txtTotalScore2
        '
        Me.txtTotalScore2.Location = New System.Drawing.Point(175, 174)
        Me.txtTotalScore2.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTotalScore2.Name = "txtTotalScore2"
        Me.txtTotalScore2.Size = New System.Drawing.Size(56, 22)
        Me.txtTotalScore2.TabIndex = 12
        Me.txtTotalScore2.Tag = "FinalScore/n"
        '
        'txtFirstRoundScore
        '
        Me.txtFirstRoundScore.Location = New System.Drawing.Point(175, 66)
        Me.txtFirstRoundScore.Margin = New System.Windows.Forms.Padding(4)
        Me.txtFirstRoundScore.Name = "txtFirstRoundScore"
        Me.txtFirstRoundScore.Size = New System.Drawing.Size(56, 22)
        Me.txtFirstRoundScore.TabIndex = 4
        Me.txtFirstRoundScore.Tag = "FirstRoundScore/n"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.Location = New System.Drawing.Point(8, 151)
        Me.Label40.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(121, 17)
        Me.Label40.TabIndex = 9
        Me.Label40.Text = "Age Adjustment"
        '
        'txtMathsScore
        '
        Me.txtMathsScore.Location = New System.Drawing.Point(175, 120)
        Me.txtMathsScore.Margin = New System.Windows.Forms.Padding(4)
        Me.txtMathsScore.Name = "txtMathsScore"
        Me.txtMathsScore.Size = New System.Drawing.Size(56, 22)
        Me.txtMathsScore.TabIndex = 8
        Me.txtMathsScore.Tag = "MathsScore/n"
        '
        'txtAgeAdjustment
        '
        Me.txtAgeAdjustment.Location = New System.Drawing.Point(175, 147)
        Me.txtAgeAdjustment.Margin = New System.Windows.Forms.Padding(4)
        Me.txtAgeAdjustment.Name = "txtAgeAdjustment"
        Me.txtAgeAdjustment.Size = New System.Drawing.Size(56, 22)
        Me.txtAgeAdjustment.TabIndex = 10
        Me.txtAgeAdjustment.Tag = "AgeAdjustment/n"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(8, 123)
        Me.Label35.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(98, 17)
        Me.Label35.TabIndex = 7
        Me.Label35.Text = "Maths Score"
        '
        'GroupBox8
        '
        Me.GroupBox8.BackColor = System.Drawing.Color.Tan
        Me.GroupBox8.Controls.Add(Me.txtFormGroup)
        Me.GroupBox8.Controls.Add(Me.Label19)
        Me.GroupBox8.Controls.Add(Me.txtHouseGroup)
        Me.GroupBox8.Controls.Add(Me.txtOffer)
        Me.GroupBox8.Controls.Add(Me.Label46)
        Me.GroupBox8.Controls.Add(Me.Label38)
        Me.GroupBox8.Location = New System.Drawing.Point(268, 112)
        Me.GroupBox8.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox8.Size = New System.Drawing.Size(205, 126)
        Me.GroupBox8.TabIndex = 2
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Offer"
        '
        'txtFormGroup
        '
        Me.txtFormGroup.Location = New System.Drawing.Point(120, 76)
        Me.txtFormGroup.Margin = New System.Windows.Forms.Padding(4)
        Me.txtFormGroup.Name = "txtFormGroup"
        Me.txtFormGroup.Size = New System.Drawing.Size(73, 22)
        Me.txtFormGroup.TabIndex = 5
        Me.txtFormGroup.Tag = "FormGroup/t"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(12, 80)
        Me.Label19.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(44, 17)
        Me.Label19.TabIndex = 4
        Me.Label19.Text = "Form"
        '
        'txtHouseGroup
        '
        Me.txtHouseGroup.Location = New System.Drawing.Point(120, 48)
        Me.txtHouseGroup.Margin = New System.Windows.Forms.Padding(4)
        Me.txtHouseGroup.Name = "txtHouseGroup"
        Me.txtHouseGroup.Size = New System.Drawing.Size(73, 22)
        Me.txtHouseGroup.TabIndex = 3
        Me.txtHouseGroup.Tag = "HouseGroup/t"
        '
        'txtOffer
        '
        Me.txtOffer.Location = New System.Drawing.Point(120, 20)
        Me.txtOffer.Margin = New System.Windows.Forms.Padding(4)
        Me.txtOffer.Name = "txtOffer"
        Me.txtOffer.Size = New System.Drawing.Size(73, 22)
        Me.txtOffer.TabIndex = 1
        Me.txtOffer.Tag = "OfferStatus/t"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.Location = New System.Drawing.Point(12, 52)
        Me.Label46.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(59, 17)
        Me.Label46.TabIndex = 2
        Me.Label46.Text = "House "
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.Location = New System.Drawing.Point(12, 23)
        Me.Label38.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(96, 17)
        Me.Label38.TabIndex = 0
        Me.Label38.Text = "Offer Status"
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.chkSEN)
        Me.GroupBox9.Controls.Add(Me.Label29)
        Me.GroupBox9.Controls.Add(Me.cmbSeating)
        Me.GroupBox9.Controls.Add(Me.Label31)
        Me.GroupBox9.Controls.Add(Me.txtEnglish)
        Me.GroupBox9.Controls.Add(Me.Label11)
        Me.GroupBox9.Controls.Add(Me.Label23)
        Me.GroupBox9.Controls.Add(Me.txtReasoning)
        Me.GroupBox9.Controls.Add(Me.txtExamDayNumber)
        Me.GroupBox9.Controls.Add(Me.Label8)
        Me.GroupBox9.Controls.Add(Me.Label28)
        Me.GroupBox9.Controls.Add(Me.chkReserve)
        Me.GroupBox9.Controls.Add(Me.cmbActualCentre)
        Me.GroupBox9.Controls.Add(Me.Label27)
        Me.GroupBox9.Controls.Add(Me.chkTALBEVIOPass)
        Me.GroupBox9.Controls.Add(Me.txtRank1)
        Me.GroupBox9.Controls.Add(Me.txtTotalScore)
        Me.GroupBox9.Controls.Add(Me.chkPELSARAPass)
        Me.GroupBox9.Location = New System.Drawing.Point(8, 11)
        Me.GroupBox9.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox9.Size = New System.Drawing.Size(419, 239)
        Me.GroupBox9.TabIndex = 0
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Stage 1 Testing"
        '
        'chkSEN
        '
        Me.chkSEN.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkSEN.Location = New System.Drawing.Point(253, 21)
        Me.chkSEN.Margin = New System.Windows.Forms.Padding(4)
        Me.chkSEN.Name = "chkSEN"
        Me.chkSEN.Size = New System.Drawing.Size(112, 30)
        Me.chkSEN.TabIndex = 4
        Me.chkSEN.Tag = "sen"
        Me.chkSEN.Text = "SEN Room"
        Me.chkSEN.UseVisualStyleBackColor = True
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(13, 182)
        Me.Label29.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(152, 17)
        Me.Label29.TabIndex = 16
        Me.Label29.Text = "Eligibility Test Total"
        '
        'cmbSeating
        '
        Me.cmbSeating.FormattingEnabled = True
        Me.cmbSeating.Items.AddRange(New Object() {"N", "E", "L", "R"})
        Me.cmbSeating.Location = New System.Drawing.Point(325, 58)
        Me.cmbSeating.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbSeating.Name = "cmbSeating"
        Me.cmbSeating.Size = New System.Drawing.Size(72, 24)
        Me.cmbSeating.TabIndex = 7
        Me.cmbSeating.Tag = "seating/t"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(13, 206)
        Me.Label31.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(152, 17)
        Me.Label31.TabIndex = 0
        Me.Label31.Text = "Eligibility Test Rank"
        '
        'txtEnglish
        '
        Me.txtEnglish.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEnglish.Location = New System.Drawing.Point(180, 148)
        Me.txtEnglish.Margin = New System.Windows.Forms.Padding(4)
        Me.txtEnglish.Name = "txtEnglish"
        Me.txtEnglish.Size = New System.Drawing.Size(56, 23)
        Me.txtEnglish.TabIndex = 14
        Me.txtEnglish.Tag = "EnglishScore/n"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(249, 62)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(56, 17)
        Me.Label11.TabIndex = 6
        Me.Label11.Text = "Seating"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(13, 92)
        Me.Label23.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(140, 17)
        Me.Label23.TabIndex = 8
        Me.Label23.Text = "Exam Day Number"
        '
        'txtReasoning
        '
        Me.txtReasoning.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReasoning.Location = New System.Drawing.Point(180, 118)
        Me.txtReasoning.Margin = New System.Windows.Forms.Padding(4)
        Me.txtReasoning.Name = "txtReasoning"
        Me.txtReasoning.Size = New System.Drawing.Size(56, 23)
        Me.txtReasoning.TabIndex = 11
        Me.txtReasoning.Tag = "ReasoningScore/n"
        '
        'txtExamDayNumber
        '
        Me.txtExamDayNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtExamDayNumber.Location = New System.Drawing.Point(172, 89)
        Me.txtExamDayNumber.Margin = New System.Windows.Forms.Padding(4)
        Me.txtExamDayNumber.Name = "txtExamDayNumber"
        Me.txtExamDayNumber.Size = New System.Drawing.Size(225, 23)
        Me.txtExamDayNumber.TabIndex = 9
        Me.txtExamDayNumber.Tag = "ExamDayNumber/t"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(11, 26)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(82, 17)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Test Centre"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(12, 152)
        Me.Label28.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(54, 17)
        Me.Label28.TabIndex = 13
        Me.Label28.Text = "English"
        '
        'chkReserve
        '
        Me.chkReserve.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkReserve.Location = New System.Drawing.Point(15, 55)
        Me.chkReserve.Margin = New System.Windows.Forms.Padding(4)
        Me.chkReserve.Name = "chkReserve"
        Me.chkReserve.Size = New System.Drawing.Size(125, 31)
        Me.chkReserve.TabIndex = 5
        Me.chkReserve.Tag = "reservedate"
        Me.chkReserve.Text = "Reserve Date"
        Me.chkReserve.UseVisualStyleBackColor = True
        '
        'cmbActualCentre
        '
        Me.cmbActualCentre.Enabled = False
        Me.cmbActualCentre.FormattingEnabled = True
        Me.cmbActualCentre.Items.AddRange(New Object() {"TALBEVIO", "PELSARA", "BRIVINIX", "WS"})
        Me.cmbActualCentre.Location = New System.Drawing.Point(101, 23)
        Me.cmbActualCentre.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbActualCentre.Name = "cmbActualCentre"
        Me.cmbActualCentre.Size = New System.Drawing.Size(123, 24)
        Me.cmbActualCentre.TabIndex = 1
        Me.cmbActualCentre.Tag = "testat/t"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(13, 122)
        Me.Label27.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(76, 17)
        Me.Label27.TabIndex = 10
        Me.Label27.Text = "Reasoning"
        '
        'chkTALBEVIOPass
        '
        Me.chkTALBEVIOPass.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkTALBEVIOPass.Location = New System.Drawing.Point(253, 146)
        Me.chkTALBEVIOPass.Margin = New System.Windows.Forms.Padding(4)
        Me.chkTALBEVIOPass.Name = "chkTALBEVIOPass"
        Me.chkTALBEVIOPass.Size = New System.Drawing.Size(112, 30)
        Me.chkTALBEVIOPass.TabIndex = 15
        Me.chkTALBEVIOPass.Tag = "Passed"
        Me.chkTALBEVIOPass.Text = "School 2 Pass"
        Me.chkTALBEVIOPass.UseVisualStyleBackColor = True
        '
        'txtRank1
        '
        Me.txtRank1.Location = New System.Drawing.Point(180, 204)
        Me.txtRank1.Margin = New System.Windows.Forms.Padding(4)
        Me.txtRank1.Name = "txtRank1"
        Me.txtRank1.Size = New System.Drawing.Size(56, 22)
        Me.txtRank1.TabIndex = 1
        Me.txtRank1.Tag = "Stage1Ranking/n"
        '
        'txtTotalScore
        '
        Me.txtTotalScore.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalScore.Location = New System.Drawing.Point(180, 179)
        Me.txtTotalScore.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTotalScore.Name = "txtTotalScore"
        Me.txtTotalScore.Size = New System.Drawing.Size(56, 23)
        Me.txtTotalScore.TabIndex = 17
        Me.txtTotalScore.Tag = "TotalScore/n"
        '
        'chkPELSARAPass
        '
        Me.chkPELSARAPass.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkPELSARAPass.Location = New System.Drawing.Point(251, 116)
        Me.chkPELSARAPass.Margin = New System.Windows.Forms.Padding(4)
        Me.chkPELSARAPass.Name = "chkPELSARAPass"
        Me.chkPELSARAPass.Size = New System.Drawing.Size(112, 30)
        Me.chkPELSARAPass.TabIndex = 12
        Me.chkPELSARAPass.Tag = "PassPELSARA"
        Me.chkPELSARAPass.Text = "School Pass"
        Me.chkPELSARAPass.UseVisualStyleBackColor = True
        '
        'txtChosenCentre
        '
        Me.txtChosenCentre.Location = New System.Drawing.Point(1015, 11)
        Me.txtChosenCentre.Margin = New System.Windows.Forms.Padding(4)
        Me.txtChosenCentre.Name = "txtChosenCentre"
        Me.txtChosenCentre.Size = New System.Drawing.Size(0, 22)
        Me.txtChosenCentre.TabIndex = 1
        Me.txtChosenCentre.Tag = "eligibilitytest/t"
        Me.txtChosenCentre.Visible = False
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(19, 257)
        Me.Label32.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(126, 17)
        Me.Label32.TabIndex = 1
        Me.Label32.Text = "Last Number Used"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.chkEmail)
        Me.GroupBox2.Controls.Add(Me.butArchiveAll)
        Me.GroupBox2.Controls.Add(Me.butArchiveIncomplete)
        Me.GroupBox2.Controls.Add(Me.butArchive)
        Me.GroupBox2.Controls.Add(Me.chkParentFirstName)
        Me.GroupBox2.Controls.Add(Me.chkParentLastName)
        Me.GroupBox2.Controls.Add(Me.chkPostcode)
        Me.GroupBox2.Controls.Add(Me.chkDOB)
        Me.GroupBox2.Controls.Add(Me.chkChildFirstName)
        Me.GroupBox2.Controls.Add(Me.chkChildLastName)
        Me.GroupBox2.Location = New System.Drawing.Point(340, 7)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Size = New System.Drawing.Size(976, 84)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Duplicates"
        '
        'chkEmail
        '
        Me.chkEmail.AutoSize = True
        Me.chkEmail.Location = New System.Drawing.Point(397, 23)
        Me.chkEmail.Margin = New System.Windows.Forms.Padding(4)
        Me.chkEmail.Name = "chkEmail"
        Me.chkEmail.Size = New System.Drawing.Size(110, 21)
        Me.chkEmail.TabIndex = 3
        Me.chkEmail.Text = "Parent Email"
        Me.chkEmail.UseVisualStyleBackColor = True
        '
        'butArchiveAll
        '
        Me.butArchiveAll.Location = New System.Drawing.Point(595, 11)
        Me.butArchiveAll.Margin = New System.Windows.Forms.Padding(4)
        Me.butArchiveAll.Name = "butArchiveAll"
        Me.butArchiveAll.Size = New System.Drawing.Size(115, 62)
        Me.butArchiveAll.TabIndex = 7
        Me.butArchiveAll.Text = "Archive All"
        Me.butArchiveAll.UseVisualStyleBackColor = True
        '
        'butArchiveIncomplete
        '
        Me.butArchiveIncomplete.Location = New System.Drawing.Point(717, 11)
        Me.butArchiveIncomplete.Margin = New System.Windows.Forms.Padding(4)
        Me.butArchiveIncomplete.Name = "butArchiveIncomplete"
        Me.butArchiveIncomplete.Size = New System.Drawing.Size(115, 62)
        Me.butArchiveIncomplete.TabIndex = 8
        Me.butArchiveIncomplete.Text = "Archive Incomplete Applications"
        Me.butArchiveIncomplete.UseVisualStyleBackColor = True
        '
        'butArchive
        '
        Me.butArchive.Location = New System.Drawing.Point(841, 11)
        Me.butArchive.Margin = New System.Windows.Forms.Padding(4)
        Me.butArchive.Name = "butArchive"
        Me.butArchive.Size = New System.Drawing.Size(115, 62)
        Me.butArchive.TabIndex = 9
        Me.butArchive.Text = "Archive Older Duplicates"
        Me.butArchive.UseVisualStyleBackColor = True
        '
        'chkParentFirstName
        '
        Me.chkParentFirstName.AutoSize = True
        Me.chkParentFirstName.Location = New System.Drawing.Point(243, 52)
        Me.chkParentFirstName.Margin = New System.Windows.Forms.Padding(4)
        Me.chkParentFirstName.Name = "chkParentFirstName"
        Me.chkParentFirstName.Size = New System.Drawing.Size(144, 21)
        Me.chkParentFirstName.TabIndex = 6
        Me.chkParentFirstName.Text = "Parent First Name"
        Me.chkParentFirstName.UseVisualStyleBackColor = True
        '
        'chkParentLastName
        '
        Me.chkParentLastName.AutoSize = True
        Me.chkParentLastName.Location = New System.Drawing.Point(243, 23)
        Me.chkParentLastName.Margin = New System.Windows.Forms.Padding(4)
        Me.chkParentLastName.Name = "chkParentLastName"
        Me.chkParentLastName.Size = New System.Drawing.Size(144, 21)
        Me.chkParentLastName.TabIndex = 2
        Me.chkParentLastName.Text = "Parent Last Name"
        Me.chkParentLastName.UseVisualStyleBackColor = True
        '
        'chkPostcode
        '
        Me.chkPostcode.AutoSize = True
        Me.chkPostcode.Location = New System.Drawing.Point(121, 52)
        Me.chkPostcode.Margin = New System.Windows.Forms.Padding(4)
        Me.chkPostcode.Name = "chkPostcode"
        Me.chkPostcode.Size = New System.Drawing.Size(89, 21)
        Me.chkPostcode.TabIndex = 5
        Me.chkPostcode.Text = "Postcode"
        Me.chkPostcode.UseVisualStyleBackColor = True
        '
        'chkDOB
        '
        Me.chkDOB.AutoSize = True
        Me.chkDOB.Location = New System.Drawing.Point(121, 23)
        Me.chkDOB.Margin = New System.Windows.Forms.Padding(4)
        Me.chkDOB.Name = "chkDOB"
        Me.chkDOB.Size = New System.Drawing.Size(109, 21)
        Me.chkDOB.TabIndex = 1
        Me.chkDOB.Text = "Date of Birth"
        Me.chkDOB.UseVisualStyleBackColor = True
        '
        'chkChildFirstName
        '
        Me.chkChildFirstName.AutoSize = True
        Me.chkChildFirstName.Location = New System.Drawing.Point(8, 52)
        Me.chkChildFirstName.Margin = New System.Windows.Forms.Padding(4)
        Me.chkChildFirstName.Name = "chkChildFirstName"
        Me.chkChildFirstName.Size = New System.Drawing.Size(98, 21)
        Me.chkChildFirstName.TabIndex = 4
        Me.chkChildFirstName.Text = "First Name"
        Me.chkChildFirstName.UseVisualStyleBackColor = True
        '
        'chkChildLastName
        '
        Me.chkChildLastName.AutoSize = True
        Me.chkChildLastName.Location = New System.Drawing.Point(8, 23)
        Me.chkChildLastName.Margin = New System.Windows.Forms.Padding(4)
        Me.chkChildLastName.Name = "chkChildLastName"
        Me.chkChildLastName.Size = New System.Drawing.Size(98, 21)
        Me.chkChildLastName.TabIndex = 0
        Me.chkChildLastName.Text = "Last Name"
        Me.chkChildLastName.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.gbFilter)
        Me.GroupBox3.Controls.Add(Me.butAddApplicant)
        Me.GroupBox3.Controls.Add(Me.lblCount)
        Me.GroupBox3.Controls.Add(Me.lstApplicants)
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Controls.Add(Me.chkNonActive)
        Me.GroupBox3.Controls.Add(Me.cmbDisplay)
        Me.GroupBox3.Controls.Add(Me.chkActive)
        Me.GroupBox3.Location = New System.Drawing.Point(15, 7)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox3.Size = New System.Drawing.Size(317, 719)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Applicants"
        '
        'gbFilter
        '
        Me.gbFilter.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.gbFilter.Controls.Add(Me.chkMale)
        Me.gbFilter.Controls.Add(Me.chkPELSARAPassFilter2)
        Me.gbFilter.Controls.Add(Me.chkPELSARAPassFilter1)
        Me.gbFilter.Controls.Add(Me.chkReserveFilter)
        Me.gbFilter.Controls.Add(Me.chkFemale)
        Me.gbFilter.Controls.Add(Me.chkNoPicture)
        Me.gbFilter.Location = New System.Drawing.Point(8, 556)
        Me.gbFilter.Margin = New System.Windows.Forms.Padding(4)
        Me.gbFilter.Name = "gbFilter"
        Me.gbFilter.Padding = New System.Windows.Forms.Padding(4)
        Me.gbFilter.Size = New System.Drawing.Size(300, 117)
        Me.gbFilter.TabIndex = 6
        Me.gbFilter.TabStop = False
        Me.gbFilter.Text = "Filters"
        '
        'chkMale
        '
        Me.chkMale.AutoSize = True
        Me.chkMale.Location = New System.Drawing.Point(12, 50)
        Me.chkMale.Margin = New System.Windows.Forms.Padding(4)
        Me.chkMale.Name = "chkMale"
        Me.chkMale.Size = New System.Drawing.Size(60, 21)
        Me.chkMale.TabIndex = 2
        Me.chkMale.Text = "Male"
        Me.chkMale.UseVisualStyleBackColor = True
        '
        'chkPELSARAPassFilter2
        '
        Me.chkPELSARAPassFilter2.AutoSize = True
        Me.chkPELSARAPassFilter2.Location = New System.Drawing.Point(131, 80)
        Me.chkPELSARAPassFilter2.Margin = New System.Windows.Forms.Padding(4)
        Me.chkPELSARAPassFilter2.Name = "chkPELSARAPassFilter2"
        Me.chkPELSARAPassFilter2.Size = New System.Drawing.Size(130, 21)
        Me.chkPELSARAPassFilter2.TabIndex = 5
        Me.chkPELSARAPassFilter2.Text = "Passed Stage 2"
        Me.chkPELSARAPassFilter2.UseVisualStyleBackColor = True
        '
        'chkPELSARAPassFilter1
        '
        Me.chkPELSARAPassFilter1.AutoSize = True
        Me.chkPELSARAPassFilter1.Location = New System.Drawing.Point(131, 50)
        Me.chkPELSARAPassFilter1.Margin = New System.Windows.Forms.Padding(4)
        Me.chkPELSARAPassFilter1.Name = "chkPELSARAPassFilter1"
        Me.chkPELSARAPassFilter1.Size = New System.Drawing.Size(130, 21)
        Me.chkPELSARAPassFilter1.TabIndex = 3
        Me.chkPELSARAPassFilter1.Text = "Passed Stage 1"
        Me.chkPELSARAPassFilter1.UseVisualStyleBackColor = True
        '
        'chkReserveFilter
        '
        Me.chkReserveFilter.AutoSize = True
        Me.chkReserveFilter.Location = New System.Drawing.Point(12, 80)
        Me.chkReserveFilter.Margin = New System.Windows.Forms.Padding(4)
        Me.chkReserveFilter.Name = "chkReserveFilter"
        Me.chkReserveFilter.Size = New System.Drawing.Size(117, 21)
        Me.chkReserveFilter.TabIndex = 4
        Me.chkReserveFilter.Text = "Reserve Date"
        Me.chkReserveFilter.UseVisualStyleBackColor = True
        '
        'chkFemale
        '
        Me.chkFemale.AutoSize = True
        Me.chkFemale.Location = New System.Drawing.Point(12, 23)
        Me.chkFemale.Margin = New System.Windows.Forms.Padding(4)
        Me.chkFemale.Name = "chkFemale"
        Me.chkFemale.Size = New System.Drawing.Size(76, 21)
        Me.chkFemale.TabIndex = 0
        Me.chkFemale.Text = "Female"
        Me.chkFemale.UseVisualStyleBackColor = True
        '
        'chkNoPicture
        '
        Me.chkNoPicture.AutoSize = True
        Me.chkNoPicture.Location = New System.Drawing.Point(131, 23)
        Me.chkNoPicture.Margin = New System.Windows.Forms.Padding(4)
        Me.chkNoPicture.Name = "chkNoPicture"
        Me.chkNoPicture.Size = New System.Drawing.Size(125, 21)
        Me.chkNoPicture.TabIndex = 1
        Me.chkNoPicture.Text = "Missing Picture"
        Me.chkNoPicture.UseVisualStyleBackColor = True
        '
        'butAddApplicant
        '
        Me.butAddApplicant.Location = New System.Drawing.Point(168, 15)
        Me.butAddApplicant.Margin = New System.Windows.Forms.Padding(4)
        Me.butAddApplicant.Name = "butAddApplicant"
        Me.butAddApplicant.Size = New System.Drawing.Size(140, 27)
        Me.butAddApplicant.TabIndex = 0
        Me.butAddApplicant.Text = "Add Applicant"
        Me.butAddApplicant.UseVisualStyleBackColor = True
        '
        'lblCount
        '
        Me.lblCount.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblCount.BackColor = System.Drawing.SystemColors.ControlLight
        Me.lblCount.Font = New System.Drawing.Font("Verdana", 10.0!)
        Me.lblCount.Location = New System.Drawing.Point(12, 676)
        Me.lblCount.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblCount.Name = "lblCount"
        Me.lblCount.Size = New System.Drawing.Size(297, 31)
        Me.lblCount.TabIndex = 7
        '
        'lstApplicants
        '
        Me.lstApplicants.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lstApplicants.FormattingEnabled = True
        Me.lstApplicants.IntegralHeight = False
        Me.lstApplicants.ItemHeight = 16
        Me.lstApplicants.Location = New System.Drawing.Point(8, 49)
        Me.lstApplicants.Margin = New System.Windows.Forms.Padding(4)
        Me.lstApplicants.Name = "lstApplicants"
        Me.lstApplicants.Size = New System.Drawing.Size(299, 417)
        Me.lstApplicants.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 478)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(89, 17)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Display as ..."
        '
        'chkNonActive
        '
        Me.chkNonActive.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkNonActive.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkNonActive.Location = New System.Drawing.Point(116, 504)
        Me.chkNonActive.Margin = New System.Windows.Forms.Padding(4)
        Me.chkNonActive.Name = "chkNonActive"
        Me.chkNonActive.Size = New System.Drawing.Size(95, 30)
        Me.chkNonActive.TabIndex = 5
        Me.chkNonActive.Text = "Non Active"
        Me.chkNonActive.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkNonActive.UseVisualStyleBackColor = True
        '
        'cmbDisplay
        '
        Me.cmbDisplay.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmbDisplay.FormattingEnabled = True
        Me.cmbDisplay.Items.AddRange(New Object() {"Children", "Parents"})
        Me.cmbDisplay.Location = New System.Drawing.Point(116, 474)
        Me.cmbDisplay.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbDisplay.Name = "cmbDisplay"
        Me.cmbDisplay.Size = New System.Drawing.Size(93, 24)
        Me.cmbDisplay.TabIndex = 3
        Me.cmbDisplay.Text = "Children"
        '
        'chkActive
        '
        Me.chkActive.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkActive.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkActive.Checked = True
        Me.chkActive.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkActive.Location = New System.Drawing.Point(11, 504)
        Me.chkActive.Margin = New System.Windows.Forms.Padding(4)
        Me.chkActive.Name = "chkActive"
        Me.chkActive.Size = New System.Drawing.Size(93, 30)
        Me.chkActive.TabIndex = 4
        Me.chkActive.Text = "Active"
        Me.chkActive.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkActive.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox4.Controls.Add(Me.lstSiblings)
        Me.GroupBox4.Location = New System.Drawing.Point(4, 734)
        Me.GroupBox4.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox4.Size = New System.Drawing.Size(328, 132)
        Me.GroupBox4.TabIndex = 1
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Siblings"
        '
        'lstSiblings
        '
        Me.lstSiblings.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstSiblings.FormattingEnabled = True
        Me.lstSiblings.ItemHeight = 16
        Me.lstSiblings.Location = New System.Drawing.Point(8, 18)
        Me.lstSiblings.Margin = New System.Windows.Forms.Padding(4)
        Me.lstSiblings.Name = "lstSiblings"
        Me.lstSiblings.Size = New System.Drawing.Size(309, 84)
        Me.lstSiblings.TabIndex = 0
        '
        'frmAdmissionsAdminister
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1321, 867)
        Me.ControlBox = False
        Me.Controls.Add(Me.gbDetails)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox4)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmAdmissionsAdminister"
        Me.Text = "Administer Admissions"
        Me.gbDetails.ResumeLayout(False)
        Me.gbDetails.PerformLayout()
        Me.gbAddress.ResumeLayout(False)
        Me.gbAddress.PerformLayout()
        Me.gbGender.ResumeLayout(False)
        Me.gbGender.PerformLayout()
        CType(Me.pbApplicant, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.tbSchool.ResumeLayout(False)
        Me.gbSchool.ResumeLayout(False)
        Me.gbSchool.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.tbExamDays.ResumeLayout(False)
        Me.tbExamDays.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.gbFilter.ResumeLayout(False)
        Me.gbFilter.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
