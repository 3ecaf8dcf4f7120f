<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAdminNewYear
    Inherits EvbeTo.SAForm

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
        Me.tbNewYear = New System.Windows.Forms.TabControl()
        Me.tbStudents = New System.Windows.Forms.TabPage()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.lblProgressMove = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.pbMove = New System.Windows.Forms.ProgressBar()
        Me.butMoveUp = New System.Windows.Forms.Button()
        Me.butMoveDown = New System.Windows.Forms.Button()
        Me.gbJoinLeave = New System.Windows.Forms.GroupBox()
        Me.lblProgressImportExport = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.pbImportExport = New System.Windows.Forms.ProgressBar()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.butLeavers = New System.Windows.Forms.Button()
        Me.dpDate = New System.Windows.Forms.DateTimePicker()
        Me.tvwStudents = New System.Windows.Forms.TreeView()
        Me.tbClashes = New System.Windows.Forms.TabPage()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.lstRoomClash = New System.Windows.Forms.ListBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.lstStaffClash = New System.Windows.Forms.ListBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.lstStudentClash = New System.Windows.Forms.ListBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkIncludeVI = New System.Windows.Forms.CheckBox()
        Me.lstLight = New System.Windows.Forms.ListBox()
        Me.tbNewYear.SuspendLayout()
        Me.tbStudents.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.gbJoinLeave.SuspendLayout()
        Me.tbClashes.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'tbNewYear
        '
        Me.tbNewYear.Anchor = CType(((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        Me.tbNewYear.Controls.Add(Me.tbStudents)
        Me.tbNewYear.Controls.Add(Me.tbClashes)
        Me.tbNewYear.Location = New System.Drawing.Point(13, 12)
        Me.tbNewYear.Name = "tbNewYear"
        Me.tbNewYear.SelectedIndex = 0
        Me.tbNewYear.Size = New System.Drawing.Size(1033, 745)
        Me.tbNewYear.TabIndex = 0
        '
        'tbStudents
        '
        Me.tbStudents.Controls.Add(Me.GroupBox5)
        Me.tbStudents.Controls.Add(Me.gbJoinLeave)
        Me.tbStudents.Controls.Add(Me.tvwStudents)
        Me.tbStudents.Location = New System.Drawing.Point(4, 22)
        Me.tbStudents.Name = "tbStudents"
        Me.tbStudents.Padding = New System.Windows.Forms.Padding(3)
        Me.tbStudents.Size = New System.Drawing.Size(1025, 719)
        Me.tbStudents.TabIndex = 0
        Me.tbStudents.Text = "Students"
        Me.tbStudents.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.lblProgressMove)
        Me.GroupBox5.Controls.Add(Me.Label2)
        Me.GroupBox5.Controls.Add(Me.pbMove)
        Me.GroupBox5.Controls.Add(Me.butMoveUp)
        Me.GroupBox5.Controls.Add(Me.butMoveDown)
        Me.GroupBox5.Location = New System.Drawing.Point(309, 6)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(226, 203)
        Me.GroupBox5.TabIndex = 5
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Move Students"
        '
        'lblProgressMove
        '
        Me.lblProgressMove.Font = New System.Drawing.Font("Verdana", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgressMove.Location = New System.Drawing.Point(124, 84)
        Me.lblProgressMove.Name = "lblProgressMove"
        Me.lblProgressMove.Size = New System.Drawing.Size(70, 56)
        Me.lblProgressMove.TabIndex = 8
        Me.lblProgressMove.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(136, 42)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(48, 13)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Progress"
        '
        'pbMove
        '
        Me.pbMove.Location = New System.Drawing.Point(110, 58)
        Me.pbMove.Name = "pbMove"
        Me.pbMove.Size = New System.Drawing.Size(100, 23)
        Me.pbMove.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.pbMove.TabIndex = 6
        '
        'butMoveUp
        '
        Me.butMoveUp.Location = New System.Drawing.Point(19, 21)
        Me.butMoveUp.Name = "butMoveUp"
        Me.butMoveUp.Size = New System.Drawing.Size(85, 79)
        Me.butMoveUp.TabIndex = 1
        Me.butMoveUp.Text = "Move Selected Students Up a Year"
        Me.butMoveUp.UseVisualStyleBackColor = True
        '
        'butMoveDown
        '
        Me.butMoveDown.Location = New System.Drawing.Point(19, 106)
        Me.butMoveDown.Name = "butMoveDown"
        Me.butMoveDown.Size = New System.Drawing.Size(85, 82)
        Me.butMoveDown.TabIndex = 2
        Me.butMoveDown.Text = "Move Selected Students Down a Year"
        Me.butMoveDown.UseVisualStyleBackColor = True
        '
        'gbJoinLeave
        '
        Me.gbJoinLeave.Controls.Add(Me.lblProgressImportExport)
        Me.gbJoinLeave.Controls.Add(Me.Label4)
        Me.gbJoinLeave.Controls.Add(Me.pbImportExport)
        Me.gbJoinLeave.Controls.Add(Me.Label1)
        Me.gbJoinLeave.Controls.Add(Me.butLeavers)
        Me.gbJoinLeave.Controls.Add(Me.dpDate)
        Me.gbJoinLeave.Location = New System.Drawing.Point(309, 215)
        Me.gbJoinLeave.Name = "gbJoinLeave"
        Me.gbJoinLeave.Size = New System.Drawing.Size(226, 185)
        Me.gbJoinLeave.TabIndex = 4
        Me.gbJoinLeave.TabStop = False
        Me.gbJoinLeave.Text = "Leavers"
        '
        'lblProgressImportExport
        '
        Me.lblProgressImportExport.Font = New System.Drawing.Font("Verdana", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgressImportExport.Location = New System.Drawing.Point(116, 109)
        Me.lblProgressImportExport.Name = "lblProgressImportExport"
        Me.lblProgressImportExport.Size = New System.Drawing.Size(70, 56)
        Me.lblProgressImportExport.TabIndex = 11
        Me.lblProgressImportExport.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(128, 67)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(48, 13)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "Progress"
        '
        'pbImportExport
        '
        Me.pbImportExport.Location = New System.Drawing.Point(102, 83)
        Me.pbImportExport.Name = "pbImportExport"
        Me.pbImportExport.Size = New System.Drawing.Size(100, 23)
        Me.pbImportExport.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.pbImportExport.TabIndex = 9
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(13, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 13)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Date to Use"
        '
        'butLeavers
        '
        Me.butLeavers.Location = New System.Drawing.Point(11, 67)
        Me.butLeavers.Name = "butLeavers"
        Me.butLeavers.Size = New System.Drawing.Size(85, 82)
        Me.butLeavers.TabIndex = 5
        Me.butLeavers.Text = "Mark Selected Students as Leavers"
        Me.butLeavers.UseVisualStyleBackColor = True
        '
        'dpDate
        '
        Me.dpDate.Location = New System.Drawing.Point(11, 41)
        Me.dpDate.Name = "dpDate"
        Me.dpDate.Size = New System.Drawing.Size(145, 20)
        Me.dpDate.TabIndex = 0
        '
        'tvwStudents
        '
        Me.tvwStudents.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tvwStudents.CheckBoxes = True
        Me.tvwStudents.Location = New System.Drawing.Point(6, 6)
        Me.tvwStudents.Name = "tvwStudents"
        Me.tvwStudents.Size = New System.Drawing.Size(297, 707)
        Me.tvwStudents.TabIndex = 0
        '
        'tbClashes
        '
        Me.tbClashes.Controls.Add(Me.GroupBox3)
        Me.tbClashes.Controls.Add(Me.GroupBox4)
        Me.tbClashes.Controls.Add(Me.GroupBox2)
        Me.tbClashes.Controls.Add(Me.GroupBox1)
        Me.tbClashes.Location = New System.Drawing.Point(4, 22)
        Me.tbClashes.Name = "tbClashes"
        Me.tbClashes.Padding = New System.Windows.Forms.Padding(3)
        Me.tbClashes.Size = New System.Drawing.Size(1025, 719)
        Me.tbClashes.TabIndex = 4
        Me.tbClashes.Text = "Database Problems"
        Me.tbClashes.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.lstRoomClash)
        Me.GroupBox3.Location = New System.Drawing.Point(7, 534)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(265, 175)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Room Clashes"
        '
        'lstRoomClash
        '
        Me.lstRoomClash.FormattingEnabled = True
        Me.lstRoomClash.IntegralHeight = False
        Me.lstRoomClash.Location = New System.Drawing.Point(6, 19)
        Me.lstRoomClash.Name = "lstRoomClash"
        Me.lstRoomClash.Size = New System.Drawing.Size(253, 131)
        Me.lstRoomClash.TabIndex = 3
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.lstStaffClash)
        Me.GroupBox4.Location = New System.Drawing.Point(7, 359)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(265, 175)
        Me.GroupBox4.TabIndex = 2
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Staff Clashes"
        '
        'lstStaffClash
        '
        Me.lstStaffClash.FormattingEnabled = True
        Me.lstStaffClash.IntegralHeight = False
        Me.lstStaffClash.Location = New System.Drawing.Point(6, 19)
        Me.lstStaffClash.Name = "lstStaffClash"
        Me.lstStaffClash.Size = New System.Drawing.Size(253, 131)
        Me.lstStaffClash.TabIndex = 2
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.lstStudentClash)
        Me.GroupBox2.Location = New System.Drawing.Point(7, 184)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(265, 175)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Student Clashes"
        '
        'lstStudentClash
        '
        Me.lstStudentClash.FormattingEnabled = True
        Me.lstStudentClash.IntegralHeight = False
        Me.lstStudentClash.Location = New System.Drawing.Point(6, 19)
        Me.lstStudentClash.Name = "lstStudentClash"
        Me.lstStudentClash.Size = New System.Drawing.Size(253, 131)
        Me.lstStudentClash.TabIndex = 1
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkIncludeVI)
        Me.GroupBox1.Controls.Add(Me.lstLight)
        Me.GroupBox1.Location = New System.Drawing.Point(7, 9)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(265, 175)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Light Timetables"
        '
        'chkIncludeVI
        '
        Me.chkIncludeVI.AutoSize = True
        Me.chkIncludeVI.Checked = True
        Me.chkIncludeVI.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIncludeVI.Location = New System.Drawing.Point(6, 152)
        Me.chkIncludeVI.Name = "chkIncludeVI"
        Me.chkIncludeVI.Size = New System.Drawing.Size(113, 17)
        Me.chkIncludeVI.TabIndex = 1
        Me.chkIncludeVI.Text = "Include Sixth Form"
        Me.chkIncludeVI.UseVisualStyleBackColor = True
        '
        'lstLight
        '
        Me.lstLight.FormattingEnabled = True
        Me.lstLight.IntegralHeight = False
        Me.lstLight.Location = New System.Drawing.Point(6, 19)
        Me.lstLight.Name = "lstLight"
        Me.lstLight.Size = New System.Drawing.Size(253, 119)
        Me.lstLight.TabIndex = 0
        '
        'frmAdminNewYear
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1061, 762)
        Me.ControlBox = False
        Me.Controls.Add(Me.tbNewYear)
        Me.Name = "frmAdminNewYear"
        Me.Text = "New Academic Year"
        Me.tbNewYear.ResumeLayout(False)
        Me.tbStudents.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.gbJoinLeave.ResumeLayout(False)
        Me.gbJoinLeave.PerformLayout()
        Me.tbClashes.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tbNewYear As System.Windows.Forms.TabControl
    Friend WithEvents tbStudents As System.Windows.Forms.TabPage
    Friend WithEvents tvwStudents As System.Windows.Forms.TreeView
    Friend WithEvents butMoveUp As System.Windows.Forms.Button
    Friend WithEvents gbJoinLeave As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents butLeavers As System.Windows.Forms.Button
    Friend WithEvents dpDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents butMoveDown As System.Windows.Forms.Button
    Friend WithEvents tbClashes As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents lstRoomClash As System.Windows.Forms.ListBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents lstStaffClash As System.Windows.Forms.ListBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents lstStudentClash As System.Windows.Forms.ListBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lstLight As System.Windows.Forms.ListBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents lblProgressMove As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents pbMove As System.Windows.Forms.ProgressBar
    Friend WithEvents lblProgressImportExport As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents pbImportExport As System.Windows.Forms.ProgressBar
    Friend WithEvents chkIncludeVI As System.Windows.Forms.CheckBox
End Class
