<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgAdmissionsAddApplicant
    Inherits System.Windows.Forms.Form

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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtCCounty = New System.Windows.Forms.TextBox()
        Me.txtCTown = New System.Windows.Forms.TextBox()
        Me.rbMale = New System.Windows.Forms.RadioButton()
        Me.rbFemale = New System.Windows.Forms.RadioButton()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.chkAppActive = New System.Windows.Forms.CheckBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtAgeReason = New System.Windows.Forms.TextBox()
        Me.txtAdditionalInfo = New System.Windows.Forms.TextBox()
        Me.txtCAddress = New System.Windows.Forms.TextBox()
        Me.txtDOB = New System.Windows.Forms.TextBox()
        Me.txtALastname = New System.Windows.Forms.TextBox()
        Me.txtCPostcode = New System.Windows.Forms.TextBox()
        Me.txtAMiddlenames = New System.Windows.Forms.TextBox()
        Me.txtAFirstname = New System.Windows.Forms.TextBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.txtPLastname = New System.Windows.Forms.TextBox()
        Me.txtPTitle = New System.Windows.Forms.TextBox()
        Me.txtMobile = New System.Windows.Forms.TextBox()
        Me.txtWork = New System.Windows.Forms.TextBox()
        Me.txtHome = New System.Windows.Forms.TextBox()
        Me.txtPFirstname = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(579, 206)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(195, 36)
        Me.TableLayoutPanel1.TabIndex = 9
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(4, 4)
        Me.OK_Button.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(89, 28)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "Add"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(101, 4)
        Me.Cancel_Button.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(89, 28)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        '
        'GroupBox5
        '
        Me.GroupBox5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox5.Controls.Add(Me.Label7)
        Me.GroupBox5.Controls.Add(Me.Label1)
        Me.GroupBox5.Controls.Add(Me.txtCCounty)
        Me.GroupBox5.Controls.Add(Me.txtCTown)
        Me.GroupBox5.Controls.Add(Me.rbMale)
        Me.GroupBox5.Controls.Add(Me.rbFemale)
        Me.GroupBox5.Controls.Add(Me.Label9)
        Me.GroupBox5.Controls.Add(Me.chkAppActive)
        Me.GroupBox5.Controls.Add(Me.Label10)
        Me.GroupBox5.Controls.Add(Me.Label6)
        Me.GroupBox5.Controls.Add(Me.Label22)
        Me.GroupBox5.Controls.Add(Me.Label5)
        Me.GroupBox5.Controls.Add(Me.Label20)
        Me.GroupBox5.Controls.Add(Me.Label4)
        Me.GroupBox5.Controls.Add(Me.Label3)
        Me.GroupBox5.Controls.Add(Me.Label2)
        Me.GroupBox5.Controls.Add(Me.txtAgeReason)
        Me.GroupBox5.Controls.Add(Me.txtAdditionalInfo)
        Me.GroupBox5.Controls.Add(Me.txtCAddress)
        Me.GroupBox5.Controls.Add(Me.txtDOB)
        Me.GroupBox5.Controls.Add(Me.txtALastname)
        Me.GroupBox5.Controls.Add(Me.txtCPostcode)
        Me.GroupBox5.Controls.Add(Me.txtAMiddlenames)
        Me.GroupBox5.Controls.Add(Me.txtAFirstname)
        Me.GroupBox5.Location = New System.Drawing.Point(16, 15)
        Me.GroupBox5.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox5.Size = New System.Drawing.Size(781, 336)
        Me.GroupBox5.TabIndex = 0
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Child"
        '
        'Label7
        '
        Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(461, 183)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(52, 17)
        Me.Label7.TabIndex = 23
        Me.Label7.Text = "County"
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(461, 151)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(42, 17)
        Me.Label1.TabIndex = 22
        Me.Label1.Text = "Town"
        '
        'txtCCounty
        '
        Me.txtCCounty.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCCounty.Location = New System.Drawing.Point(545, 180)
        Me.txtCCounty.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtCCounty.Name = "txtCCounty"
        Me.txtCCounty.Size = New System.Drawing.Size(221, 22)
        Me.txtCCounty.TabIndex = 21
        Me.txtCCounty.Tag = "county/t"
        '
        'txtCTown
        '
        Me.txtCTown.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCTown.Location = New System.Drawing.Point(545, 148)
        Me.txtCTown.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtCTown.Name = "txtCTown"
        Me.txtCTown.Size = New System.Drawing.Size(221, 22)
        Me.txtCTown.TabIndex = 20
        Me.txtCTown.Tag = "town/t"
        '
        'rbMale
        '
        Me.rbMale.AutoSize = True
        Me.rbMale.Checked = True
        Me.rbMale.Location = New System.Drawing.Point(288, 304)
        Me.rbMale.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.rbMale.Name = "rbMale"
        Me.rbMale.Size = New System.Drawing.Size(59, 21)
        Me.rbMale.TabIndex = 6
        Me.rbMale.TabStop = True
        Me.rbMale.Text = "Male"
        Me.rbMale.UseVisualStyleBackColor = True
        '
        'rbFemale
        '
        Me.rbFemale.AutoSize = True
        Me.rbFemale.Location = New System.Drawing.Point(151, 304)
        Me.rbFemale.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.rbFemale.Name = "rbFemale"
        Me.rbFemale.Size = New System.Drawing.Size(75, 21)
        Me.rbFemale.TabIndex = 5
        Me.rbFemale.Text = "Female"
        Me.rbFemale.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(9, 213)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(88, 32)
        Me.Label9.TabIndex = 2
        Me.Label9.Text = "Additional Information"
        '
        'chkAppActive
        '
        Me.chkAppActive.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkAppActive.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkAppActive.Checked = True
        Me.chkAppActive.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAppActive.Enabled = False
        Me.chkAppActive.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAppActive.Location = New System.Drawing.Point(519, 17)
        Me.chkAppActive.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.chkAppActive.Name = "chkAppActive"
        Me.chkAppActive.Size = New System.Drawing.Size(249, 30)
        Me.chkAppActive.TabIndex = 5
        Me.chkAppActive.Tag = "appactive"
        Me.chkAppActive.Text = "Active Application"
        Me.chkAppActive.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(9, 151)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(132, 58)
        Me.Label10.TabIndex = 2
        Me.Label10.Text = "Reason for being out of age range "
        Me.Label10.Visible = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(28, 193)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(56, 17)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "Gender"
        Me.Label6.Visible = False
        '
        'Label22
        '
        Me.Label22.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(463, 220)
        Me.Label22.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(67, 17)
        Me.Label22.TabIndex = 19
        Me.Label22.Text = "Postcode"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(9, 119)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(87, 17)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "Date of Birth"
        '
        'Label20
        '
        Me.Label20.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label20.Location = New System.Drawing.Point(463, 71)
        Me.Label20.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(76, 49)
        Me.Label20.TabIndex = 2
        Me.Label20.Text = "Child's Address"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(9, 84)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(76, 17)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Last Name"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(9, 55)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(97, 17)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Middle Names"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(9, 23)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(76, 17)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "First Name"
        '
        'txtAgeReason
        '
        Me.txtAgeReason.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAgeReason.Location = New System.Drawing.Point(151, 148)
        Me.txtAgeReason.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtAgeReason.Multiline = True
        Me.txtAgeReason.Name = "txtAgeReason"
        Me.txtAgeReason.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtAgeReason.Size = New System.Drawing.Size(265, 61)
        Me.txtAgeReason.TabIndex = 4
        Me.txtAgeReason.Tag = "agereason/t"
        Me.txtAgeReason.Visible = False
        '
        'txtAdditionalInfo
        '
        Me.txtAdditionalInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAdditionalInfo.Location = New System.Drawing.Point(151, 217)
        Me.txtAdditionalInfo.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtAdditionalInfo.Multiline = True
        Me.txtAdditionalInfo.Name = "txtAdditionalInfo"
        Me.txtAdditionalInfo.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtAdditionalInfo.Size = New System.Drawing.Size(265, 66)
        Me.txtAdditionalInfo.TabIndex = 8
        Me.txtAdditionalInfo.Tag = "additionalinfo/t"
        '
        'txtCAddress
        '
        Me.txtCAddress.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCAddress.Location = New System.Drawing.Point(545, 71)
        Me.txtCAddress.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtCAddress.Multiline = True
        Me.txtCAddress.Name = "txtCAddress"
        Me.txtCAddress.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtCAddress.Size = New System.Drawing.Size(221, 68)
        Me.txtCAddress.TabIndex = 7
        Me.txtCAddress.Tag = "address/t"
        '
        'txtDOB
        '
        Me.txtDOB.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDOB.Location = New System.Drawing.Point(151, 116)
        Me.txtDOB.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtDOB.Name = "txtDOB"
        Me.txtDOB.Size = New System.Drawing.Size(265, 22)
        Me.txtDOB.TabIndex = 3
        Me.txtDOB.Tag = "dob/d"
        '
        'txtALastname
        '
        Me.txtALastname.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtALastname.Location = New System.Drawing.Point(151, 84)
        Me.txtALastname.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtALastname.Name = "txtALastname"
        Me.txtALastname.Size = New System.Drawing.Size(265, 22)
        Me.txtALastname.TabIndex = 2
        Me.txtALastname.Tag = "lastname/t"
        '
        'txtCPostcode
        '
        Me.txtCPostcode.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCPostcode.Location = New System.Drawing.Point(545, 217)
        Me.txtCPostcode.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtCPostcode.Name = "txtCPostcode"
        Me.txtCPostcode.Size = New System.Drawing.Size(221, 22)
        Me.txtCPostcode.TabIndex = 8
        Me.txtCPostcode.Tag = "postcode/t"
        '
        'txtAMiddlenames
        '
        Me.txtAMiddlenames.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAMiddlenames.Location = New System.Drawing.Point(151, 52)
        Me.txtAMiddlenames.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtAMiddlenames.Name = "txtAMiddlenames"
        Me.txtAMiddlenames.Size = New System.Drawing.Size(265, 22)
        Me.txtAMiddlenames.TabIndex = 1
        Me.txtAMiddlenames.Tag = "middlenames/t"
        '
        'txtAFirstname
        '
        Me.txtAFirstname.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAFirstname.Location = New System.Drawing.Point(151, 20)
        Me.txtAFirstname.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtAFirstname.Name = "txtAFirstname"
        Me.txtAFirstname.Size = New System.Drawing.Size(265, 22)
        Me.txtAFirstname.TabIndex = 0
        Me.txtAFirstname.Tag = "firstname/t"
        '
        'GroupBox6
        '
        Me.GroupBox6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox6.Controls.Add(Me.Label15)
        Me.GroupBox6.Controls.Add(Me.TableLayoutPanel1)
        Me.GroupBox6.Controls.Add(Me.Label14)
        Me.GroupBox6.Controls.Add(Me.Label13)
        Me.GroupBox6.Controls.Add(Me.Label18)
        Me.GroupBox6.Controls.Add(Me.Label17)
        Me.GroupBox6.Controls.Add(Me.Label16)
        Me.GroupBox6.Controls.Add(Me.Label12)
        Me.GroupBox6.Controls.Add(Me.txtEmail)
        Me.GroupBox6.Controls.Add(Me.txtPLastname)
        Me.GroupBox6.Controls.Add(Me.txtPTitle)
        Me.GroupBox6.Controls.Add(Me.txtMobile)
        Me.GroupBox6.Controls.Add(Me.txtWork)
        Me.GroupBox6.Controls.Add(Me.txtHome)
        Me.GroupBox6.Controls.Add(Me.txtPFirstname)
        Me.GroupBox6.Location = New System.Drawing.Point(16, 358)
        Me.GroupBox6.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox6.Size = New System.Drawing.Size(781, 249)
        Me.GroupBox6.TabIndex = 1
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Parent"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(8, 212)
        Me.Label15.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(42, 17)
        Me.Label15.TabIndex = 4
        Me.Label15.Text = "Email"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(8, 90)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(76, 17)
        Me.Label14.TabIndex = 13
        Me.Label14.Text = "Last Name"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(8, 28)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(35, 17)
        Me.Label13.TabIndex = 11
        Me.Label13.Text = "Title"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(8, 151)
        Me.Label18.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(49, 17)
        Me.Label18.TabIndex = 2
        Me.Label18.Text = "Mobile"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(9, 182)
        Me.Label17.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(41, 17)
        Me.Label17.TabIndex = 3
        Me.Label17.Text = "Work"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(8, 121)
        Me.Label16.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(45, 17)
        Me.Label16.TabIndex = 1
        Me.Label16.Text = "Home"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(8, 59)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(76, 17)
        Me.Label12.TabIndex = 12
        Me.Label12.Text = "First Name"
        '
        'txtEmail
        '
        Me.txtEmail.Location = New System.Drawing.Point(149, 208)
        Me.txtEmail.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(324, 22)
        Me.txtEmail.TabIndex = 6
        Me.txtEmail.Tag = "email/t"
        '
        'txtPLastname
        '
        Me.txtPLastname.Location = New System.Drawing.Point(149, 85)
        Me.txtPLastname.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtPLastname.Name = "txtPLastname"
        Me.txtPLastname.Size = New System.Drawing.Size(232, 22)
        Me.txtPLastname.TabIndex = 2
        Me.txtPLastname.Tag = "lastname/t"
        '
        'txtPTitle
        '
        Me.txtPTitle.Location = New System.Drawing.Point(151, 23)
        Me.txtPTitle.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtPTitle.Name = "txtPTitle"
        Me.txtPTitle.Size = New System.Drawing.Size(83, 22)
        Me.txtPTitle.TabIndex = 0
        Me.txtPTitle.Tag = "title/t"
        '
        'txtMobile
        '
        Me.txtMobile.Location = New System.Drawing.Point(151, 146)
        Me.txtMobile.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtMobile.Name = "txtMobile"
        Me.txtMobile.Size = New System.Drawing.Size(185, 22)
        Me.txtMobile.TabIndex = 4
        Me.txtMobile.Tag = "mobilephone/t"
        '
        'txtWork
        '
        Me.txtWork.Location = New System.Drawing.Point(149, 177)
        Me.txtWork.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtWork.Name = "txtWork"
        Me.txtWork.Size = New System.Drawing.Size(185, 22)
        Me.txtWork.TabIndex = 5
        Me.txtWork.Tag = "workphone/t"
        '
        'txtHome
        '
        Me.txtHome.Location = New System.Drawing.Point(149, 116)
        Me.txtHome.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtHome.Name = "txtHome"
        Me.txtHome.Size = New System.Drawing.Size(185, 22)
        Me.txtHome.TabIndex = 3
        Me.txtHome.Tag = "homephone/t"
        '
        'txtPFirstname
        '
        Me.txtPFirstname.Location = New System.Drawing.Point(149, 54)
        Me.txtPFirstname.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtPFirstname.Name = "txtPFirstname"
        Me.txtPFirstname.Size = New System.Drawing.Size(232, 22)
        Me.txtPFirstname.TabIndex = 1
        Me.txtPFirstname.Tag = "firstname/t"
        '
        'dlgAdmissionsAddApplicant
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(813, 622)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox6)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgAdmissionsAddApplicant"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "New Applicant"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents rbMale As System.Windows.Forms.RadioButton
    Friend WithEvents rbFemale As System.Windows.Forms.RadioButton
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents chkAppActive As System.Windows.Forms.CheckBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtAgeReason As System.Windows.Forms.TextBox
    Friend WithEvents txtAdditionalInfo As System.Windows.Forms.TextBox
    Friend WithEvents txtDOB As System.Windows.Forms.TextBox
    Friend WithEvents txtALastname As System.Windows.Forms.TextBox
    Friend WithEvents txtAMiddlenames As System.Windows.Forms.TextBox
    Friend WithEvents txtAFirstname As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents txtPLastname As System.Windows.Forms.TextBox
    Friend WithEvents txtPTitle As System.Windows.Forms.TextBox
    Friend WithEvents txtMobile As System.Windows.Forms.TextBox
    Friend WithEvents txtCAddress As System.Windows.Forms.TextBox
    Friend WithEvents txtWork As System.Windows.Forms.TextBox
    Friend WithEvents txtHome As System.Windows.Forms.TextBox
    Friend WithEvents txtPFirstname As System.Windows.Forms.TextBox
    Friend WithEvents txtCPostcode As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtCCounty As System.Windows.Forms.TextBox
    Friend WithEvents txtCTown As System.Windows.Forms.TextBox

End Class
