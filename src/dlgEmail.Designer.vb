<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgEmail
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
        Me.scEmail = New System.Windows.Forms.SplitContainer()
        Me.lblName = New System.Windows.Forms.Label()
        Me.gbStudents = New System.Windows.Forms.GroupBox()
        Me.gbStudentSend = New System.Windows.Forms.GroupBox()
        Me.rbStudent1 = New System.Windows.Forms.RadioButton()
        Me.rbStudent2 = New System.Windows.Forms.RadioButton()
        Me.lstStudentTo = New System.Windows.Forms.ListBox()
        Me.gbStaff = New System.Windows.Forms.GroupBox()
        Me.gbStaffDisplay = New System.Windows.Forms.GroupBox()
        Me.rbStaff1 = New System.Windows.Forms.RadioButton()
        Me.rbStaff5 = New System.Windows.Forms.RadioButton()
        Me.chkMore = New System.Windows.Forms.CheckBox()
        Me.clbStaff = New System.Windows.Forms.CheckedListBox()
        Me.lblSubject = New System.Windows.Forms.Label()
        Me.txtSubject = New System.Windows.Forms.TextBox()
        Me.lblMessage = New System.Windows.Forms.Label()
        Me.txtMessage = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.scEmail, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.scEmail.Panel2.SuspendLayout()
        Me.scEmail.SuspendLayout()
        Me.gbStudents.SuspendLayout()
        Me.gbStudentSend.SuspendLayout()
        Me.gbStaff.SuspendLayout()
        Me.gbStaffDisplay.SuspendLayout()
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
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(446, 462)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(166, 30)
        Me.TableLayoutPanel1.TabIndex = 1
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(4, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(75, 24)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "Send"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(87, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(75, 24)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        '
        'scEmail
        '
        Me.scEmail.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.scEmail.Location = New System.Drawing.Point(0, 0)
        Me.scEmail.Name = "scEmail"
        '
        'scEmail.Panel2
        '
        Me.scEmail.Panel2.Controls.Add(Me.txtMessage)
        Me.scEmail.Panel2.Controls.Add(Me.lblMessage)
        Me.scEmail.Panel2.Controls.Add(Me.txtSubject)
        Me.scEmail.Panel2.Controls.Add(Me.lblSubject)
        Me.scEmail.Panel2.Controls.Add(Me.gbStaff)
        Me.scEmail.Panel2.Controls.Add(Me.gbStudents)
        Me.scEmail.Panel2.Controls.Add(Me.lblName)
        Me.scEmail.Size = New System.Drawing.Size(620, 456)
        Me.scEmail.SplitterDistance = 150
        Me.scEmail.TabIndex = 0
        '
        'lblName
        '
        Me.lblName.AutoSize = True
        Me.lblName.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblName.Location = New System.Drawing.Point(8, 8)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(50, 16)
        Me.lblName.TabIndex = 0
        Me.lblName.Text = "Name"
        Me.lblName.Visible = False
        '
        'gbStudents
        '
        Me.gbStudents.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbStudents.Controls.Add(Me.lstStudentTo)
        Me.gbStudents.Controls.Add(Me.gbStudentSend)
        Me.gbStudents.Location = New System.Drawing.Point(8, 32)
        Me.gbStudents.Name = "gbStudents"
        Me.gbStudents.Size = New System.Drawing.Size(450, 140)
        Me.gbStudents.TabIndex = 1
        Me.gbStudents.TabStop = False
        Me.gbStudents.Text = "Pupil"
        Me.gbStudents.Visible = False
        '
        'gbStudentSend
        '
        Me.gbStudentSend.Controls.Add(Me.rbStudent2)
        Me.gbStudentSend.Controls.Add(Me.rbStudent1)
        Me.gbStudentSend.Location = New System.Drawing.Point(6, 18)
        Me.gbStudentSend.Name = "gbStudentSend"
        Me.gbStudentSend.Size = New System.Drawing.Size(320, 46)
        Me.gbStudentSend.TabIndex = 0
        Me.gbStudentSend.TabStop = False
        Me.gbStudentSend.Text = "Send to"
        '
        'rbStudent1
        '
        Me.rbStudent1.AutoSize = True
        Me.rbStudent1.Location = New System.Drawing.Point(10, 19)
        Me.rbStudent1.Name = "rbStudent1"
        Me.rbStudent1.Size = New System.Drawing.Size(52, 17)
        Me.rbStudent1.TabIndex = 0
        Me.rbStudent1.Text = "Pupil"
        Me.rbStudent1.UseVisualStyleBackColor = True
        '
        'rbStudent2
        '
        Me.rbStudent2.AutoSize = True
        Me.rbStudent2.Location = New System.Drawing.Point(130, 19)
        Me.rbStudent2.Name = "rbStudent2"
        Me.rbStudent2.Size = New System.Drawing.Size(62, 17)
        Me.rbStudent2.TabIndex = 1
        Me.rbStudent2.Text = "Parents"
        Me.rbStudent2.UseVisualStyleBackColor = True
        '
        'lstStudentTo
        '
        Me.lstStudentTo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstStudentTo.FormattingEnabled = True
        Me.lstStudentTo.IntegralHeight = False
        Me.lstStudentTo.Location = New System.Drawing.Point(6, 70)
        Me.lstStudentTo.Name = "lstStudentTo"
        Me.lstStudentTo.SelectionMode = System.Windows.Forms.SelectionMode.None
        Me.lstStudentTo.Size = New System.Drawing.Size(438, 62)
        Me.lstStudentTo.TabIndex = 1
        '
        'gbStaff
        '
        Me.gbStaff.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbStaff.Controls.Add(Me.clbStaff)
        Me.gbStaff.Controls.Add(Me.chkMore)
        Me.gbStaff.Controls.Add(Me.gbStaffDisplay)
        Me.gbStaff.Location = New System.Drawing.Point(8, 32)
        Me.gbStaff.Name = "gbStaff"
        Me.gbStaff.Size = New System.Drawing.Size(450, 140)
        Me.gbStaff.TabIndex = 2
        Me.gbStaff.TabStop = False
        Me.gbStaff.Text = "Staff"
        Me.gbStaff.Visible = False
        '
        'gbStaffDisplay
        '
        Me.gbStaffDisplay.Controls.Add(Me.rbStaff5)
        Me.gbStaffDisplay.Controls.Add(Me.rbStaff1)
        Me.gbStaffDisplay.Location = New System.Drawing.Point(6, 18)
        Me.gbStaffDisplay.Name = "gbStaffDisplay"
        Me.gbStaffDisplay.Size = New System.Drawing.Size(320, 46)
        Me.gbStaffDisplay.TabIndex = 0
        Me.gbStaffDisplay.TabStop = False
        Me.gbStaffDisplay.Text = "Send to"
        '
        'rbStaff1
        '
        Me.rbStaff1.AutoSize = True
        Me.rbStaff1.Location = New System.Drawing.Point(10, 19)
        Me.rbStaff1.Name = "rbStaff1"
        Me.rbStaff1.Size = New System.Drawing.Size(120, 17)
        Me.rbStaff1.TabIndex = 0
        Me.rbStaff1.Text = "This member of staff"
        Me.rbStaff1.UseVisualStyleBackColor = True
        '
        'rbStaff5
        '
        Me.rbStaff5.AutoSize = True
        Me.rbStaff5.Location = New System.Drawing.Point(170, 19)
        Me.rbStaff5.Name = "rbStaff5"
        Me.rbStaff5.Size = New System.Drawing.Size(120, 17)
        Me.rbStaff5.TabIndex = 1
        Me.rbStaff5.Text = "The pupil's teachers"
        Me.rbStaff5.UseVisualStyleBackColor = True
        '
        'chkMore
        '
        Me.chkMore.AutoSize = True
        Me.chkMore.Location = New System.Drawing.Point(336, 37)
        Me.chkMore.Name = "chkMore"
        Me.chkMore.Size = New System.Drawing.Size(96, 17)
        Me.chkMore.TabIndex = 1
        Me.chkMore.Text = "List all staff"
        Me.chkMore.UseVisualStyleBackColor = True
        '
        'clbStaff
        '
        Me.clbStaff.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.clbStaff.CheckOnClick = True
        Me.clbStaff.FormattingEnabled = True
        Me.clbStaff.IntegralHeight = False
        Me.clbStaff.Location = New System.Drawing.Point(6, 70)
        Me.clbStaff.Name = "clbStaff"
        Me.clbStaff.Size = New System.Drawing.Size(438, 62)
        Me.clbStaff.TabIndex = 2
        '
        'lblSubject
        '
        Me.lblSubject.AutoSize = True
        Me.lblSubject.Location = New System.Drawing.Point(8, 183)
        Me.lblSubject.Name = "lblSubject"
        Me.lblSubject.Size = New System.Drawing.Size(43, 13)
        Me.lblSubject.TabIndex = 3
        Me.lblSubject.Text = "Subject"
        '
        'txtSubject
        '
        Me.txtSubject.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSubject.Location = New System.Drawing.Point(70, 180)
        Me.txtSubject.Name = "txtSubject"
        Me.txtSubject.Size = New System.Drawing.Size(388, 20)
        Me.txtSubject.TabIndex = 4
        '
        'lblMessage
        '
        Me.lblMessage.AutoSize = True
        Me.lblMessage.Location = New System.Drawing.Point(8, 208)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(50, 13)
        Me.lblMessage.TabIndex = 5
        Me.lblMessage.Text = "Message"
        '
        'txtMessage
        '
        Me.txtMessage.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMessage.Location = New System.Drawing.Point(8, 226)
        Me.txtMessage.Multiline = True
        Me.txtMessage.Name = "txtMessage"
        Me.txtMessage.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtMessage.Size = New System.Drawing.Size(450, 222)
        Me.txtMessage.TabIndex = 6
        '
        'dlgEmail
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(620, 496)
        Me.Controls.Add(Me.scEmail)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgEmail"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Send Email"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.scEmail.Panel2.ResumeLayout(False)
        Me.scEmail.Panel2.PerformLayout()
        CType(Me.scEmail, System.ComponentModel.ISupportInitialize).EndInit()
        Me.scEmail.ResumeLayout(False)
        Me.gbStudents.ResumeLayout(False)
        Me.gbStudentSend.ResumeLayout(False)
        Me.gbStudentSend.PerformLayout()
        Me.gbStaff.ResumeLayout(False)
        Me.gbStaff.PerformLayout()
        Me.gbStaffDisplay.ResumeLayout(False)
        Me.gbStaffDisplay.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents scEmail As System.Windows.Forms.SplitContainer
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents gbStudents As System.Windows.Forms.GroupBox
    Friend WithEvents gbStudentSend As System.Windows.Forms.GroupBox
    Friend WithEvents rbStudent1 As System.Windows.Forms.RadioButton
    Friend WithEvents rbStudent2 As System.Windows.Forms.RadioButton
    Friend WithEvents lstStudentTo As System.Windows.Forms.ListBox
    Friend WithEvents gbStaff As System.Windows.Forms.GroupBox
    Friend WithEvents gbStaffDisplay As System.Windows.Forms.GroupBox
    Friend WithEvents rbStaff1 As System.Windows.Forms.RadioButton
    Friend WithEvents rbStaff5 As System.Windows.Forms.RadioButton
    Friend WithEvents chkMore As System.Windows.Forms.CheckBox
    Friend WithEvents clbStaff As System.Windows.Forms.CheckedListBox
    Friend WithEvents lblSubject As System.Windows.Forms.Label
    Friend WithEvents txtSubject As System.Windows.Forms.TextBox
    Friend WithEvents lblMessage As System.Windows.Forms.Label
    Friend WithEvents txtMessage As System.Windows.Forms.TextBox

End Class
