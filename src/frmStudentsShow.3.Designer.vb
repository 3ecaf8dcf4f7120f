Partial Class frmStudentsShow
    Inherits SAForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Dim DataGridViewCellStyle54 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        '
        'gbEnrol
        '
        Me.gbEnrol.Location = New System.Drawing.Point(9, 188)
        Me.gbEnrol.Name = "gbEnrol"
        Me.gbEnrol.Size = New System.Drawing.Size(333, 210)
        Me.gbEnrol.TabIndex = 1
        Me.gbEnrol.TabStop = False
        Me.gbEnrol.Text = "Enrolment"
        '
        'txtAdmin11
        '
        Me.txtAdmin11.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAdmin11.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.txtAdmin11.Location = New System.Drawing.Point(126, 176)
        Me.txtAdmin11.Margin = New System.Windows.Forms.Padding(2)
        Me.txtAdmin11.Name = "txtAdmin11"
        Me.txtAdmin11.Size = New System.Drawing.Size(202, 22)
        Me.txtAdmin11.TabIndex = 11
        Me.txtAdmin11.Tag = "Boarder"
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.Label64.Location = New System.Drawing.Point(6, 181)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(53, 13)
        Me.Label64.TabIndex = 10
        Me.Label64.Text = "Boarder"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.Label31.Location = New System.Drawing.Point(6, 54)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(68, 13)
        Me.Label31.TabIndex = 1
        Me.Label31.Text = "Entry Date"
        '
        'txtAdmin7
        '
        Me.txtAdmin7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAdmin7.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.txtAdmin7.Location = New System.Drawing.Point(126, 47)
        Me.txtAdmin7.Margin = New System.Windows.Forms.Padding(2)
        Me.txtAdmin7.Name = "txtAdmin7"
        Me.txtAdmin7.Size = New System.Drawing.Size(202, 22)
        Me.txtAdmin7.TabIndex = 2
        Me.txtAdmin7.Tag = "EntryDate"
        '
        'txtAdmin8
        '
        Me.txtAdmin8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAdmin8.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.txtAdmin8.Location = New System.Drawing.Point(126, 125)
        Me.txtAdmin8.Margin = New System.Windows.Forms.Padding(2)
        Me.txtAdmin8.Name = "txtAdmin8"
        Me.txtAdmin8.Size = New System.Drawing.Size(202, 22)
        Me.txtAdmin8.TabIndex = 8
        Me.txtAdmin8.Tag = "LeavingDate"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.Label32.Location = New System.Drawing.Point(6, 126)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(82, 13)
        Me.Label32.TabIndex = 7
        Me.Label32.Text = "Leaving Date"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.Label40.Location = New System.Drawing.Point(6, 102)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(92, 13)
        Me.Label40.TabIndex = 5
        Me.Label40.Tag = ""
        Me.Label40.Text = "Actual NC Year"
        '
        'chkAdmin4
        '
        Me.chkAdmin4.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkAdmin4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAdmin4.Location = New System.Drawing.Point(6, 23)
        Me.chkAdmin4.Name = "chkAdmin4"
        Me.chkAdmin4.Size = New System.Drawing.Size(224, 24)
        Me.chkAdmin4.TabIndex = 0
        Me.chkAdmin4.Tag = "currentstudent"
        Me.chkAdmin4.Text = "Current Student"
        Me.chkAdmin4.UseVisualStyleBackColor = True
        '
        'chkAdmin3
        '
        Me.chkAdmin3.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkAdmin3.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.chkAdmin3.Location = New System.Drawing.Point(6, 151)
        Me.chkAdmin3.Name = "chkAdmin3"
        Me.chkAdmin3.Size = New System.Drawing.Size(224, 24)
        Me.chkAdmin3.TabIndex = 9
        Me.chkAdmin3.Tag = "Parttime"
        Me.chkAdmin3.Text = "Part Time"
        Me.chkAdmin3.UseVisualStyleBackColor = True
        '
        'txtAdmin9
        '
        Me.txtAdmin9.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAdmin9.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.txtAdmin9.Location = New System.Drawing.Point(126, 73)
        Me.txtAdmin9.Margin = New System.Windows.Forms.Padding(2)
        Me.txtAdmin9.Name = "txtAdmin9"
        Me.txtAdmin9.Size = New System.Drawing.Size(202, 22)
        Me.txtAdmin9.TabIndex = 4
        Me.txtAdmin9.Tag = "EnrolStatus"
        '
        'txtAdmin10
        '
        Me.txtAdmin10.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAdmin10.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.txtAdmin10.Location = New System.Drawing.Point(126, 99)
        Me.txtAdmin10.Margin = New System.Windows.Forms.Padding(2)
        Me.txtAdmin10.Name = "txtAdmin10"
        Me.txtAdmin10.Size = New System.Drawing.Size(202, 22)
        Me.txtAdmin10.TabIndex = 6
        Me.txtAdmin10.Tag = "NCyearActual"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.Label39.Location = New System.Drawing.Point(6, 78)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(76, 13)
        Me.Label39.TabIndex = 3
        Me.Label39.Tag = ""
        Me.Label39.Text = "Enrol Status"
        '
        'gbNumbers
        '
        Me.gbNumbers.Controls.Add(Me.Label18)
        Me.gbNumbers.Controls.Add(Me.txtAdmin1)
        Me.gbNumbers.Controls.Add(Me.txtAdmin2)
        Me.gbNumbers.Controls.Add(Me.txtAdmin3)
        Me.gbNumbers.Controls.Add(Me.txtAdmin4)
        Me.gbNumbers.Controls.Add(Me.txtAdmin5)
        Me.gbNumbers.Controls.Add(Me.txtAdmin6)
        Me.gbNumbers.Controls.Add(Me.Label19)
        Me.gbNumbers.Controls.Add(Me.Label20)
        Me.gbNumbers.Controls.Add(Me.Label28)
        Me.gbNumbers.Controls.Add(Me.Label30)
        Me.gbNumbers.Controls.Add(Me.Label29)
        Me.gbNumbers.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.gbNumbers.Location = New System.Drawing.Point(9, 6)
        Me.gbNumbers.Name = "gbNumbers"
        Me.gbNumbers.Size = New System.Drawing.Size(333, 176)
        Me.gbNumbers.TabIndex = 0
        Me.gbNumbers.TabStop = False
        Me.gbNumbers.Text = "ID Numbers"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.Label18.Location = New System.Drawing.Point(6, 18)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(94, 13)
        Me.Label18.TabIndex = 0
        Me.Label18.Text = "School Number"
        '
        'txtAdmin1
        '
        Me.txtAdmin1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAdmin1.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.txtAdmin1.Location = New System.Drawing.Point(126, 14)
        Me.txtAdmin1.Margin = New System.Windows.Forms.Padding(2)
        Me.txtAdmin1.Name = "txtAdmin1"
        Me.txtAdmin1.Size = New System.Drawing.Size(202, 22)
        Me.txtAdmin1.TabIndex = 1
        Me.txtAdmin1.Tag = "STUDCODE"
        '
        'txtAdmin2
        '
        Me.txtAdmin2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAdmin2.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.txtAdmin2.Location = New System.Drawing.Point(126, 40)
        Me.txtAdmin2.Margin = New System.Windows.Forms.Padding(2)
        Me.txtAdmin2.Name = "txtAdmin2"
        Me.txtAdmin2.Size = New System.Drawing.Size(202, 22)
        Me.txtAdmin2.TabIndex = 3
        Me.txtAdmin2.Tag = "UPN"
        '
        'txtAdmin3
        '
        Me.txtAdmin3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAdmin3.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.txtAdmin3.Location = New System.Drawing.Point(126, 66)
        Me.txtAdmin3.Margin = New System.Windows.Forms.Padding(2)
        Me.txtAdmin3.Name = "txtAdmin3"
        Me.txtAdmin3.Size = New System.Drawing.Size(202, 22)
        Me.txtAdmin3.TabIndex = 5
        Me.txtAdmin3.Tag = "FormerUPN"
        '
        'txtAdmin4
        '
        Me.txtAdmin4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAdmin4.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.txtAdmin4.Location = New System.Drawing.Point(126, 92)
        Me.txtAdmin4.Margin = New System.Windows.Forms.Padding(2)
        Me.txtAdmin4.Name = "txtAdmin4"
        Me.txtAdmin4.Size = New System.Drawing.Size(202, 22)
        Me.txtAdmin4.TabIndex = 7
        Me.txtAdmin4.Tag = "UCI"
        '
        'txtAdmin5
        '
        Me.txtAdmin5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAdmin5.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.txtAdmin5.Location = New System.Drawing.Point(126, 118)
        Me.txtAdmin5.Margin = New System.Windows.Forms.Padding(2)
        Me.txtAdmin5.Name = "txtAdmin5"
        Me.txtAdmin5.Size = New System.Drawing.Size(202, 22)
        Me.txtAdmin5.TabIndex = 9
        Me.txtAdmin5.Tag = "FormerUCI"
        '
        'txtAdmin6
        '
        Me.txtAdmin6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAdmin6.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.txtAdmin6.Location = New System.Drawing.Point(126, 144)
        Me.txtAdmin6.Margin = New System.Windows.Forms.Padding(2)
        Me.txtAdmin6.Name = "txtAdmin6"
        Me.txtAdmin6.Size = New System.Drawing.Size(202, 22)
        Me.txtAdmin6.TabIndex = 11
        Me.txtAdmin6.Tag = "ULN"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.Label19.Location = New System.Drawing.Point(6, 44)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(30, 13)
        Me.Label19.TabIndex = 2
        Me.Label19.Text = "UPN"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.Label20.Location = New System.Drawing.Point(6, 70)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(83, 13)
        Me.Label20.TabIndex = 4
        Me.Label20.Text = "Previous UPN"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.Label28.Location = New System.Drawing.Point(6, 96)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(29, 13)
        Me.Label28.TabIndex = 6
        Me.Label28.Text = "UCI"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.Label30.Location = New System.Drawing.Point(6, 148)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(29, 13)
        Me.Label30.TabIndex = 10
        Me.Label30.Text = "ULN"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.Label29.Location = New System.Drawing.Point(6, 122)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(82, 13)
        Me.Label29.TabIndex = 8
        Me.Label29.Text = "Previous UCI"
        '
        'tabMedical
        '
        Me.tabMedical.Controls.Add(Me.gbMedical)
        Me.tabMedical.ImageIndex = 7
        Me.tabMedical.Location = New System.Drawing.Point(4, 74)
        Me.tabMedical.Name = "tabMedical"
        Me.tabMedical.Size = New System.Drawing.Size(1032, 619)
        Me.tabMedical.TabIndex = 10
        Me.tabMedical.ToolTipText = "Medical"
        Me.tabMedical.UseVisualStyleBackColor = True
        '
        'gbMedical
        '
        Me.gbMedical.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.gbMedical.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.gbMedical.Controls.Add(Me.Label33)
        Me.gbMedical.Controls.Add(Me.txtMedical1)
        Me.gbMedical.Controls.Add(Me.txtMedical2)
        Me.gbMedical.Controls.Add(Me.txtMedical3)
        Me.gbMedical.Controls.Add(Me.Label45)
        Me.gbMedical.Controls.Add(Me.chkMedical1)
        Me.gbMedical.Controls.Add(Me.Label46)
        Me.gbMedical.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.gbMedical.Location = New System.Drawing.Point(3, 6)
        Me.gbMedical.Name = "gbMedical"
        Me.gbMedical.Size = New System.Drawing.Size(942, 523)
        Me.gbMedical.TabIndex = 57
        Me.gbMedical.TabStop = False
        Me.gbMedical.Text = "Medical Information"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.Label33.Location = New System.Drawing.Point(11, 52)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(45, 13)
        Me.Label33.TabIndex = 39
        Me.Label33.Text = "Doctor"
        '
        'txtMedical1
        '
        Me.txtMedical1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMedical1.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.txtMedical1.Location = New System.Drawing.Point(120, 48)
        Me.txtMedical1.Margin = New System.Windows.Forms.Padding(2)
        Me.txtMedical1.Name = "txtMedical1"
        Me.txtMedical1.Size = New System.Drawing.Size(807, 22)
        Me.txtMedical1.TabIndex = 38
        Me.txtMedical1.Tag = "Doctor"
        '
        'txtMedical2
        '
        Me.txtMedical2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMedical2.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.txtMedical2.Location = New System.Drawing.Point(120, 76)
        Me.txtMedical2.Margin = New System.Windows.Forms.Padding(2)
        Me.txtMedical2.Name = "txtMedical2"
        Me.txtMedical2.Size = New System.Drawing.Size(807, 22)
        Me.txtMedical2.TabIndex = 38
        Me.txtMedical2.Tag = "Surgery"
        '
        'txtMedical3
        '
        Me.txtMedical3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMedical3.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.txtMedical3.Location = New System.Drawing.Point(14, 125)
        Me.txtMedical3.Margin = New System.Windows.Forms.Padding(2)
        Me.txtMedical3.Multiline = True
        Me.txtMedical3.Name = "txtMedical3"
        Me.txtMedical3.Size = New System.Drawing.Size(913, 383)
        Me.txtMedical3.TabIndex = 38
        Me.txtMedical3.Tag = "MedicalInfo"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.Label45.Location = New System.Drawing.Point(11, 80)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(53, 13)
        Me.Label45.TabIndex = 39
        Me.Label45.Text = "Surgery"
        '
        'chkMedical1
        '
        Me.chkMedical1.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkMedical1.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.chkMedical1.Location = New System.Drawing.Point(10, 19)
        Me.chkMedical1.Name = "chkMedical1"
        Me.chkMedical1.Size = New System.Drawing.Size(180, 24)
        Me.chkMedical1.TabIndex = 42
        Me.chkMedical1.Tag = "MedicalFlag"
        Me.chkMedical1.Text = "Medical Alert"
        Me.chkMedical1.UseVisualStyleBackColor = True
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.Label46.Location = New System.Drawing.Point(11, 106)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(120, 13)
        Me.Label46.TabIndex = 39
        Me.Label46.Text = "Medical Information"
        '
        'tabTimetable
        '
        Me.tabTimetable.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.tabTimetable.Controls.Add(Me.lblClasses)
        Me.tabTimetable.Controls.Add(Me.chkHideBreaks)
        Me.tabTimetable.Controls.Add(Me.dgvTT)
        Me.tabTimetable.ImageIndex = 12
        Me.tabTimetable.Location = New System.Drawing.Point(4, 74)
        Me.tabTimetable.Margin = New System.Windows.Forms.Padding(2)
        Me.tabTimetable.Name = "tabTimetable"
        Me.tabTimetable.Size = New System.Drawing.Size(1032, 619)
        Me.tabTimetable.TabIndex = 5
        Me.tabTimetable.ToolTipText = "Timetable"
        '
        'lblClasses
        '
        Me.lblClasses.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblClasses.BackColor = System.Drawing.Color.LightSteelBlue
        Me.lblClasses.Location = New System.Drawing.Point(139, 9)
        Me.lblClasses.Name = "lblClasses"
        Me.lblClasses.Size = New System.Drawing.Size(807, 25)
        Me.lblClasses.TabIndex = 8
        '
        'chkHideBreaks
        '
        Me.chkHideBreaks.AutoSize = True
        Me.chkHideBreaks.Checked = True
        Me.chkHideBreaks.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkHideBreaks.Location = New System.Drawing.Point(12, 9)
        Me.chkHideBreaks.Name = "chkHideBreaks"
        Me.chkHideBreaks.Size = New System.Drawing.Size(95, 17)
        Me.chkHideBreaks.TabIndex = 7
        Me.chkHideBreaks.Text = "Hide Breaks"
        Me.chkHideBreaks.UseVisualStyleBackColor = True
        '
        'dgvTT
        '
        Me.dgvTT.AllowUserToAddRows = False
        Me.dgvTT.AllowUserToDeleteRows = False
        Me.dgvTT.AllowUserToResizeColumns = False
        Me.dgvTT.AllowUserToResizeRows = False
        Me.dgvTT.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvTT.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvTT.Location = New System.Drawing.Point(2, 40)
        Me.dgvTT.Margin = New System.Windows.Forms.Padding(2)
        Me.dgvTT.Name = "dgvTT"
        Me.dgvTT.RowHeadersVisible = False
        Me.dgvTT.RowTemplate.Height = 24
        Me.dgvTT.Size = New System.Drawing.Size(1028, 577)
        Me.dgvTT.TabIndex = 0
        '
        'tabFind
        '
        Me.tabFind.Controls.Add(Me.lblDate)
        Me.tabFind.Controls.Add(Me.lstLocationLessons)
        Me.tabFind.Controls.Add(Me.llblMap)
        Me.tabFind.Controls.Add(Me.pbStudent)
        Me.tabFind.Controls.Add(Me.pbMap)
        Me.tabFind.Controls.Add(Me.pbBack)
        Me.tabFind.ImageIndex = 10
        Me.tabFind.Location = New System.Drawing.Point(4, 74)
        Me.tabFind.Margin = New System.Windows.Forms.Padding(2)
        Me.tabFind.Name = "tabFind"
        Me.tabFind.Size = New System.Drawing.Size(1059, 619)
        Me.tabFind.TabIndex = 6
        Me.tabFind.ToolTipText = "Locate Student"
        Me.tabFind.UseVisualStyleBackColor = True
        '
        'lblDate
        '
        Me.lblDate.AutoSize = True
        Me.lblDate.BackColor = System.Drawing.SystemColors.Info
        Me.lblDate.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDate.Location = New System.Drawing.Point(0, 0)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(19, 18)
        Me.lblDate.TabIndex = 5
        Me.lblDate.Text = "A"
        '
        'lstLocationLessons
        '
        Me.lstLocationLessons.FormattingEnabled = True
        Me.lstLocationLessons.Location = New System.Drawing.Point(3, 28)
        Me.lstLocationLessons.Name = "lstLocationLessons"
        Me.lstLocationLessons.Size = New System.Drawing.Size(121, 134)
        Me.lstLocationLessons.TabIndex = 2
        '
        'llblMap
        '
        Me.llblMap.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.llblMap.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.llblMap.LinkColor = System.Drawing.Color.Black
        Me.llblMap.Location = New System.Drawing.Point(329, 180)
        Me.llblMap.Name = "llblMap"
        Me.llblMap.Size = New System.Drawing.Size(130, 62)
        Me.llblMap.TabIndex = 3
        Me.llblMap.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pbStudent
        '
        Me.pbStudent.BackColor = System.Drawing.Color.Transparent
        Me.pbStudent.BackgroundImage = My.Resources.Resources.stmap1
        Me.pbStudent.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pbStudent.Location = New System.Drawing.Point(191, 171)
        Me.pbStudent.Name = "pbStudent"
        Me.pbStudent.Size = New System.Drawing.Size(39, 42)
        Me.pbStudent.TabIndex = 1
        Me.pbStudent.TabStop = False
        '
        'pbMap
        '
        Me.pbMap.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbMap.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.pbMap.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pbMap.Location = New System.Drawing.Point(3, 3)
        Me.pbMap.Name = "pbMap"
        Me.pbMap.Size = New System.Drawing.Size(1053, 613)
        Me.pbMap.TabIndex = 0
        Me.pbMap.TabStop = False
        '
        'pbBack
        '
        Me.pbBack.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbBack.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.pbBack.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pbBack.Location = New System.Drawing.Point(51, 46)
        Me.pbBack.Name = "pbBack"
        Me.pbBack.Size = New System.Drawing.Size(956, 498)
        Me.pbBack.TabIndex = 6
        Me.pbBack.TabStop = False
        '
        'tabSensitive
        '
        Me.tabSensitive.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.tabSensitive.Controls.Add(Me.gbFunding)
        Me.tabSensitive.Controls.Add(Me.GroupBox2)
        Me.tabSensitive.Controls.Add(Me.gbTravel)
        Me.tabSensitive.Controls.Add(Me.gbSocial)
        Me.tabSensitive.Controls.Add(Me.gbReligion)
        Me.tabSensitive.Controls.Add(Me.gbEthnicity)
        Me.tabSensitive.ImageIndex = 3
        Me.tabSensitive.Location = New System.Drawing.Point(4, 74)
        Me.tabSensitive.Margin = New System.Windows.Forms.Padding(2)
        Me.tabSensitive.Name = "tabSensitive"
        Me.tabSensitive.Size = New System.Drawing.Size(1059, 619)
        Me.tabSensitive.TabIndex = 3
        Me.tabSensitive.ToolTipText = "Cultural"
        '
        'gbFunding
        '
        Me.gbFunding.Controls.Add(Me.chkFunding2)
        Me.gbFunding.Controls.Add(Me.chkFunding1)
        Me.gbFunding.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.gbFunding.Location = New System.Drawing.Point(9, 434)
        Me.gbFunding.Name = "gbFunding"
        Me.gbFunding.Size = New System.Drawing.Size(275, 49)
        Me.gbFunding.TabIndex = 59
        Me.gbFunding.TabStop = False
        Me.gbFunding.Text = "Funding"
        '
        'chkFunding2
        '
        Me.chkFunding2.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkFunding2.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.chkFunding2.Location = New System.Drawing.Point(178, 18)
        Me.chkFunding2.Name = "chkFunding2"
        Me.chkFunding2.Size = New System.Drawing.Size(91, 24)
        Me.chkFunding2.TabIndex = 45
        Me.chkFunding2.Tag = "Ever6"
        Me.chkFunding2.Text = "Ever 6"
        Me.chkFunding2.UseVisualStyleBackColor = True
        '
        'chkFunding1
        '
        Me.chkFunding1.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkFunding1.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.chkFunding1.Location = New System.Drawing.Point(10, 18)
        Me.chkFunding1.Name = "chkFunding1"
        Me.chkFunding1.Size = New System.Drawing.Size(87, 24)
        Me.chkFunding1.TabIndex = 44
        Me.chkFunding1.Tag = "TopUpFunding"
        Me.chkFunding1.Text = "Top-Up"
        Me.chkFunding1.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.chkBursary2)
        Me.GroupBox2.Controls.Add(Me.chkBursary1)
        Me.GroupBox2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.GroupBox2.Location = New System.Drawing.Point(9, 379)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(275, 49)
        Me.GroupBox2.TabIndex = 58
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Bursaries"
        '
        'chkBursary2
        '
        Me.chkBursary2.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkBursary2.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.chkBursary2.Location = New System.Drawing.Point(150, 18)
        Me.chkBursary2.Name = "chkBursary2"
        Me.chkBursary2.Size = New System.Drawing.Size(119, 24)
        Me.chkBursary2.TabIndex = 45
        Me.chkBursary2.Tag = "VulnerableGroupBursary"
        Me.chkBursary2.Text = "Vulnerable Group"
        Me.chkBursary2.UseVisualStyleBackColor = True
        '
        'chkBursary1
        '
        Me.chkBursary1.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkBursary1.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.chkBursary1.Location = New System.Drawing.Point(10, 18)
        Me.chkBursary1.Name = "chkBursary1"
        Me.chkBursary1.Size = New System.Drawing.Size(123, 24)
        Me.chkBursary1.TabIndex = 44
        Me.chkBursary1.Tag = "DiscretionaryBursary"
        Me.chkBursary1.Text = "Discretionary"
        Me.chkBursary1.UseVisualStyleBackColor = True
        '
        'gbTravel
        '
        Me.gbTravel.Controls.Add(Me.cmbTravel)
        Me.gbTravel.Controls.Add(Me.Label65)
        Me.gbTravel.Location = New System.Drawing.Point(9, 309)
        Me.gbTravel.Name = "gbTravel"
        Me.gbTravel.Size = New System.Drawing.Size(275, 64)
        Me.gbTravel.TabIndex = 57
        Me.gbTravel.TabStop = False
        Me.gbTravel.Text = "Travel"
        '
        'cmbTravel
        '
        Me.cmbTravel.FormattingEnabled = True
        Me.cmbTravel.Items.AddRange(New Object() {"BNK", "CAR", "CRS", "CYC", "PSB", "TXI", "TRN", "WLK"})
        Me.cmbTravel.Location = New System.Drawing.Point(171, 15)
        Me.cmbTravel.Name = "cmbTravel"
        Me.cmbTravel.Size = New System.Drawing.Size(100, 21)
        Me.cmbTravel.TabIndex = 40
        Me.cmbTravel.Tag = "TravelMode"
        '
        'Label65
        '
        Me.Label65.Location = New System.Drawing.Point(7, 18)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(117, 43)
        Me.Label65.TabIndex = 39
        Me.Label65.Text = "Mode of Travel (Majority Form of Transport)"
        '
        'gbSocial
        '
        Me.gbSocial.Controls.Add(Me.gbFSM)
        Me.gbSocial.Controls.Add(Me.chkSensitive4)
        Me.gbSocial.Controls.Add(Me.chkSensitive1)
        Me.gbSocial.Controls.Add(Me.chkSensitive3)
        Me.gbSocial.Controls.Add(Me.chkSensitive2)
        Me.gbSocial.Controls.Add(Me.Label51)
        Me.gbSocial.Controls.Add(Me.txtSensitive10)
        Me.gbSocial.Controls.Add(Me.txtSensitive13)
        Me.gbSocial.Controls.Add(Me.txtSensitive11)
        Me.gbSocial.Controls.Add(Me.txtSensitive14)
        Me.gbSocial.Controls.Add(Me.txtSensitive12)
        Me.gbSocial.Controls.Add(Me.Label61)
        Me.gbSocial.Controls.Add(Me.Label52)
        Me.gbSocial.Controls.Add(Me.Label60)
        Me.gbSocial.Controls.Add(Me.Label59)
        Me.gbSocial.Controls.Add(Me.Label67)
        Me.gbSocial.Controls.Add(Me.Label53)
        Me.gbSocial.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.gbSocial.Location = New System.Drawing.Point(290, 6)
        Me.gbSocial.Name = "gbSocial"
        Me.gbSocial.Size = New System.Drawing.Size(395, 477)
        Me.gbSocial.TabIndex = 56
        Me.gbSocial.TabStop = False
        Me.gbSocial.Text = "Social"
        '
        'gbFSM
        '
        Me.gbFSM.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbFSM.Controls.Add(Me.butFinishFSM)
        Me.gbFSM.Controls.Add(Me.butFSMRemove)
        Me.gbFSM.Controls.Add(Me.butFSMAdd)
        Me.gbFSM.Controls.Add(Me.dgvFSM)
        Me.gbFSM.Location = New System.Drawing.Point(10, 269)
        Me.gbFSM.Name = "gbFSM"
        Me.gbFSM.Size = New System.Drawing.Size(379, 202)
        Me.gbFSM.TabIndex = 44
        Me.gbFSM.TabStop = False
        Me.gbFSM.Text = "Free School Meals"
        '
        'butFinishFSM
        '
        Me.butFinishFSM.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.butFinishFSM.Location = New System.Drawing.Point(106, 161)
        Me.butFinishFSM.Name = "butFinishFSM"
        Me.butFinishFSM.Size = New System.Drawing.Size(90, 35)
        Me.butFinishFSM.TabIndex = 3
        Me.butFinishFSM.Text = "Finish Current FSM"
        Me.butFinishFSM.UseVisualStyleBackColor = True
        '
        'butFSMRemove
        '
        Me.butFSMRemove.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butFSMRemove.Location = New System.Drawing.Point(283, 161)
        Me.butFSMRemove.Name = "butFSMRemove"
        Me.butFSMRemove.Size = New System.Drawing.Size(90, 35)
        Me.butFSMRemove.TabIndex = 2
        Me.butFSMRemove.Text = "Remove FSM"
        Me.butFSMRemove.UseVisualStyleBackColor = True
        '
        'butFSMAdd
        '
        Me.butFSMAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.butFSMAdd.Location = New System.Drawing.Point(9, 161)
        Me.butFSMAdd.Name = "butFSMAdd"
        Me.butFSMAdd.Size = New System.Drawing.Size(90, 35)
        Me.butFSMAdd.TabIndex = 1
        Me.butFSMAdd.Text = "Add New FSM"
        Me.butFSMAdd.UseVisualStyleBackColor = True
        '
        'dgvFSM
        '
        Me.dgvFSM.AllowUserToAddRows = False
        Me.dgvFSM.AllowUserToDeleteRows = False
        Me.dgvFSM.AllowUserToResizeColumns = False
        Me.dgvFSM.AllowUserToResizeRows = False
        DataGridViewCellStyle54.Font = New System.Drawing.Font("Verdana", 10.0!)
        Me.dgvFSM.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle54
        Me.dgvFSM.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvFSM.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvFSM.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvFSM.Location = New System.Drawing.Point(9, 20)
        Me.dgvFSM.Name = "dgvFSM"
        Me.dgvFSM.Size = New System.Drawing.Size(364, 135)
        Me.dgvFSM.TabIndex = 0
        '
        'chkSensitive4
        '
        Me.chkSensitive4.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkSensitive4.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.chkSensitive4.Location = New System.Drawing.Point(6, 183)
        Me.chkSensitive4.Name = "chkSensitive4"
        Me.chkSensitive4.Size = New System.Drawing.Size(270, 24)
        Me.chkSensitive4.TabIndex = 43
        Me.chkSensitive4.Tag = "InCareAtCurrentSchool"
        Me.chkSensitive4.Text = "In Care at Current School"
        Me.chkSensitive4.UseVisualStyleBackColor = True
        '
        'chkSensitive1
        '
        Me.chkSensitive1.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkSensitive1.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.chkSensitive1.Location = New System.Drawing.Point(6, 213)
        Me.chkSensitive1.Name = "chkSensitive1"
        Me.chkSensitive1.Size = New System.Drawing.Size(270, 24)
        Me.chkSensitive1.TabIndex = 43
        Me.chkSensitive1.Tag = "ProtectionRegister"
        Me.chkSensitive1.Text = "Protection Register"
        Me.chkSensitive1.UseVisualStyleBackColor = True
        '
        'chkSensitive3
        '
        Me.chkSensitive3.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkSensitive3.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.chkSensitive3.Location = New System.Drawing.Point(6, 127)
        Me.chkSensitive3.Name = "chkSensitive3"
        Me.chkSensitive3.Size = New System.Drawing.Size(270, 24)
        Me.chkSensitive3.TabIndex = 43
        Me.chkSensitive3.Tag = "InCare"
        Me.chkSensitive3.Text = "In Care"
        Me.chkSensitive3.UseVisualStyleBackColor = True
        '
        'chkSensitive2
        '
        Me.chkSensitive2.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkSensitive2.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.chkSensitive2.Location = New System.Drawing.Point(6, 97)
        Me.chkSensitive2.Name = "chkSensitive2"
        Me.chkSensitive2.Size = New System.Drawing.Size(270, 24)
        Me.chkSensitive2.TabIndex = 43
        Me.chkSensitive2.Tag = "FreeTransport"
        Me.chkSensitive2.Text = "Free Transport"
        Me.chkSensitive2.UseVisualStyleBackColor = True
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.Label51.Location = New System.Drawing.Point(7, 18)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(57, 13)
        Me.Label51.TabIndex = 39
        Me.Label51.Text = "Traveller"
        '
        'txtSensitive10
        '
        Me.txtSensitive10.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSensitive10.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.txtSensitive10.Location = New System.Drawing.Point(146, 14)
        Me.txtSensitive10.Margin = New System.Windows.Forms.Padding(2)
        Me.txtSensitive10.Name = "txtSensitive10"
        Me.txtSensitive10.Size = New System.Drawing.Size(237, 22)
        Me.txtSensitive10.TabIndex = 38
        Me.txtSensitive10.Tag = "Traveller"
        '
        'txtSensitive13
        '
        Me.txtSensitive13.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSensitive13.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.txtSensitive13.Location = New System.Drawing.Point(146, 242)
        Me.txtSensitive13.Margin = New System.Windows.Forms.Padding(2)
        Me.txtSensitive13.Name = "txtSensitive13"
        Me.txtSensitive13.Size = New System.Drawing.Size(237, 22)
        Me.txtSensitive13.TabIndex = 38
        Me.txtSensitive13.Tag = "RegisterLEA"
        '
        'txtSensitive11
        '
        Me.txtSensitive11.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSensitive11.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.txtSensitive11.Location = New System.Drawing.Point(146, 40)
        Me.txtSensitive11.Margin = New System.Windows.Forms.Padding(2)
        Me.txtSensitive11.Name = "txtSensitive11"
        Me.txtSensitive11.Size = New System.Drawing.Size(237, 22)
        Me.txtSensitive11.TabIndex = 38
        Me.txtSensitive11.Tag = "TravellerSource"
        '
        'txtSensitive14
        '
        Me.txtSensitive14.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSensitive14.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.txtSensitive14.Location = New System.Drawing.Point(146, 156)
        Me.txtSensitive14.Margin = New System.Windows.Forms.Padding(2)
        Me.txtSensitive14.Name = "txtSensitive14"
        Me.txtSensitive14.Size = New System.Drawing.Size(237, 22)
        Me.txtSensitive14.TabIndex = 38
        Me.txtSensitive14.Tag = "CareAuthority"
        '
        'txtSensitive12
        '
        Me.txtSensitive12.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSensitive12.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.txtSensitive12.Location = New System.Drawing.Point(146, 66)
        Me.txtSensitive12.Margin = New System.Windows.Forms.Padding(2)
        Me.txtSensitive12.Name = "txtSensitive12"
        Me.txtSensitive12.Size = New System.Drawing.Size(237, 22)
        Me.txtSensitive12.TabIndex = 38
        Me.txtSensitive12.Tag = "Refugee"
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.Label61.Location = New System.Drawing.Point(7, 247)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(72, 13)
        Me.Label61.TabIndex = 39
        Me.Label61.Text = "Register LA"
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.Label52.Location = New System.Drawing.Point(7, 44)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(101, 13)
        Me.Label52.TabIndex = 39
        Me.Label52.Text = "Traveller Source"
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(7, 210)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(102, 13)
        Me.Label60.TabIndex = 39
        Me.Label60.Text = "Care Authority"
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Location = New System.Drawing.Point(26, 512)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(117, 13)
        Me.Label59.TabIndex = 39
        Me.Label59.Text = "FSM Review Date"
        Me.Label59.Visible = False
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.Label67.Location = New System.Drawing.Point(7, 160)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(91, 13)
        Me.Label67.TabIndex = 39
        Me.Label67.Text = "Care Authority"
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.Label53.Location = New System.Drawing.Point(7, 70)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(54, 13)
        Me.Label53.TabIndex = 39
        Me.Label53.Text = "Refugee"
        '
        'gbReligion
        '
        Me.gbReligion.Controls.Add(Me.Label56)
        Me.gbReligion.Controls.Add(Me.txtSensitive7)
        Me.gbReligion.Controls.Add(Me.txtSensitive8)
        Me.gbReligion.Controls.Add(Me.txtSensitive9)
        Me.gbReligion.Controls.Add(Me.Label57)
        Me.gbReligion.Controls.Add(Me.Label58)
        Me.gbReligion.Location = New System.Drawing.Point(9, 202)
        Me.gbReligion.Name = "gbReligion"
        Me.gbReligion.Size = New System.Drawing.Size(275, 101)
        Me.gbReligion.TabIndex = 56
        Me.gbReligion.TabStop = False
        Me.gbReligion.Text = "Religious"
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(7, 18)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(52, 13)
        Me.Label56.TabIndex = 39
        Me.Label56.Text = "Religion"
        '
        'txtSensitive7
        '
        Me.txtSensitive7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSensitive7.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.txtSensitive7.Location = New System.Drawing.Point(171, 14)
        Me.txtSensitive7.Margin = New System.Windows.Forms.Padding(2)
        Me.txtSensitive7.Name = "txtSensitive7"
        Me.txtSensitive7.Size = New System.Drawing.Size(100, 22)
        Me.txtSensitive7.TabIndex = 38
        Me.txtSensitive7.Tag = "Religion"
        '
        'txtSensitive8
        '
        Me.txtSensitive8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSensitive8.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.txtSensitive8.Location = New System.Drawing.Point(171, 40)
        Me.txtSensitive8.Margin = New System.Windows.Forms.Padding(2)
        Me.txtSensitive8.Name = "txtSensitive8"
        Me.txtSensitive8.Size = New System.Drawing.Size(100, 22)
        Me.txtSensitive8.TabIndex = 38
        Me.txtSensitive8.Tag = "ReligiousEducation"
        '
        'txtSensitive9
        '
        Me.txtSensitive9.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSensitive9.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.txtSensitive9.Location = New System.Drawing.Point(171, 66)
        Me.txtSensitive9.Margin = New System.Windows.Forms.Padding(2)
        Me.txtSensitive9.Name = "txtSensitive9"
        Me.txtSensitive9.Size = New System.Drawing.Size(100, 22)
        Me.txtSensitive9.TabIndex = 38
        Me.txtSensitive9.Tag = "CollectiveWorship"
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(7, 44)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(117, 13)
        Me.Label57.TabIndex = 39
        Me.Label57.Text = "Religious Education"
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(7, 70)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(112, 13)
        Me.Label58.TabIndex = 39
        Me.Label58.Text = "Collective Worship"
        '
        'gbEthnicity
        '
        Me.gbEthnicity.Controls.Add(Me.txtSensitive5)
        Me.gbEthnicity.Controls.Add(Me.txtSensitive4)
        Me.gbEthnicity.Controls.Add(Me.Label55)
        Me.gbEthnicity.Controls.Add(Me.Label54)
        Me.gbEthnicity.Controls.Add(Me.Label47)
        Me.gbEthnicity.Controls.Add(Me.txtSensitive1)
        Me.gbEthnicity.Controls.Add(Me.txtSensitive3)
        Me.gbEthnicity.Controls.Add(Me.txtSensitive2)
        Me.gbEthnicity.Controls.Add(Me.Label62)
        Me.gbEthnicity.Controls.Add(Me.Label48)
        Me.gbEthnicity.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.gbEthnicity.Location = New System.Drawing.Point(9, 6)
        Me.gbEthnicity.Name = "gbEthnicity"
        Me.gbEthnicity.Size = New System.Drawing.Size(275, 190)
        Me.gbEthnicity.TabIndex = 56
        Me.gbEthnicity.TabStop = False
        Me.gbEthnicity.Text = "Ethnicity"
        '
        'txtSensitive5
        '
        Me.txtSensitive5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSensitive5.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.txtSensitive5.Location = New System.Drawing.Point(171, 124)
        Me.txtSensitive5.Margin = New System.Windows.Forms.Padding(2)
        Me.txtSensitive5.Name = "txtSensitive5"
        Me.txtSensitive5.Size = New System.Drawing.Size(100, 22)
        Me.txtSensitive5.TabIndex = 40
        Me.txtSensitive5.Tag = "FirstLanguage"
        '
        'txtSensitive4
        '
        Me.txtSensitive4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSensitive4.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.txtSensitive4.Location = New System.Drawing.Point(171, 96)
        Me.txtSensitive4.Margin = New System.Windows.Forms.Padding(2)
        Me.txtSensitive4.Name = "txtSensitive4"
        Me.txtSensitive4.Size = New System.Drawing.Size(100, 22)
        Me.txtSensitive4.TabIndex = 40
        Me.txtSensitive4.Tag = "CountryofOrigin"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.Label55.Location = New System.Drawing.Point(7, 128)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(90, 13)
        Me.Label55.TabIndex = 41
        Me.Label55.Text = "First Language"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.Label54.Location = New System.Drawing.Point(7, 100)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(106, 13)
        Me.Label54.TabIndex = 41
        Me.Label54.Text = "Country of Origin"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.Label47.Location = New System.Drawing.Point(7, 18)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(55, 13)
        Me.Label47.TabIndex = 39
        Me.Label47.Text = "Ethnicity"
        '
        'txtSensitive1
        '
        Me.txtSensitive1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSensitive1.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.txtSensitive1.Location = New System.Drawing.Point(171, 14)
        Me.txtSensitive1.Margin = New System.Windows.Forms.Padding(2)
        Me.txtSensitive1.Name = "txtSensitive1"
        Me.txtSensitive1.Size = New System.Drawing.Size(100, 22)
        Me.txtSensitive1.TabIndex = 38
        Me.txtSensitive1.Tag = "Ethnicity"
        '
        'txtSensitive3
        '
        Me.txtSensitive3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSensitive3.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.txtSensitive3.Location = New System.Drawing.Point(171, 66)
        Me.txtSensitive3.Margin = New System.Windows.Forms.Padding(2)
        Me.txtSensitive3.Name = "txtSensitive3"
        Me.txtSensitive3.Size = New System.Drawing.Size(100, 22)
        Me.txtSensitive3.TabIndex = 38
        Me.txtSensitive3.Tag = "EthnicityDetail"
        '
        'txtSensitive2
        '
        Me.txtSensitive2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSensitive2.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.txtSensitive2.Location = New System.Drawing.Point(171, 40)
        Me.txtSensitive2.Margin = New System.Windows.Forms.Padding(2)

    End Sub

End Class
