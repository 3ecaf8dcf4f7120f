<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrefects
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
        Me.gpbStudentDetails = New System.Windows.Forms.GroupBox
        Me.txtStaffReason = New System.Windows.Forms.TextBox
        Me.lblStaffReason = New System.Windows.Forms.Label
        Me.btnUpdateStudentNotes = New System.Windows.Forms.Button
        Me.txtStudentNotes = New System.Windows.Forms.TextBox
        Me.txtForm = New System.Windows.Forms.TextBox
        Me.txtGivenBy = New System.Windows.Forms.TextBox
        Me.txtStudentName = New System.Windows.Forms.TextBox
        Me.lblStudentNotes = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblGivenBy = New System.Windows.Forms.Label
        Me.lblStudentName = New System.Windows.Forms.Label
        Me.gpbNewDetention = New System.Windows.Forms.GroupBox
        Me.butGiveDetention = New System.Windows.Forms.Button
        Me.txtPrefectReason = New System.Windows.Forms.TextBox
        Me.lblPrefectReason = New System.Windows.Forms.Label
        Me.calDetentionDate = New System.Windows.Forms.MonthCalendar
        Me.gpbPresent = New System.Windows.Forms.GroupBox
        Me.btnMarkAbsent = New System.Windows.Forms.Button
        Me.lstStudentsPresent = New System.Windows.Forms.ListBox
        Me.gpbNotPresent = New System.Windows.Forms.GroupBox
        Me.lblDate = New System.Windows.Forms.Label
        Me.btnMarkPresent = New System.Windows.Forms.Button
        Me.lstStudentsAbsent = New System.Windows.Forms.ListBox
        Me.gpbStudentDetails.SuspendLayout()
        Me.gpbNewDetention.SuspendLayout()
        Me.gpbPresent.SuspendLayout()
        Me.gpbNotPresent.SuspendLayout()
        Me.SuspendLayout()
        '
        'gpbStudentDetails
        '
        Me.gpbStudentDetails.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gpbStudentDetails.Controls.Add(Me.txtStaffReason)
        Me.gpbStudentDetails.Controls.Add(Me.lblStaffReason)
        Me.gpbStudentDetails.Controls.Add(Me.btnUpdateStudentNotes)
        Me.gpbStudentDetails.Controls.Add(Me.txtStudentNotes)
        Me.gpbStudentDetails.Controls.Add(Me.txtForm)
        Me.gpbStudentDetails.Controls.Add(Me.txtGivenBy)
        Me.gpbStudentDetails.Controls.Add(Me.txtStudentName)
        Me.gpbStudentDetails.Controls.Add(Me.lblStudentNotes)
        Me.gpbStudentDetails.Controls.Add(Me.Label1)
        Me.gpbStudentDetails.Controls.Add(Me.lblGivenBy)
        Me.gpbStudentDetails.Controls.Add(Me.lblStudentName)
        Me.gpbStudentDetails.Location = New System.Drawing.Point(323, 15)
        Me.gpbStudentDetails.Margin = New System.Windows.Forms.Padding(4)
        Me.gpbStudentDetails.Name = "gpbStudentDetails"
        Me.gpbStudentDetails.Padding = New System.Windows.Forms.Padding(4)
        Me.gpbStudentDetails.Size = New System.Drawing.Size(388, 350)
        Me.gpbStudentDetails.TabIndex = 14
        Me.gpbStudentDetails.TabStop = False
        Me.gpbStudentDetails.Text = "Student Details"
        '
        'txtStaffReason
        '
        Me.txtStaffReason.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtStaffReason.Location = New System.Drawing.Point(81, 95)
        Me.txtStaffReason.Margin = New System.Windows.Forms.Padding(4)
        Me.txtStaffReason.Multiline = True
        Me.txtStaffReason.Name = "txtStaffReason"
        Me.txtStaffReason.ReadOnly = True
        Me.txtStaffReason.Size = New System.Drawing.Size(293, 72)
        Me.txtStaffReason.TabIndex = 13
        '
        'lblStaffReason
        '
        Me.lblStaffReason.AutoSize = True
        Me.lblStaffReason.Location = New System.Drawing.Point(11, 95)
        Me.lblStaffReason.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblStaffReason.Name = "lblStaffReason"
        Me.lblStaffReason.Size = New System.Drawing.Size(61, 17)
        Me.lblStaffReason.TabIndex = 12
        Me.lblStaffReason.Text = "Reason:"
        '
        'btnUpdateStudentNotes
        '
        Me.btnUpdateStudentNotes.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnUpdateStudentNotes.Location = New System.Drawing.Point(251, 193)
        Me.btnUpdateStudentNotes.Margin = New System.Windows.Forms.Padding(4)
        Me.btnUpdateStudentNotes.Name = "btnUpdateStudentNotes"
        Me.btnUpdateStudentNotes.Size = New System.Drawing.Size(125, 42)
        Me.btnUpdateStudentNotes.TabIndex = 11
        Me.btnUpdateStudentNotes.Text = "Update"
        Me.btnUpdateStudentNotes.UseVisualStyleBackColor = True
        '
        'txtStudentNotes
        '
        Me.txtStudentNotes.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtStudentNotes.Location = New System.Drawing.Point(15, 192)
        Me.txtStudentNotes.Margin = New System.Windows.Forms.Padding(4)
        Me.txtStudentNotes.Multiline = True
        Me.txtStudentNotes.Name = "txtStudentNotes"
        Me.txtStudentNotes.Size = New System.Drawing.Size(227, 146)
        Me.txtStudentNotes.TabIndex = 10
        '
        'txtForm
        '
        Me.txtForm.Location = New System.Drawing.Point(91, 60)
        Me.txtForm.Margin = New System.Windows.Forms.Padding(4)
        Me.txtForm.Multiline = True
        Me.txtForm.Name = "txtForm"
        Me.txtForm.ReadOnly = True
        Me.txtForm.Size = New System.Drawing.Size(101, 24)
        Me.txtForm.TabIndex = 9
        '
        'txtGivenBy
        '
        Me.txtGivenBy.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtGivenBy.Location = New System.Drawing.Point(289, 60)
        Me.txtGivenBy.Margin = New System.Windows.Forms.Padding(4)
        Me.txtGivenBy.Multiline = True
        Me.txtGivenBy.Name = "txtGivenBy"
        Me.txtGivenBy.ReadOnly = True
        Me.txtGivenBy.Size = New System.Drawing.Size(85, 24)
        Me.txtGivenBy.TabIndex = 9
        '
        'txtStudentName
        '
        Me.txtStudentName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtStudentName.Location = New System.Drawing.Point(139, 31)
        Me.txtStudentName.Margin = New System.Windows.Forms.Padding(4)
        Me.txtStudentName.Multiline = True
        Me.txtStudentName.Name = "txtStudentName"
        Me.txtStudentName.ReadOnly = True
        Me.txtStudentName.Size = New System.Drawing.Size(236, 24)
        Me.txtStudentName.TabIndex = 6
        '
        'lblStudentNotes
        '
        Me.lblStudentNotes.AutoSize = True
        Me.lblStudentNotes.Location = New System.Drawing.Point(11, 172)
        Me.lblStudentNotes.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblStudentNotes.Name = "lblStudentNotes"
        Me.lblStudentNotes.Size = New System.Drawing.Size(49, 17)
        Me.lblStudentNotes.TabIndex = 5
        Me.lblStudentNotes.Text = "Notes:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(11, 63)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(44, 17)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Form:"
        '
        'lblGivenBy
        '
        Me.lblGivenBy.AutoSize = True
        Me.lblGivenBy.Location = New System.Drawing.Point(200, 63)
        Me.lblGivenBy.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblGivenBy.Name = "lblGivenBy"
        Me.lblGivenBy.Size = New System.Drawing.Size(69, 17)
        Me.lblGivenBy.TabIndex = 4
        Me.lblGivenBy.Text = "Given By:"
        '
        'lblStudentName
        '
        Me.lblStudentName.AutoSize = True
        Me.lblStudentName.Location = New System.Drawing.Point(11, 34)
        Me.lblStudentName.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblStudentName.Name = "lblStudentName"
        Me.lblStudentName.Size = New System.Drawing.Size(102, 17)
        Me.lblStudentName.TabIndex = 1
        Me.lblStudentName.Text = "Student Name:"
        '
        'gpbNewDetention
        '
        Me.gpbNewDetention.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gpbNewDetention.Controls.Add(Me.butGiveDetention)
        Me.gpbNewDetention.Controls.Add(Me.txtPrefectReason)
        Me.gpbNewDetention.Controls.Add(Me.lblPrefectReason)
        Me.gpbNewDetention.Controls.Add(Me.calDetentionDate)
        Me.gpbNewDetention.Location = New System.Drawing.Point(323, 369)
        Me.gpbNewDetention.Margin = New System.Windows.Forms.Padding(4)
        Me.gpbNewDetention.Name = "gpbNewDetention"
        Me.gpbNewDetention.Padding = New System.Windows.Forms.Padding(4)
        Me.gpbNewDetention.Size = New System.Drawing.Size(388, 226)
        Me.gpbNewDetention.TabIndex = 13
        Me.gpbNewDetention.TabStop = False
        Me.gpbNewDetention.Text = "New Detention"
        '
        'butGiveDetention
        '
        Me.butGiveDetention.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butGiveDetention.Location = New System.Drawing.Point(251, 20)
        Me.butGiveDetention.Margin = New System.Windows.Forms.Padding(4)
        Me.butGiveDetention.Name = "butGiveDetention"
        Me.butGiveDetention.Size = New System.Drawing.Size(125, 42)
        Me.butGiveDetention.TabIndex = 12
        Me.butGiveDetention.Text = "Give Detention"
        Me.butGiveDetention.UseVisualStyleBackColor = True
        '
        'txtPrefectReason
        '
        Me.txtPrefectReason.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPrefectReason.Location = New System.Drawing.Point(251, 83)
        Me.txtPrefectReason.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPrefectReason.Multiline = True
        Me.txtPrefectReason.Name = "txtPrefectReason"
        Me.txtPrefectReason.Size = New System.Drawing.Size(124, 134)
        Me.txtPrefectReason.TabIndex = 13
        '
        'lblPrefectReason
        '
        Me.lblPrefectReason.AutoSize = True
        Me.lblPrefectReason.Location = New System.Drawing.Point(248, 62)
        Me.lblPrefectReason.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblPrefectReason.Name = "lblPrefectReason"
        Me.lblPrefectReason.Size = New System.Drawing.Size(61, 17)
        Me.lblPrefectReason.TabIndex = 12
        Me.lblPrefectReason.Text = "Reason:"
        '
        'calDetentionDate
        '
        Me.calDetentionDate.Location = New System.Drawing.Point(8, 20)
        Me.calDetentionDate.Margin = New System.Windows.Forms.Padding(4)
        Me.calDetentionDate.Name = "calDetentionDate"
        Me.calDetentionDate.TabIndex = 12
        '
        'gpbPresent
        '
        Me.gpbPresent.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gpbPresent.Controls.Add(Me.btnMarkAbsent)
        Me.gpbPresent.Controls.Add(Me.lstStudentsPresent)
        Me.gpbPresent.Location = New System.Drawing.Point(719, 15)
        Me.gpbPresent.Margin = New System.Windows.Forms.Padding(4)
        Me.gpbPresent.Name = "gpbPresent"
        Me.gpbPresent.Padding = New System.Windows.Forms.Padding(4)
        Me.gpbPresent.Size = New System.Drawing.Size(300, 581)
        Me.gpbPresent.TabIndex = 16
        Me.gpbPresent.TabStop = False
        Me.gpbPresent.Text = "Present Students"
        '
        'btnMarkAbsent
        '
        Me.btnMarkAbsent.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnMarkAbsent.Location = New System.Drawing.Point(8, 530)
        Me.btnMarkAbsent.Margin = New System.Windows.Forms.Padding(4)
        Me.btnMarkAbsent.Name = "btnMarkAbsent"
        Me.btnMarkAbsent.Size = New System.Drawing.Size(189, 42)
        Me.btnMarkAbsent.TabIndex = 1
        Me.btnMarkAbsent.Text = "Mark Absent"
        Me.btnMarkAbsent.UseVisualStyleBackColor = True
        '
        'lstStudentsPresent
        '
        Me.lstStudentsPresent.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstStudentsPresent.FormattingEnabled = True
        Me.lstStudentsPresent.ItemHeight = 16
        Me.lstStudentsPresent.Location = New System.Drawing.Point(12, 23)
        Me.lstStudentsPresent.Margin = New System.Windows.Forms.Padding(4)
        Me.lstStudentsPresent.Name = "lstStudentsPresent"
        Me.lstStudentsPresent.Size = New System.Drawing.Size(280, 484)
        Me.lstStudentsPresent.TabIndex = 0
        '
        'gpbNotPresent
        '
        Me.gpbNotPresent.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.gpbNotPresent.Controls.Add(Me.lblDate)
        Me.gpbNotPresent.Controls.Add(Me.btnMarkPresent)
        Me.gpbNotPresent.Controls.Add(Me.lstStudentsAbsent)
        Me.gpbNotPresent.Location = New System.Drawing.Point(15, 15)
        Me.gpbNotPresent.Margin = New System.Windows.Forms.Padding(4)
        Me.gpbNotPresent.Name = "gpbNotPresent"
        Me.gpbNotPresent.Padding = New System.Windows.Forms.Padding(4)
        Me.gpbNotPresent.Size = New System.Drawing.Size(300, 581)
        Me.gpbNotPresent.TabIndex = 15
        Me.gpbNotPresent.TabStop = False
        Me.gpbNotPresent.Text = "Absent Students"
        '
        'lblDate
        '
        Me.lblDate.AutoSize = True
        Me.lblDate.Location = New System.Drawing.Point(11, 26)
        Me.lblDate.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(16, 17)
        Me.lblDate.TabIndex = 2
        Me.lblDate.Text = "  "
        '
        'btnMarkPresent
        '
        Me.btnMarkPresent.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnMarkPresent.Location = New System.Drawing.Point(8, 530)
        Me.btnMarkPresent.Margin = New System.Windows.Forms.Padding(4)
        Me.btnMarkPresent.Name = "btnMarkPresent"
        Me.btnMarkPresent.Size = New System.Drawing.Size(176, 42)
        Me.btnMarkPresent.TabIndex = 1
        Me.btnMarkPresent.Text = "Mark Present"
        Me.btnMarkPresent.UseVisualStyleBackColor = True
        '
        'lstStudentsAbsent
        '
        Me.lstStudentsAbsent.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstStudentsAbsent.FormattingEnabled = True
        Me.lstStudentsAbsent.ItemHeight = 16
        Me.lstStudentsAbsent.Location = New System.Drawing.Point(8, 63)
        Me.lstStudentsAbsent.Margin = New System.Windows.Forms.Padding(4)
        Me.lstStudentsAbsent.Name = "lstStudentsAbsent"
        Me.lstStudentsAbsent.Size = New System.Drawing.Size(284, 436)
        Me.lstStudentsAbsent.TabIndex = 0
        '
        'frmPrefects
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1023, 606)
        Me.ControlBox = False
        Me.Controls.Add(Me.gpbStudentDetails)
        Me.Controls.Add(Me.gpbNewDetention)
        Me.Controls.Add(Me.gpbPresent)
        Me.Controls.Add(Me.gpbNotPresent)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmPrefects"
        Me.Text = "Prefects"
        Me.gpbStudentDetails.ResumeLayout(False)
        Me.gpbStudentDetails.PerformLayout()
        Me.gpbNewDetention.ResumeLayout(False)
        Me.gpbNewDetention.PerformLayout()
        Me.gpbPresent.ResumeLayout(False)
        Me.gpbNotPresent.ResumeLayout(False)
        Me.gpbNotPresent.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblStudentName As System.Windows.Forms.Label
    Friend WithEvents lblGivenBy As System.Windows.Forms.Label
    Friend WithEvents lblStudentNotes As System.Windows.Forms.Label
    Friend WithEvents txtStudentName As System.Windows.Forms.TextBox
    Friend WithEvents txtGivenBy As System.Windows.Forms.TextBox
    Friend WithEvents txtStudentNotes As System.Windows.Forms.TextBox
    Friend WithEvents btnUpdateStudentNotes As System.Windows.Forms.Button
    Friend WithEvents calDetentionDate As System.Windows.Forms.MonthCalendar
    Friend WithEvents gpbNewDetention As System.Windows.Forms.GroupBox
    Friend WithEvents gpbStudentDetails As System.Windows.Forms.GroupBox
    Friend WithEvents txtPrefectReason As System.Windows.Forms.TextBox
    Friend WithEvents lblPrefectReason As System.Windows.Forms.Label
    Friend WithEvents gpbNotPresent As System.Windows.Forms.GroupBox
    Friend WithEvents butGiveDetention As System.Windows.Forms.Button
    Friend WithEvents btnMarkPresent As System.Windows.Forms.Button
    Friend WithEvents lstStudentsAbsent As System.Windows.Forms.ListBox
    Friend WithEvents gpbPresent As System.Windows.Forms.GroupBox
    Friend WithEvents btnMarkAbsent As System.Windows.Forms.Button
    Friend WithEvents lstStudentsPresent As System.Windows.Forms.ListBox
    Friend WithEvents txtStaffReason As System.Windows.Forms.TextBox
    Friend WithEvents lblStaffReason As System.Windows.Forms.Label
    Friend WithEvents lblDate As System.Windows.Forms.Label
    Friend WithEvents txtForm As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
