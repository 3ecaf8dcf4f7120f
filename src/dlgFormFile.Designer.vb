<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgFormFile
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
        Me.clbStudents = New System.Windows.Forms.CheckedListBox()
        Me.lblHP = New System.Windows.Forms.Label()
        Me.chkHP = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.udHP = New System.Windows.Forms.NumericUpDown()
        Me.txtComment = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.rbPraise = New System.Windows.Forms.RadioButton()
        Me.rbProblem = New System.Windows.Forms.RadioButton()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.udHP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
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
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(349, 457)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(76, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        '
        'clbStudents
        '
        Me.clbStudents.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.clbStudents.CheckOnClick = True
        Me.clbStudents.Font = New System.Drawing.Font("Verdana", 10.0!)
        Me.clbStudents.FormattingEnabled = True
        Me.clbStudents.IntegralHeight = False
        Me.clbStudents.Location = New System.Drawing.Point(12, 12)
        Me.clbStudents.Name = "clbStudents"
        Me.clbStudents.Size = New System.Drawing.Size(202, 477)
        Me.clbStudents.TabIndex = 1
        '
        'lblHP
        '
        Me.lblHP.AutoSize = True
        Me.lblHP.Font = New System.Drawing.Font("Verdana", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblHP.Location = New System.Drawing.Point(6, 43)
        Me.lblHP.Name = "lblHP"
        Me.lblHP.Size = New System.Drawing.Size(109, 17)
        Me.lblHP.TabIndex = 2
        Me.lblHP.Text = "House Points"
        Me.lblHP.Visible = False
        '
        'chkHP
        '
        Me.chkHP.AutoSize = True
        Me.chkHP.Font = New System.Drawing.Font("Verdana", 10.0!)
        Me.chkHP.Location = New System.Drawing.Point(9, 19)
        Me.chkHP.Name = "chkHP"
        Me.chkHP.Size = New System.Drawing.Size(154, 21)
        Me.chkHP.TabIndex = 3
        Me.chkHP.Text = "Give House Points"
        Me.chkHP.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.udHP)
        Me.GroupBox1.Controls.Add(Me.chkHP)
        Me.GroupBox1.Controls.Add(Me.lblHP)
        Me.GroupBox1.Font = New System.Drawing.Font("Verdana", 10.0!)
        Me.GroupBox1.Location = New System.Drawing.Point(220, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(184, 71)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "House Points"
        '
        'udHP
        '
        Me.udHP.Font = New System.Drawing.Font("Verdana", 10.0!, System.Drawing.FontStyle.Bold)
        Me.udHP.Location = New System.Drawing.Point(121, 41)
        Me.udHP.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.udHP.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.udHP.Name = "udHP"
        Me.udHP.Size = New System.Drawing.Size(46, 24)
        Me.udHP.TabIndex = 4
        Me.udHP.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.udHP.Visible = False
        '
        'txtComment
        '
        Me.txtComment.Location = New System.Drawing.Point(220, 109)
        Me.txtComment.Multiline = True
        Me.txtComment.Name = "txtComment"
        Me.txtComment.Size = New System.Drawing.Size(282, 255)
        Me.txtComment.TabIndex = 5
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 10.0!)
        Me.Label1.Location = New System.Drawing.Point(223, 89)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(76, 17)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Comment"
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.rbPraise)
        Me.GroupBox2.Controls.Add(Me.rbProblem)
        Me.GroupBox2.Font = New System.Drawing.Font("Verdana", 10.0!)
        Me.GroupBox2.Location = New System.Drawing.Point(220, 373)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(282, 78)
        Me.GroupBox2.TabIndex = 7
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Comment Type"
        '
        'rbPraise
        '
        Me.rbPraise.AutoSize = True
        Me.rbPraise.Checked = True
        Me.rbPraise.Location = New System.Drawing.Point(9, 42)
        Me.rbPraise.Name = "rbPraise"
        Me.rbPraise.Size = New System.Drawing.Size(67, 21)
        Me.rbPraise.TabIndex = 0
        Me.rbPraise.TabStop = True
        Me.rbPraise.Text = "Praise"
        Me.rbPraise.UseVisualStyleBackColor = True
        '
        'rbProblem
        '
        Me.rbProblem.AutoSize = True
        Me.rbProblem.Location = New System.Drawing.Point(9, 19)
        Me.rbProblem.Name = "rbProblem"
        Me.rbProblem.Size = New System.Drawing.Size(82, 21)
        Me.rbProblem.TabIndex = 0
        Me.rbProblem.TabStop = True
        Me.rbProblem.Text = "Problem"
        Me.rbProblem.UseVisualStyleBackColor = True
        '
        'dlgFormFile
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(507, 498)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtComment)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.clbStudents)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgFormFile"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Form File Comment and House Points"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.udHP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents clbStudents As System.Windows.Forms.CheckedListBox
    Friend WithEvents lblHP As System.Windows.Forms.Label
    Friend WithEvents chkHP As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents udHP As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtComment As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents rbPraise As System.Windows.Forms.RadioButton
    Friend WithEvents rbProblem As System.Windows.Forms.RadioButton

End Class
