<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucStudentSearch
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.lblTotal = New System.Windows.Forms.Label()
        Me.lstStudents = New System.Windows.Forms.ListBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.butNone = New System.Windows.Forms.Button()
        Me.butInvert = New System.Windows.Forms.Button()
        Me.butAll = New System.Windows.Forms.Button()
        Me.chkLock = New System.Windows.Forms.CheckBox()
        Me.chkNonCurrent = New System.Windows.Forms.CheckBox()
        Me.chkCurrent = New System.Windows.Forms.CheckBox()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cmbYear = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbSurname = New System.Windows.Forms.ComboBox()
        Me.cmbForename = New System.Windows.Forms.ComboBox()
        Me.cmbSearch = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtSearch = New System.Windows.Forms.TextBox()
        Me.chkSearch = New System.Windows.Forms.CheckBox()
        Me.clbStudents = New System.Windows.Forms.CheckedListBox()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblTotal
        '
        Me.lblTotal.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotal.Location = New System.Drawing.Point(6, 395)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.Size = New System.Drawing.Size(166, 20)
        Me.lblTotal.TabIndex = 6
        Me.lblTotal.Text = "Students"
        Me.lblTotal.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lstStudents
        '
        Me.lstStudents.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstStudents.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstStudents.FormattingEnabled = True
        Me.lstStudents.IntegralHeight = False
        Me.lstStudents.Location = New System.Drawing.Point(5, 156)
        Me.lstStudents.Margin = New System.Windows.Forms.Padding(2)
        Me.lstStudents.Name = "lstStudents"
        Me.lstStudents.Size = New System.Drawing.Size(168, 236)
        Me.lstStudents.TabIndex = 7
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(2, 140)
        Me.Label10.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(49, 13)
        Me.Label10.TabIndex = 17
        Me.Label10.Text = "Students"
        '
        'butNone
        '
        Me.butNone.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.butNone.Location = New System.Drawing.Point(5, 355)
        Me.butNone.Name = "butNone"
        Me.butNone.Size = New System.Drawing.Size(50, 37)
        Me.butNone.TabIndex = 8
        Me.butNone.Text = "Select None"
        Me.butNone.UseVisualStyleBackColor = True
        Me.butNone.Visible = False
        '
        'butInvert
        '
        Me.butInvert.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.butInvert.Location = New System.Drawing.Point(65, 355)
        Me.butInvert.Name = "butInvert"
        Me.butInvert.Size = New System.Drawing.Size(50, 37)
        Me.butInvert.TabIndex = 9
        Me.butInvert.Text = "Invert "
        Me.butInvert.UseVisualStyleBackColor = True
        Me.butInvert.Visible = False
        '
        'butAll
        '
        Me.butAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.butAll.Location = New System.Drawing.Point(123, 355)
        Me.butAll.Name = "butAll"
        Me.butAll.Size = New System.Drawing.Size(50, 37)
        Me.butAll.TabIndex = 10
        Me.butAll.Text = "Select All"
        Me.butAll.UseVisualStyleBackColor = True
        Me.butAll.Visible = False
        '
        'chkLock
        '
        Me.chkLock.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkLock.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkLock.Checked = True
        Me.chkLock.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkLock.Image = My.Resources.Resources.lock
        Me.chkLock.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkLock.Location = New System.Drawing.Point(5, 467)
        Me.chkLock.Name = "chkLock"
        Me.chkLock.Size = New System.Drawing.Size(167, 57)
        Me.chkLock.TabIndex = 12
        Me.chkLock.Text = "Records Locked"
        Me.chkLock.UseVisualStyleBackColor = True
        '
        'chkNonCurrent
        '
        Me.chkNonCurrent.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkNonCurrent.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkNonCurrent.Image = My.Resources.Resources.cross
        Me.chkNonCurrent.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkNonCurrent.Location = New System.Drawing.Point(0, 0)
        Me.chkNonCurrent.Name = "chkNonCurrent"
        Me.chkNonCurrent.Size = New System.Drawing.Size(85, 47)
        Me.chkNonCurrent.TabIndex = 1
        Me.chkNonCurrent.Text = "Non-Current"
        Me.chkNonCurrent.UseVisualStyleBackColor = True
        '
        'chkCurrent
        '
        Me.chkCurrent.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkCurrent.BackColor = System.Drawing.SystemColors.Control
        Me.chkCurrent.Checked = True
        Me.chkCurrent.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCurrent.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkCurrent.FlatAppearance.CheckedBackColor = System.Drawing.SystemColors.Control
        Me.chkCurrent.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.Control
        Me.chkCurrent.Image = My.Resources.Resources.tick
        Me.chkCurrent.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkCurrent.Location = New System.Drawing.Point(0, 0)
        Me.chkCurrent.Name = "chkCurrent"
        Me.chkCurrent.Size = New System.Drawing.Size(78, 47)
        Me.chkCurrent.TabIndex = 0
        Me.chkCurrent.Text = "Current"
        Me.chkCurrent.UseVisualStyleBackColor = True
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.Location = New System.Drawing.Point(5, 416)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.chkCurrent)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.chkNonCurrent)
        Me.SplitContainer1.Size = New System.Drawing.Size(167, 47)
        Me.SplitContainer1.SplitterDistance = 78
        Me.SplitContainer1.TabIndex = 11
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(2, 9)
        Me.Label11.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(36, 13)
        Me.Label11.TabIndex = 18
        Me.Label11.Text = "Group"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(2, 36)
        Me.Label9.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(49, 13)
        Me.Label9.TabIndex = 20
        Me.Label9.Text = "Surname"
        '
        'cmbYear
        '
        Me.cmbYear.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbYear.FormattingEnabled = True
        Me.cmbYear.Location = New System.Drawing.Point(57, 6)
        Me.cmbYear.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbYear.Name = "cmbYear"
        Me.cmbYear.Size = New System.Drawing.Size(116, 21)
        Me.cmbYear.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(2, 61)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(54, 13)
        Me.Label1.TabIndex = 20
        Me.Label1.Text = "Forename"
        '
        'cmbSurname
        '
        Me.cmbSurname.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbSurname.FormattingEnabled = True
        Me.cmbSurname.Location = New System.Drawing.Point(57, 33)
        Me.cmbSurname.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbSurname.Name = "cmbSurname"
        Me.cmbSurname.Size = New System.Drawing.Size(116, 21)
        Me.cmbSurname.TabIndex = 1
        '
        'cmbForename
        '
        Me.cmbForename.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbForename.FormattingEnabled = True
        Me.cmbForename.Location = New System.Drawing.Point(57, 58)
        Me.cmbForename.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbForename.Name = "cmbForename"
        Me.cmbForename.Size = New System.Drawing.Size(116, 21)
        Me.cmbForename.TabIndex = 2
        '
        'cmbSearch
        '
        Me.cmbSearch.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbSearch.FormattingEnabled = True
        Me.cmbSearch.Location = New System.Drawing.Point(5, 84)
        Me.cmbSearch.Name = "cmbSearch"
        Me.cmbSearch.Size = New System.Drawing.Size(168, 21)
        Me.cmbSearch.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(2, 108)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(63, 13)
        Me.Label2.TabIndex = 31
        Me.Label2.Text = "Matching ..."
        '
        'txtSearch
        '
        Me.txtSearch.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSearch.Location = New System.Drawing.Point(80, 105)
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(93, 20)
        Me.txtSearch.TabIndex = 5
        Me.txtSearch.Visible = False
        '
        'chkSearch
        '
        Me.chkSearch.AutoSize = True
        Me.chkSearch.Location = New System.Drawing.Point(123, 107)
        Me.chkSearch.Name = "chkSearch"
        Me.chkSearch.Size = New System.Drawing.Size(15, 14)
        Me.chkSearch.TabIndex = 4
        Me.chkSearch.UseVisualStyleBackColor = True
        Me.chkSearch.Visible = False
        '
        'clbStudents
        '
        Me.clbStudents.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.clbStudents.FormattingEnabled = True
        Me.clbStudents.IntegralHeight = False
        Me.clbStudents.Location = New System.Drawing.Point(5, 156)
        Me.clbStudents.Name = "clbStudents"
        Me.clbStudents.Size = New System.Drawing.Size(167, 193)
        Me.clbStudents.TabIndex = 6
        Me.clbStudents.Visible = False
        '
        'ucStudentSearch2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Controls.Add(Me.chkSearch)
        Me.Controls.Add(Me.txtSearch)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmbSearch)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.butNone)
        Me.Controls.Add(Me.butInvert)
        Me.Controls.Add(Me.butAll)
        Me.Controls.Add(Me.lblTotal)
        Me.Controls.Add(Me.chkLock)
        Me.Controls.Add(Me.cmbForename)
        Me.Controls.Add(Me.cmbSurname)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmbYear)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.clbStudents)
        Me.Controls.Add(Me.lstStudents)
        Me.Name = "ucStudentSearch2"
        Me.Size = New System.Drawing.Size(208, 529)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblTotal As System.Windows.Forms.Label
    Friend WithEvents chkLock As System.Windows.Forms.CheckBox
    Friend WithEvents chkNonCurrent As System.Windows.Forms.CheckBox
    Friend WithEvents chkCurrent As System.Windows.Forms.CheckBox
    Friend WithEvents lstStudents As System.Windows.Forms.ListBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents butNone As System.Windows.Forms.Button
    Friend WithEvents butInvert As System.Windows.Forms.Button
    Friend WithEvents butAll As System.Windows.Forms.Button
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cmbYear As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbSurname As System.Windows.Forms.ComboBox
    Friend WithEvents cmbForename As System.Windows.Forms.ComboBox
    Friend WithEvents cmbSearch As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtSearch As System.Windows.Forms.TextBox
    Friend WithEvents chkSearch As System.Windows.Forms.CheckBox
    Friend WithEvents clbStudents As System.Windows.Forms.CheckedListBox

End Class
