Partial Class frmStudentsShow
    Inherits EvbeTo.SAForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.txtFR.Margin = New System.Windows.Forms.Padding(2)
        Me.txtFR.Name = "txtFR"
        Me.txtFR.Size = New System.Drawing.Size(298, 22)
        Me.txtFR.TabIndex = 7
        Me.txtFR.Tag = ""
        '
        'txtFT
        '
        Me.txtFT.Enabled = False
        Me.txtFT.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.txtFT.Location = New System.Drawing.Point(65, 41)
        Me.txtFT.Margin = New System.Windows.Forms.Padding(2)
        Me.txtFT.Name = "txtFT"
        Me.txtFT.Size = New System.Drawing.Size(189, 22)
        Me.txtFT.TabIndex = 3
        Me.txtFT.Tag = ""
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(279, 45)
        Me.Label11.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(40, 13)
        Me.Label11.TabIndex = 6
        Me.Label11.Text = "Room"
        '
        'txtForm2
        '
        Me.txtForm2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtForm2.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.txtForm2.Location = New System.Drawing.Point(346, 18)
        Me.txtForm2.Margin = New System.Windows.Forms.Padding(2)
        Me.txtForm2.Name = "txtForm2"
        Me.txtForm2.Size = New System.Drawing.Size(298, 22)
        Me.txtForm2.TabIndex = 5
        Me.txtForm2.Tag = "HouseMember"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(279, 22)
        Me.Label9.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(42, 13)
        Me.Label9.TabIndex = 4
        Me.Label9.Text = "House"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(3, 22)
        Me.Label8.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(36, 13)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Form"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(3, 45)
        Me.Label10.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(36, 13)
        Me.Label10.TabIndex = 2
        Me.Label10.Text = "Tutor"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(11, 88)
        Me.Label17.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(49, 13)
        Me.Label17.TabIndex = 6
        Me.Label17.Text = "Gender"
        '
        'optNone
        '
        Me.optNone.AutoSize = True
        Me.optNone.Location = New System.Drawing.Point(211, 86)
        Me.optNone.Name = "optNone"
        Me.optNone.Size = New System.Drawing.Size(110, 17)
        Me.optNone.TabIndex = 8
        Me.optNone.TabStop = True
        Me.optNone.Text = "None Specified"
        Me.optNone.UseVisualStyleBackColor = True
        '
        'optMale
        '
        Me.optMale.AutoSize = True
        Me.optMale.Location = New System.Drawing.Point(154, 86)
        Me.optMale.Name = "optMale"
        Me.optMale.Size = New System.Drawing.Size(51, 17)
        Me.optMale.TabIndex = 8
        Me.optMale.TabStop = True
        Me.optMale.Text = "Male"
        Me.optMale.UseVisualStyleBackColor = True
        '
        'optFemale
        '
        Me.optFemale.AutoSize = True
        Me.optFemale.Location = New System.Drawing.Point(82, 86)
        Me.optFemale.Name = "optFemale"
        Me.optFemale.Size = New System.Drawing.Size(66, 17)
        Me.optFemale.TabIndex = 7
        Me.optFemale.TabStop = True
        Me.optFemale.Text = "Female"
        Me.optFemale.UseVisualStyleBackColor = True
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(11, 149)
        Me.Label37.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(80, 13)
        Me.Label37.TabIndex = 11
        Me.Label37.Text = "Date of Birth"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(11, 123)
        Me.Label15.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(94, 13)
        Me.Label15.TabIndex = 9
        Me.Label15.Text = "School Number"
        '
        'txtName5
        '
        Me.txtName5.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.txtName5.Location = New System.Drawing.Point(127, 145)
        Me.txtName5.Margin = New System.Windows.Forms.Padding(2)
        Me.txtName5.Name = "txtName5"
        Me.txtName5.Size = New System.Drawing.Size(121, 22)
        Me.txtName5.TabIndex = 12
        Me.txtName5.Tag = "DOB"
        '
        'txtName4
        '
        Me.txtName4.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.txtName4.Location = New System.Drawing.Point(127, 119)
        Me.txtName4.Margin = New System.Windows.Forms.Padding(2)
        Me.txtName4.Name = "txtName4"
        Me.txtName4.Size = New System.Drawing.Size(121, 22)
        Me.txtName4.TabIndex = 10
        Me.txtName4.Tag = "STUDCODE"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(11, 31)
        Me.Label14.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(86, 13)
        Me.Label14.TabIndex = 2
        Me.Label14.Text = "Middle Names"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(11, 54)
        Me.Label13.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(67, 13)
        Me.Label13.TabIndex = 4
        Me.Label13.Text = "Last Name"
        '
        'txtName3
        '
        Me.txtName3.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.txtName3.Location = New System.Drawing.Point(115, 50)
        Me.txtName3.Margin = New System.Windows.Forms.Padding(2)
        Me.txtName3.Name = "txtName3"
        Me.txtName3.Size = New System.Drawing.Size(167, 22)
        Me.txtName3.TabIndex = 5
        Me.txtName3.Tag = "Surname"
        '
        'txtName2
        '
        Me.txtName2.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.txtName2.Location = New System.Drawing.Point(115, 27)
        Me.txtName2.Margin = New System.Windows.Forms.Padding(2)
        Me.txtName2.Name = "txtName2"
        Me.txtName2.Size = New System.Drawing.Size(167, 22)
        Me.txtName2.TabIndex = 3
        Me.txtName2.Tag = "Middlenames"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(11, 8)
        Me.Label12.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(68, 13)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "First Name"
        '
        'txtName1
        '
        Me.txtName1.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.txtName1.Location = New System.Drawing.Point(115, 4)
        Me.txtName1.Margin = New System.Windows.Forms.Padding(2)
        Me.txtName1.Name = "txtName1"
        Me.txtName1.Size = New System.Drawing.Size(167, 22)
        Me.txtName1.TabIndex = 1
        Me.txtName1.Tag = "Forename"
        '
        'txtAdd10
        '
        Me.txtAdd10.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAdd10.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.txtAdd10.Location = New System.Drawing.Point(589, 223)
        Me.txtAdd10.Margin = New System.Windows.Forms.Padding(2)
        Me.txtAdd10.Name = "txtAdd10"
        Me.txtAdd10.Size = New System.Drawing.Size(465, 22)
        Me.txtAdd10.TabIndex = 32
        Me.txtAdd10.Tag = "Photo"
        Me.txtAdd10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(11, 309)
        Me.Label7.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(38, 13)
        Me.Label7.TabIndex = 36
        Me.Label7.Text = "Email"
        '
        'txtAdd9
        '
        Me.txtAdd9.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.txtAdd9.Location = New System.Drawing.Point(63, 305)
        Me.txtAdd9.Margin = New System.Windows.Forms.Padding(2)
        Me.txtAdd9.Name = "txtAdd9"
        Me.txtAdd9.Size = New System.Drawing.Size(589, 22)
        Me.txtAdd9.TabIndex = 37
        Me.txtAdd9.Tag = "Email"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(363, 190)
        Me.Label6.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(26, 13)
        Me.Label6.TabIndex = 28
        Me.Label6.Text = "Fax"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(316, 164)
        Me.Label5.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(65, 13)
        Me.Label5.TabIndex = 26
        Me.Label5.Text = "Telephone"
        '
        'txtAdd8
        '
        Me.txtAdd8.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.txtAdd8.Location = New System.Drawing.Point(418, 186)
        Me.txtAdd8.Margin = New System.Windows.Forms.Padding(2)
        Me.txtAdd8.Name = "txtAdd8"
        Me.txtAdd8.Size = New System.Drawing.Size(155, 22)
        Me.txtAdd8.TabIndex = 29
        Me.txtAdd8.Tag = "Fax"
        '
        'txtAdd7
        '
        Me.txtAdd7.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.txtAdd7.Location = New System.Drawing.Point(418, 160)
        Me.txtAdd7.Margin = New System.Windows.Forms.Padding(2)
        Me.txtAdd7.Name = "txtAdd7"
        Me.txtAdd7.Size = New System.Drawing.Size(155, 22)
        Me.txtAdd7.TabIndex = 27
        Me.txtAdd7.Tag = "PhoneNo"
        '
        'txtAdd6
        '
        Me.txtAdd6.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.txtAdd6.Location = New System.Drawing.Point(418, 134)
        Me.txtAdd6.Margin = New System.Windows.Forms.Padding(2)
        Me.txtAdd6.Name = "txtAdd6"
        Me.txtAdd6.Size = New System.Drawing.Size(155, 22)
        Me.txtAdd6.TabIndex = 25
        Me.txtAdd6.Tag = "Postcode"
        '
        'txtAdd5
        '
        Me.txtAdd5.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.txtAdd5.Location = New System.Drawing.Point(418, 108)
        Me.txtAdd5.Margin = New System.Windows.Forms.Padding(2)
        Me.txtAdd5.Name = "txtAdd5"
        Me.txtAdd5.Size = New System.Drawing.Size(155, 22)
        Me.txtAdd5.TabIndex = 23
        Me.txtAdd5.Tag = "County"
        '
        'txtAdd4
        '
        Me.txtAdd4.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.txtAdd4.Location = New System.Drawing.Point(418, 82)
        Me.txtAdd4.Margin = New System.Windows.Forms.Padding(2)
        Me.txtAdd4.Name = "txtAdd4"
        Me.txtAdd4.Size = New System.Drawing.Size(155, 22)
        Me.txtAdd4.TabIndex = 21
        Me.txtAdd4.Tag = "Town"
        '
        'txtAdd3
        '
        Me.txtAdd3.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.txtAdd3.Location = New System.Drawing.Point(418, 56)
        Me.txtAdd3.Margin = New System.Windows.Forms.Padding(2)
        Me.txtAdd3.Name = "txtAdd3"
        Me.txtAdd3.Size = New System.Drawing.Size(155, 22)
        Me.txtAdd3.TabIndex = 19
        Me.txtAdd3.Tag = "Road"
        '
        'txtAdd2
        '
        Me.txtAdd2.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.txtAdd2.Location = New System.Drawing.Point(418, 30)
        Me.txtAdd2.Margin = New System.Windows.Forms.Padding(2)
        Me.txtAdd2.Name = "txtAdd2"
        Me.txtAdd2.Size = New System.Drawing.Size(155, 22)
        Me.txtAdd2.TabIndex = 17
        Me.txtAdd2.Tag = "StreetNo"
        '
        'Label68
        '
        Me.Label68.Location = New System.Drawing.Point(303, 34)
        Me.Label68.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(93, 18)
        Me.Label68.TabIndex = 16
        Me.Label68.Text = "House Number"
        Me.Label68.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(306, 8)
        Me.Label4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(90, 18)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "Flat No"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtAdd1
        '
        Me.txtAdd1.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.txtAdd1.Location = New System.Drawing.Point(418, 4)
        Me.txtAdd1.Margin = New System.Windows.Forms.Padding(2)
        Me.txtAdd1.Name = "txtAdd1"
        Me.txtAdd1.Size = New System.Drawing.Size(155, 22)
        Me.txtAdd1.TabIndex = 15
        Me.txtAdd1.Tag = "House"
        '
        'tabContacts
        '
        Me.tabContacts.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.tabContacts.Controls.Add(Me.gbContactExtra)
        Me.tabContacts.Controls.Add(Me.lstContact5)
        Me.tabContacts.Controls.Add(Me.VScrollBar1)
        Me.tabContacts.Controls.Add(Me.chkContact1)
        Me.tabContacts.Controls.Add(Me.lblContact9)
        Me.tabContacts.Controls.Add(Me.txtContact13)
        Me.tabContacts.Controls.Add(Me.lblContact8)
        Me.tabContacts.Controls.Add(Me.txtContact12)
        Me.tabContacts.Controls.Add(Me.lblContact0)
        Me.tabContacts.Controls.Add(Me.lblContact14)
        Me.tabContacts.Controls.Add(Me.lblContact5)
        Me.tabContacts.Controls.Add(Me.lblContact4)
        Me.tabContacts.Controls.Add(Me.txtContact14)
        Me.tabContacts.Controls.Add(Me.txtContact5)
        Me.tabContacts.Controls.Add(Me.txtContact1)
        Me.tabContacts.Controls.Add(Me.txtContact2)
        Me.tabContacts.Controls.Add(Me.lblContact7)
        Me.tabContacts.Controls.Add(Me.txtContact3)
        Me.tabContacts.Controls.Add(Me.txtContact11)
        Me.tabContacts.Controls.Add(Me.txtContact4)
        Me.tabContacts.Controls.Add(Me.lblContact6)
        Me.tabContacts.Controls.Add(Me.lblContact3)
        Me.tabContacts.Controls.Add(Me.txtContact10)
        Me.tabContacts.Controls.Add(Me.lblContact1)
        Me.tabContacts.Controls.Add(Me.txtContact9)
        Me.tabContacts.Controls.Add(Me.lblContact2)
        Me.tabContacts.Controls.Add(Me.txtContact8)
        Me.tabContacts.Controls.Add(Me.txtContact7)
        Me.tabContacts.Controls.Add(Me.txtContact6)
        Me.tabContacts.Controls.Add(Me.dgvContacts)
        Me.tabContacts.Controls.Add(Me.Button2)
        Me.tabContacts.Controls.Add(Me.Button1)
        Me.tabContacts.ImageIndex = 1
        Me.tabContacts.Location = New System.Drawing.Point(4, 74)
        Me.tabContacts.Margin = New System.Windows.Forms.Padding(0)
        Me.tabContacts.Name = "tabContacts"
        Me.tabContacts.Size = New System.Drawing.Size(1032, 619)
        Me.tabContacts.TabIndex = 4
        Me.tabContacts.ToolTipText = "Contacts"
        '
        'gbContactExtra
        '
        Me.gbContactExtra.Location = New System.Drawing.Point(308, 103)
        Me.gbContactExtra.Name = "gbContactExtra"
        Me.gbContactExtra.Size = New System.Drawing.Size(247, 313)
        Me.gbContactExtra.TabIndex = 31
        Me.gbContactExtra.TabStop = False
        Me.gbContactExtra.Text = "Extra Contact Information"
        '
        'lstContact5
        '
        Me.lstContact5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.lstContact5.FormattingEnabled = True
        Me.lstContact5.Items.AddRange(New Object() {"", "MOTHER", "FATHER", "STEPM", "STEPF", "GRANDP", "OTHER"})
        Me.lstContact5.Location = New System.Drawing.Point(121, 210)
        Me.lstContact5.Name = "lstContact5"
        Me.lstContact5.Size = New System.Drawing.Size(181, 21)
        Me.lstContact5.TabIndex = 12
        Me.lstContact5.Tag = "Relationship"
        '
        'VScrollBar1
        '
        Me.VScrollBar1.LargeChange = 1
        Me.VScrollBar1.Location = New System.Drawing.Point(10, 5)
        Me.VScrollBar1.Maximum = 0
        Me.VScrollBar1.Name = "VScrollBar1"
        Me.VScrollBar1.Size = New System.Drawing.Size(20, 46)
        Me.VScrollBar1.TabIndex = 0
        '
        'chkContact1
        '
        Me.chkContact1.AutoSize = True
        Me.chkContact1.Location = New System.Drawing.Point(207, 106)
        Me.chkContact1.Name = "chkContact1"
        Me.chkContact1.Size = New System.Drawing.Size(63, 17)
        Me.chkContact1.TabIndex = 4
        Me.chkContact1.TabStop = False
        Me.chkContact1.Tag = "Parental"
        Me.chkContact1.Text = "Parent"
        Me.chkContact1.UseVisualStyleBackColor = True
        '
        'lblContact9
        '
        Me.lblContact9.AutoSize = True
        Me.lblContact9.Location = New System.Drawing.Point(10, 265)
        Me.lblContact9.Name = "lblContact9"
        Me.lblContact9.Size = New System.Drawing.Size(43, 13)
        Me.lblContact9.TabIndex = 15
        Me.lblContact9.Text = "Mobile"
        '
        'txtContact13
        '
        Me.txtContact13.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.txtContact13.Location = New System.Drawing.Point(121, 261)
        Me.txtContact13.Margin = New System.Windows.Forms.Padding(2)
        Me.txtContact13.Name = "txtContact13"
        Me.txtContact13.Size = New System.Drawing.Size(181, 22)
        Me.txtContact13.TabIndex = 16
        Me.txtContact13.Tag = "Mobile"
        '
        'lblContact8
        '
        Me.lblContact8.AutoSize = True
        Me.lblContact8.Location = New System.Drawing.Point(9, 239)
        Me.lblContact8.Name = "lblContact8"
        Me.lblContact8.Size = New System.Drawing.Size(65, 13)
        Me.lblContact8.TabIndex = 13
        Me.lblContact8.Text = "Telephone"
        '
        'txtContact12
        '
        Me.txtContact12.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.txtContact12.Location = New System.Drawing.Point(121, 235)
        Me.txtContact12.Margin = New System.Windows.Forms.Padding(2)
        Me.txtContact12.Name = "txtContact12"
        Me.txtContact12.Size = New System.Drawing.Size(181, 22)
        Me.txtContact12.TabIndex = 14
        Me.txtContact12.Tag = "Phone"
        '
        'lblContact0
        '
        Me.lblContact0.AutoSize = True
        Me.lblContact0.Location = New System.Drawing.Point(7, 110)
        Me.lblContact0.Name = "lblContact0"
        Me.lblContact0.Size = New System.Drawing.Size(31, 13)
        Me.lblContact0.TabIndex = 2
        Me.lblContact0.Text = "Title"
        '
        'lblContact14
        '
        Me.lblContact14.AutoSize = True
        Me.lblContact14.Location = New System.Drawing.Point(9, 469)
        Me.lblContact14.Margin = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.lblContact14.Name = "lblContact14"
        Me.lblContact14.Size = New System.Drawing.Size(39, 13)
        Me.lblContact14.TabIndex = 27
        Me.lblContact14.Text = "Notes"
        '
        'lblContact5
        '
        Me.lblContact5.AutoSize = True
        Me.lblContact5.Location = New System.Drawing.Point(7, 447)
        Me.lblContact5.Name = "lblContact5"
        Me.lblContact5.Size = New System.Drawing.Size(38, 13)
        Me.lblContact5.TabIndex = 25
        Me.lblContact5.Text = "Email"
        '
        'lblContact4
        '
        Me.lblContact4.AutoSize = True
        Me.lblContact4.Location = New System.Drawing.Point(11, 213)
        Me.lblContact4.Name = "lblContact4"
        Me.lblContact4.Size = New System.Drawing.Size(76, 13)
        Me.lblContact4.TabIndex = 11
        Me.lblContact4.Text = "Relationship"
        '
        'txtContact14
        '
        Me.txtContact14.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtContact14.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.txtContact14.Location = New System.Drawing.Point(121, 469)
        Me.txtContact14.Margin = New System.Windows.Forms.Padding(2)
        Me.txtContact14.Multiline = True
        Me.txtContact14.Name = "txtContact14"
        Me.txtContact14.Size = New System.Drawing.Size(434, 61)
        Me.txtContact14.TabIndex = 28
        Me.txtContact14.Tag = "Note"
        '
        'txtContact5
        '
        Me.txtContact5.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.txtContact5.Location = New System.Drawing.Point(121, 443)
        Me.txtContact5.Margin = New System.Windows.Forms.Padding(2)
        Me.txtContact5.Name = "txtContact5"
        Me.txtContact5.Size = New System.Drawing.Size(434, 22)
        Me.txtContact5.TabIndex = 26
        Me.txtContact5.Tag = "Email"
        '
        'txtContact1
        '
        Me.txtContact1.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.txtContact1.Location = New System.Drawing.Point(121, 106)
        Me.txtContact1.Margin = New System.Windows.Forms.Padding(2)
        Me.txtContact1.Name = "txtContact1"
        Me.txtContact1.Size = New System.Drawing.Size(55, 22)
        Me.txtContact1.TabIndex = 3
        Me.txtContact1.Tag = "Title"
        '
        'txtContact2
        '
        Me.txtContact2.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.txtContact2.Location = New System.Drawing.Point(121, 132)
        Me.txtContact2.Margin = New System.Windows.Forms.Padding(2)
        Me.txtContact2.Name = "txtContact2"
        Me.txtContact2.Size = New System.Drawing.Size(181, 22)
        Me.txtContact2.TabIndex = 6
        Me.txtContact2.Tag = "Forename"
        '
        'lblContact7
        '
        Me.lblContact7.AutoSize = True
        Me.lblContact7.Location = New System.Drawing.Point(6, 421)
        Me.lblContact7.Name = "lblContact7"
        Me.lblContact7.Size = New System.Drawing.Size(58, 13)
        Me.lblContact7.TabIndex = 23
        Me.lblContact7.Text = "Postcode"
        '
        'txtContact3
        '
        Me.txtContact3.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.txtContact3.Location = New System.Drawing.Point(121, 158)
        Me.txtContact3.Margin = New System.Windows.Forms.Padding(2)
        Me.txtContact3.Name = "txtContact3"
        Me.txtContact3.Size = New System.Drawing.Size(181, 22)
        Me.txtContact3.TabIndex = 8
        Me.txtContact3.Tag = "Middlenames"
        '
        'txtContact11
        '
        Me.txtContact11.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.txtContact11.Location = New System.Drawing.Point(121, 417)
        Me.txtContact11.Margin = New System.Windows.Forms.Padding(2)
        Me.txtContact11.Name = "txtContact11"
        Me.txtContact11.Size = New System.Drawing.Size(129, 22)
        Me.txtContact11.TabIndex = 24
        Me.txtContact11.TabStop = False
        Me.txtContact11.Tag = "Postcode"
        '
        'txtContact4
        '
        Me.txtContact4.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.txtContact4.Location = New System.Drawing.Point(121, 184)
        Me.txtContact4.Margin = New System.Windows.Forms.Padding(2)
        Me.txtContact4.Name = "txtContact4"
        Me.txtContact4.Size = New System.Drawing.Size(181, 22)
        Me.txtContact4.TabIndex = 10
        Me.txtContact4.Tag = "Surname"
        '
        'lblContact6
        '
        Me.lblContact6.Location = New System.Drawing.Point(10, 287)
        Me.lblContact6.Name = "lblContact6"
        Me.lblContact6.Size = New System.Drawing.Size(85, 129)
        Me.lblContact6.TabIndex = 17
        Me.lblContact6.Text = "Address (If different from home)"
        '
        'lblContact3
        '
        Me.lblContact3.AutoSize = True
        Me.lblContact3.Location = New System.Drawing.Point(10, 188)
        Me.lblContact3.Name = "lblContact3"
        Me.lblContact3.Size = New System.Drawing.Size(59, 13)
        Me.lblContact3.TabIndex = 9
        Me.lblContact3.Text = "Surname"
        '
        'txtContact10
        '
        Me.txtContact10.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.txtContact10.Location = New System.Drawing.Point(121, 391)
        Me.txtContact10.Margin = New System.Windows.Forms.Padding(0)
        Me.txtContact10.Name = "txtContact10"
        Me.txtContact10.Size = New System.Drawing.Size(181, 22)
        Me.txtContact10.TabIndex = 22
        Me.txtContact10.TabStop = False
        Me.txtContact10.Tag = "County"
        '
        'lblContact1
        '
        Me.lblContact1.AutoSize = True
        Me.lblContact1.Location = New System.Drawing.Point(7, 136)
        Me.lblContact1.Name = "lblContact1"
        Me.lblContact1.Size = New System.Drawing.Size(64, 13)
        Me.lblContact1.TabIndex = 5
        Me.lblContact1.Text = "Forename"
        '
        'txtContact9
        '
        Me.txtContact9.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.txtContact9.Location = New System.Drawing.Point(121, 365)
        Me.txtContact9.Margin = New System.Windows.Forms.Padding(0)
        Me.txtContact9.Name = "txtContact9"
        Me.txtContact9.Size = New System.Drawing.Size(181, 22)
        Me.txtContact9.TabIndex = 21
        Me.txtContact9.TabStop = False
        Me.txtContact9.Tag = "Town"
        '
        'lblContact2
        '
        Me.lblContact2.AutoSize = True
        Me.lblContact2.Location = New System.Drawing.Point(7, 160)
        Me.lblContact2.Name = "lblContact2"
        Me.lblContact2.Size = New System.Drawing.Size(81, 13)
        Me.lblContact2.TabIndex = 7
        Me.lblContact2.Text = "Middlenames"
        '
        'txtContact8
        '
        Me.txtContact8.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.txtContact8.Location = New System.Drawing.Point(121, 339)
        Me.txtContact8.Margin = New System.Windows.Forms.Padding(0)
        Me.txtContact8.Name = "txtContact8"
        Me.txtContact8.Size = New System.Drawing.Size(181, 22)
        Me.txtContact8.TabIndex = 20
        Me.txtContact8.TabStop = False
        Me.txtContact8.Tag = "Address3"
        '
        'txtContact7
        '
        Me.txtContact7.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.txtContact7.Location = New System.Drawing.Point(121, 313)
        Me.txtContact7.Margin = New System.Windows.Forms.Padding(0)
        Me.txtContact7.Name = "txtContact7"
        Me.txtContact7.Size = New System.Drawing.Size(181, 22)
        Me.txtContact7.TabIndex = 19
        Me.txtContact7.TabStop = False
        Me.txtContact7.Tag = "Address2"
        '
        'txtContact6
        '
        Me.txtContact6.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.txtContact6.Location = New System.Drawing.Point(121, 287)
        Me.txtContact6.Margin = New System.Windows.Forms.Padding(0)
        Me.txtContact6.Name = "txtContact6"
        Me.txtContact6.Size = New System.Drawing.Size(181, 22)
        Me.txtContact6.TabIndex = 18
        Me.txtContact6.TabStop = False
        Me.txtContact6.Tag = "Address1"
        '
        'dgvContacts
        '
        Me.dgvContacts.AllowUserToAddRows = False
        Me.dgvContacts.AllowUserToDeleteRows = False
        Me.dgvContacts.AllowUserToOrderColumns = True
        Me.dgvContacts.AllowUserToResizeColumns = False
        Me.dgvContacts.AllowUserToResizeRows = False
        DataGridViewCellStyle25.BackColor = System.Drawing.Color.LightGoldenrodYellow
        DataGridViewCellStyle25.Font = New System.Drawing.Font("Verdana", 10.0!)
        Me.dgvContacts.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle25
        Me.dgvContacts.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvContacts.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvContacts.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvContacts.Location = New System.Drawing.Point(34, 5)
        Me.dgvContacts.MultiSelect = False
        Me.dgvContacts.Name = "dgvContacts"
        Me.dgvContacts.ReadOnly = True
        Me.dgvContacts.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvContacts.Size = New System.Drawing.Size(325, 98)
        Me.dgvContacts.TabIndex = 1
        '
        'Button2
        '
        Me.Button2.Image = My.Resources.Resources.edit_remove
        Me.Button2.Location = New System.Drawing.Point(434, 5)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(63, 63)
        Me.Button2.TabIndex = 30
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Image = My.Resources.Resources.add
        Me.Button1.Location = New System.Drawing.Point(365, 5)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(63, 63)
        Me.Button1.TabIndex = 29
        Me.Button1.UseVisualStyleBackColor = True
        '
        'tabAdmin
        '
        Me.tabAdmin.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.tabAdmin.Controls.Add(Me.gbPassport)
        Me.tabAdmin.Controls.Add(Me.gbNetwork)
        Me.tabAdmin.Controls.Add(Me.gbMisc)
        Me.tabAdmin.Controls.Add(Me.gbSchool)
        Me.tabAdmin.Controls.Add(Me.gbNames)
        Me.tabAdmin.Controls.Add(Me.gbEnrol)
        Me.tabAdmin.Controls.Add(Me.gbNumbers)
        Me.tabAdmin.ImageIndex = 2
        Me.tabAdmin.Location = New System.Drawing.Point(4, 74)
        Me.tabAdmin.Name = "tabAdmin"
        Me.tabAdmin.Size = New System.Drawing.Size(1032, 619)
        Me.tabAdmin.TabIndex = 9
        Me.tabAdmin.ToolTipText = "Admin Details"
        '
        'gbPassport
        '
        Me.gbPassport.Controls.Add(Me.txtPassportNationality)
        Me.gbPassport.Controls.Add(Me.Label49)
        Me.gbPassport.Controls.Add(Me.txtPassportExpiryDate)
        Me.gbPassport.Controls.Add(Me.txtPassportNo)
        Me.gbPassport.Controls.Add(Me.Label88)
        Me.gbPassport.Controls.Add(Me.Label87)
        Me.gbPassport.Location = New System.Drawing.Point(357, 404)
        Me.gbPassport.Name = "gbPassport"
        Me.gbPassport.Size = New System.Drawing.Size(320, 122)
        Me.gbPassport.TabIndex = 6
        Me.gbPassport.TabStop = False
        Me.gbPassport.Text = "Passport Information"
        '
        'txtPassportNationality
        '
        Me.txtPassportNationality.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPassportNationality.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.txtPassportNationality.Location = New System.Drawing.Point(156, 89)
        Me.txtPassportNationality.Margin = New System.Windows.Forms.Padding(2)
        Me.txtPassportNationality.Name = "txtPassportNationality"
        Me.txtPassportNationality.Size = New System.Drawing.Size(159, 22)
        Me.txtPassportNationality.TabIndex = 5
        Me.txtPassportNationality.Tag = "Nationality"
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(6, 93)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(67, 13)
        Me.Label49.TabIndex = 4
        Me.Label49.Text = "Nationality"
        '
        'txtPassportExpiryDate
        '
        Me.txtPassportExpiryDate.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPassportExpiryDate.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.txtPassportExpiryDate.Location = New System.Drawing.Point(155, 55)
        Me.txtPassportExpiryDate.Margin = New System.Windows.Forms.Padding(2)
        Me.txtPassportExpiryDate.Name = "txtPassportExpiryDate"
        Me.txtPassportExpiryDate.Size = New System.Drawing.Size(160, 22)
        Me.txtPassportExpiryDate.TabIndex = 3
        Me.txtPassportExpiryDate.Tag = "PassportExpiryDate"
        '
        'txtPassportNo
        '
        Me.txtPassportNo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPassportNo.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.txtPassportNo.Location = New System.Drawing.Point(155, 21)
        Me.txtPassportNo.Margin = New System.Windows.Forms.Padding(2)
        Me.txtPassportNo.Name = "txtPassportNo"
        Me.txtPassportNo.Size = New System.Drawing.Size(160, 22)
        Me.txtPassportNo.TabIndex = 1
        Me.txtPassportNo.Tag = "PassportNumber"
        '
        'Label88
        '
        Me.Label88.AutoSize = True
        Me.Label88.Location = New System.Drawing.Point(6, 59)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(74, 13)
        Me.Label88.TabIndex = 2
        Me.Label88.Text = "Expiry Date"
        '
        'Label87
        '
        Me.Label87.AutoSize = True
        Me.Label87.Location = New System.Drawing.Point(6, 30)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(105, 13)
        Me.Label87.TabIndex = 0
        Me.Label87.Text = "Passport Number"
        '
        'gbNetwork
        '
        Me.gbNetwork.Controls.Add(Me.txtNetwork)
        Me.gbNetwork.Controls.Add(Me.Label76)
        Me.gbNetwork.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.gbNetwork.Location = New System.Drawing.Point(9, 404)
        Me.gbNetwork.Name = "gbNetwork"
        Me.gbNetwork.Size = New System.Drawing.Size(333, 101)
        Me.gbNetwork.TabIndex = 2
        Me.gbNetwork.TabStop = False
        Me.gbNetwork.Text = "Network Information"
        '
        'txtNetwork
        '
        Me.txtNetwork.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNetwork.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.txtNetwork.Location = New System.Drawing.Point(126, 25)
        Me.txtNetwork.Margin = New System.Windows.Forms.Padding(2)
        Me.txtNetwork.Name = "txtNetwork"
        Me.txtNetwork.Size = New System.Drawing.Size(202, 22)
        Me.txtNetwork.TabIndex = 1
        Me.txtNetwork.Tag = "Username"
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.Label76.Location = New System.Drawing.Point(6, 30)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(65, 13)
        Me.Label76.TabIndex = 0
        Me.Label76.Text = "Username"
        '
        'gbMisc
        '
        Me.gbMisc.Controls.Add(Me.chkAdmin5)
        Me.gbMisc.Controls.Add(Me.Label66)
        Me.gbMisc.Controls.Add(Me.txtAdmin18)
        Me.gbMisc.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.gbMisc.Location = New System.Drawing.Point(348, 267)
        Me.gbMisc.Name = "gbMisc"
        Me.gbMisc.Size = New System.Drawing.Size(329, 131)
        Me.gbMisc.TabIndex = 5
        Me.gbMisc.TabStop = False
        Me.gbMisc.Text = "Miscellaneous"
        '
        'chkAdmin5
        '
        Me.chkAdmin5.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkAdmin5.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.chkAdmin5.Location = New System.Drawing.Point(9, 53)
        Me.chkAdmin5.Name = "chkAdmin5"
        Me.chkAdmin5.Size = New System.Drawing.Size(257, 72)
        Me.chkAdmin5.TabIndex = 2
        Me.chkAdmin5.Tag = "MediaPolicyAgreement"
        Me.chkAdmin5.Text = "Media Policy (Tick if the student's image CANNOT be used in publications)"
        Me.chkAdmin5.UseVisualStyleBackColor = True
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.Label66.Location = New System.Drawing.Point(8, 26)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(159, 13)
        Me.Label66.TabIndex = 0
        Me.Label66.Text = "Parent Evening Preference"
        '
        'txtAdmin18
        '
        Me.txtAdmin18.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAdmin18.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.txtAdmin18.Location = New System.Drawing.Point(218, 22)
        Me.txtAdmin18.Margin = New System.Windows.Forms.Padding(2)
        Me.txtAdmin18.Name = "txtAdmin18"
        Me.txtAdmin18.Size = New System.Drawing.Size(108, 22)
        Me.txtAdmin18.TabIndex = 1
        Me.txtAdmin18.Tag = "ParentEveningPreference"
        '
        'gbSchool
        '
        Me.gbSchool.Controls.Add(Me.Label38)
        Me.gbSchool.Controls.Add(Me.txtAdmin17)
        Me.gbSchool.Controls.Add(Me.txtAdmin16)
        Me.gbSchool.Controls.Add(Me.txtAdmin15)
        Me.gbSchool.Controls.Add(Me.Label50)
        Me.gbSchool.Controls.Add(Me.Label41)
        Me.gbSchool.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.gbSchool.Location = New System.Drawing.Point(348, 150)
        Me.gbSchool.Name = "gbSchool"
        Me.gbSchool.Size = New System.Drawing.Size(329, 104)
        Me.gbSchool.TabIndex = 4
        Me.gbSchool.TabStop = False
        Me.gbSchool.Text = "School and LA"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.Label38.Location = New System.Drawing.Point(7, 23)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(129, 13)
        Me.Label38.TabIndex = 0
        Me.Label38.Tag = ""
        Me.Label38.Text = "Home Local Authority"
        '
        'txtAdmin17
        '
        Me.txtAdmin17.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAdmin17.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.txtAdmin17.Location = New System.Drawing.Point(166, 18)
        Me.txtAdmin17.Margin = New System.Windows.Forms.Padding(2)
        Me.txtAdmin17.Name = "txtAdmin17"
        Me.txtAdmin17.Size = New System.Drawing.Size(160, 22)
        Me.txtAdmin17.TabIndex = 1
        Me.txtAdmin17.Tag = "HomeLEA"
        '
        'txtAdmin16
        '
        Me.txtAdmin16.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAdmin16.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.txtAdmin16.Location = New System.Drawing.Point(166, 74)
        Me.txtAdmin16.Margin = New System.Windows.Forms.Padding(2)
        Me.txtAdmin16.Name = "txtAdmin16"
        Me.txtAdmin16.Size = New System.Drawing.Size(160, 22)
        Me.txtAdmin16.TabIndex = 5
        Me.txtAdmin16.Tag = "Connexions"
        '
        'txtAdmin15
        '
        Me.txtAdmin15.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAdmin15.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.txtAdmin15.Location = New System.Drawing.Point(166, 47)
        Me.txtAdmin15.Margin = New System.Windows.Forms.Padding(2)
        Me.txtAdmin15.Name = "txtAdmin15"
        Me.txtAdmin15.Size = New System.Drawing.Size(160, 22)
        Me.txtAdmin15.TabIndex = 3
        Me.txtAdmin15.Tag = "PreviousSchool"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.Label50.Location = New System.Drawing.Point(7, 77)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(74, 13)
        Me.Label50.TabIndex = 4
        Me.Label50.Tag = ""
        Me.Label50.Text = "Connexions"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.Label41.Location = New System.Drawing.Point(7, 52)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(98, 13)
        Me.Label41.TabIndex = 2
        Me.Label41.Tag = ""
        Me.Label41.Text = "Previous School"
        '
        'gbNames
        '
        Me.gbNames.Controls.Add(Me.txtAdmin13)
        Me.gbNames.Controls.Add(Me.chkAdmin2)
        Me.gbNames.Controls.Add(Me.Label34)
        Me.gbNames.Controls.Add(Me.txtAdmin12)
        Me.gbNames.Controls.Add(Me.txtAdmin14)
        Me.gbNames.Controls.Add(Me.Label35)
        Me.gbNames.Controls.Add(Me.chkAdmin1)
        Me.gbNames.Controls.Add(Me.Label36)
        Me.gbNames.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.gbNames.Location = New System.Drawing.Point(347, 6)
        Me.gbNames.Name = "gbNames"
        Me.gbNames.Size = New System.Drawing.Size(330, 147)
        Me.gbNames.TabIndex = 3
        Me.gbNames.TabStop = False
        Me.gbNames.Text = "Names"
        '
        'txtAdmin13
        '
        Me.txtAdmin13.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAdmin13.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.txtAdmin13.Location = New System.Drawing.Point(165, 40)
        Me.txtAdmin13.Margin = New System.Windows.Forms.Padding(2)
        Me.txtAdmin13.Name = "txtAdmin13"
        Me.txtAdmin13.Size = New System.Drawing.Size(160, 22)
        Me.txtAdmin13.TabIndex = 2
        Me.txtAdmin13.Tag = "FormerSurname"
        '
        'chkAdmin2
        '
        Me.chkAdmin2.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkAdmin2.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.chkAdmin2.Location = New System.Drawing.Point(7, 18)
        Me.chkAdmin2.Name = "chkAdmin2"
        Me.chkAdmin2.Size = New System.Drawing.Size(260, 24)
        Me.chkAdmin2.TabIndex = 0
        Me.chkAdmin2.Tag = "SurnameFirst"
        Me.chkAdmin2.Text = "Surname First"
        Me.chkAdmin2.UseVisualStyleBackColor = True
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.Label34.Location = New System.Drawing.Point(7, 49)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(104, 13)
        Me.Label34.TabIndex = 1
        Me.Label34.Text = "Former Surname"
        '
        'txtAdmin12
        '
        Me.txtAdmin12.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAdmin12.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.txtAdmin12.Location = New System.Drawing.Point(165, 68)
        Me.txtAdmin12.Margin = New System.Windows.Forms.Padding(2)
        Me.txtAdmin12.Name = "txtAdmin12"
        Me.txtAdmin12.Size = New System.Drawing.Size(160, 22)
        Me.txtAdmin12.TabIndex = 4
        Me.txtAdmin12.Tag = "PreferredForename"
        '
        'txtAdmin14
        '
        Me.txtAdmin14.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAdmin14.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.txtAdmin14.Location = New System.Drawing.Point(166, 96)
        Me.txtAdmin14.Margin = New System.Windows.Forms.Padding(2)
        Me.txtAdmin14.Name = "txtAdmin14"
        Me.txtAdmin14.Size = New System.Drawing.Size(160, 22)
        Me.txtAdmin14.TabIndex = 6
        Me.txtAdmin14.Tag = "PreferredSurname"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.Label35.Location = New System.Drawing.Point(7, 73)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(122, 13)
        Me.Label35.TabIndex = 3
        Me.Label35.Text = "Preferred Forename"
        '
        'chkAdmin1
        '
        Me.chkAdmin1.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkAdmin1.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.chkAdmin1.Location = New System.Drawing.Point(7, 121)
        Me.chkAdmin1.Name = "chkAdmin1"
        Me.chkAdmin1.Size = New System.Drawing.Size(260, 24)
        Me.chkAdmin1.TabIndex = 7
        Me.chkAdmin1.Tag = "PreferSurnameFirst"
        Me.chkAdmin1.Text = "Preferred Surname First"
        Me.chkAdmin1.UseVisualStyleBackColor = True
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.Label36.Location = New System.Drawing.Point(7, 97)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(117, 13)
        Me.Label36.TabIndex = 5
        Me.Label36.Text = "Preferred Surname"
        '
        'gbEnrol
        '
        Me.gbEnrol.Controls.Add(Me.txtAdmin11)
        Me.gbEnrol.Controls.Add(Me.Label64)
        Me.gbEnrol.Controls.Add(Me.Label31)
        Me.gbEnrol.Controls.Add(Me.txtAdmin7)
        Me.gbEnrol.Controls.Add(Me.txtAdmin8)
        Me.gbEnrol.Controls.Add(Me.Label32)
        Me.gbEnrol.Controls.Add(Me.Label40)
        Me.gbEnrol.Controls.Add(Me.chkAdmin4)
        Me.gbEnrol.Controls.Add(Me.chkAdmin3)
        Me.gbEnrol.Controls.Add(Me.txtAdmin9)
        Me.gbEnrol.Controls.Add(Me.txtAdmin10)
        Me.gbEnrol.Controls.Add(Me.Label39)
        Me.gbEnrol.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
    End Sub

End Class
