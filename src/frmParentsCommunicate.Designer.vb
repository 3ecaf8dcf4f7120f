<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmParentsCommunicate
    Inherits SAForm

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
        Me.tvwParents = New System.Windows.Forms.TreeView
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.gbFilter = New System.Windows.Forms.GroupBox
        Me.rbYear = New System.Windows.Forms.RadioButton
        Me.rbSubject = New System.Windows.Forms.RadioButton
        Me.rbClass = New System.Windows.Forms.RadioButton
        Me.rbStaff = New System.Windows.Forms.RadioButton
        Me.rbRoom = New System.Windows.Forms.RadioButton
        Me.gbEmail = New System.Windows.Forms.GroupBox
        Me.gbResults = New System.Windows.Forms.GroupBox
        Me.txtSubject = New System.Windows.Forms.TextBox
        Me.txtMessage = New System.Windows.Forms.TextBox
        Me.lblSubject = New System.Windows.Forms.Label
        Me.lblMessage = New System.Windows.Forms.Label
        Me.butAttach = New System.Windows.Forms.Button
        Me.clbAttach = New System.Windows.Forms.CheckedListBox
        Me.butClear = New System.Windows.Forms.Button
        Me.butSend = New System.Windows.Forms.Button
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.gbFilter.SuspendLayout()
        Me.gbEmail.SuspendLayout()
        Me.SuspendLayout()
        '
        'tvwParents
        '
        Me.tvwParents.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tvwParents.Location = New System.Drawing.Point(3, 85)
        Me.tvwParents.Name = "tvwParents"
        Me.tvwParents.Size = New System.Drawing.Size(373, 503)
        Me.tvwParents.TabIndex = 0
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.Location = New System.Drawing.Point(2, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.AutoScroll = True
        Me.SplitContainer1.Panel1.Controls.Add(Me.gbFilter)
        Me.SplitContainer1.Panel1.Controls.Add(Me.tvwParents)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.AutoScroll = True
        Me.SplitContainer1.Panel2.Controls.Add(Me.gbResults)
        Me.SplitContainer1.Panel2.Controls.Add(Me.gbEmail)
        Me.SplitContainer1.Size = New System.Drawing.Size(761, 591)
        Me.SplitContainer1.SplitterDistance = 379
        Me.SplitContainer1.TabIndex = 1
        '
        'gbFilter
        '
        Me.gbFilter.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbFilter.Controls.Add(Me.rbRoom)
        Me.gbFilter.Controls.Add(Me.rbStaff)
        Me.gbFilter.Controls.Add(Me.rbClass)
        Me.gbFilter.Controls.Add(Me.rbSubject)
        Me.gbFilter.Controls.Add(Me.rbYear)
        Me.gbFilter.Location = New System.Drawing.Point(3, 8)
        Me.gbFilter.Name = "gbFilter"
        Me.gbFilter.Size = New System.Drawing.Size(373, 71)
        Me.gbFilter.TabIndex = 1
        Me.gbFilter.TabStop = False
        Me.gbFilter.Text = "Organise by ..."
        '
        'rbYear
        '
        Me.rbYear.AutoSize = True
        Me.rbYear.Location = New System.Drawing.Point(7, 19)
        Me.rbYear.Name = "rbYear"
        Me.rbYear.Size = New System.Drawing.Size(79, 17)
        Me.rbYear.TabIndex = 0
        Me.rbYear.TabStop = True
        Me.rbYear.Text = "Year Group"
        Me.rbYear.UseVisualStyleBackColor = True
        '
        'rbSubject
        '
        Me.rbSubject.AutoSize = True
        Me.rbSubject.Location = New System.Drawing.Point(131, 19)
        Me.rbSubject.Name = "rbSubject"
        Me.rbSubject.Size = New System.Drawing.Size(61, 17)
        Me.rbSubject.TabIndex = 0
        Me.rbSubject.TabStop = True
        Me.rbSubject.Text = "Subject"
        Me.rbSubject.UseVisualStyleBackColor = True
        '
        'rbClass
        '
        Me.rbClass.AutoSize = True
        Me.rbClass.Location = New System.Drawing.Point(250, 19)
        Me.rbClass.Name = "rbClass"
        Me.rbClass.Size = New System.Drawing.Size(50, 17)
        Me.rbClass.TabIndex = 0
        Me.rbClass.TabStop = True
        Me.rbClass.Text = "Class"
        Me.rbClass.UseVisualStyleBackColor = True
        '
        'rbStaff
        '
        Me.rbStaff.AutoSize = True
        Me.rbStaff.Location = New System.Drawing.Point(7, 42)
        Me.rbStaff.Name = "rbStaff"
        Me.rbStaff.Size = New System.Drawing.Size(47, 17)
        Me.rbStaff.TabIndex = 0
        Me.rbStaff.TabStop = True
        Me.rbStaff.Text = "Staff"
        Me.rbStaff.UseVisualStyleBackColor = True
        '
        'rbRoom
        '
        Me.rbRoom.AutoSize = True
        Me.rbRoom.Location = New System.Drawing.Point(131, 42)
        Me.rbRoom.Name = "rbRoom"
        Me.rbRoom.Size = New System.Drawing.Size(53, 17)
        Me.rbRoom.TabIndex = 1
        Me.rbRoom.TabStop = True
        Me.rbRoom.Text = "Room"
        Me.rbRoom.UseVisualStyleBackColor = True
        '
        'gbEmail
        '
        Me.gbEmail.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbEmail.Controls.Add(Me.clbAttach)
        Me.gbEmail.Controls.Add(Me.butSend)
        Me.gbEmail.Controls.Add(Me.butClear)
        Me.gbEmail.Controls.Add(Me.butAttach)
        Me.gbEmail.Controls.Add(Me.lblMessage)
        Me.gbEmail.Controls.Add(Me.lblSubject)
        Me.gbEmail.Controls.Add(Me.txtMessage)
        Me.gbEmail.Controls.Add(Me.txtSubject)
        Me.gbEmail.Location = New System.Drawing.Point(6, 8)
        Me.gbEmail.Name = "gbEmail"
        Me.gbEmail.Size = New System.Drawing.Size(367, 274)
        Me.gbEmail.TabIndex = 0
        Me.gbEmail.TabStop = False
        Me.gbEmail.Text = "Email"
        '
        'gbResults
        '
        Me.gbResults.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbResults.Location = New System.Drawing.Point(6, 288)
        Me.gbResults.Name = "gbResults"
        Me.gbResults.Size = New System.Drawing.Size(367, 293)
        Me.gbResults.TabIndex = 0
        Me.gbResults.TabStop = False
        Me.gbResults.Text = "Results"
        '
        'txtSubject
        '
        Me.txtSubject.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSubject.Location = New System.Drawing.Point(101, 19)
        Me.txtSubject.Name = "txtSubject"
        Me.txtSubject.Size = New System.Drawing.Size(260, 20)
        Me.txtSubject.TabIndex = 0
        '
        'txtMessage
        '
        Me.txtMessage.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMessage.Location = New System.Drawing.Point(101, 45)
        Me.txtMessage.Multiline = True
        Me.txtMessage.Name = "txtMessage"
        Me.txtMessage.Size = New System.Drawing.Size(260, 90)
        Me.txtMessage.TabIndex = 0
        '
        'lblSubject
        '
        Me.lblSubject.AutoSize = True
        Me.lblSubject.Location = New System.Drawing.Point(12, 21)
        Me.lblSubject.Name = "lblSubject"
        Me.lblSubject.Size = New System.Drawing.Size(43, 13)
        Me.lblSubject.TabIndex = 1
        Me.lblSubject.Text = "Subject"
        '
        'lblMessage
        '
        Me.lblMessage.AutoSize = True
        Me.lblMessage.Location = New System.Drawing.Point(12, 48)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(50, 13)
        Me.lblMessage.TabIndex = 2
        Me.lblMessage.Text = "Message"
        '
        'butAttach
        '
        Me.butAttach.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.butAttach.Location = New System.Drawing.Point(15, 138)
        Me.butAttach.Name = "butAttach"
        Me.butAttach.Size = New System.Drawing.Size(72, 43)
        Me.butAttach.TabIndex = 3
        Me.butAttach.Text = "Add Attachment"
        Me.butAttach.UseVisualStyleBackColor = True
        '
        'clbAttach
        '
        Me.clbAttach.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.clbAttach.FormattingEnabled = True
        Me.clbAttach.Location = New System.Drawing.Point(101, 141)
        Me.clbAttach.Name = "clbAttach"
        Me.clbAttach.Size = New System.Drawing.Size(260, 79)
        Me.clbAttach.TabIndex = 4
        '
        'butClear
        '
        Me.butClear.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.butClear.Location = New System.Drawing.Point(15, 225)
        Me.butClear.Name = "butClear"
        Me.butClear.Size = New System.Drawing.Size(72, 43)
        Me.butClear.TabIndex = 3
        Me.butClear.Text = "Clear"
        Me.butClear.UseVisualStyleBackColor = True
        '
        'butSend
        '
        Me.butSend.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butSend.Location = New System.Drawing.Point(289, 225)
        Me.butSend.Name = "butSend"
        Me.butSend.Size = New System.Drawing.Size(72, 43)
        Me.butSend.TabIndex = 3
        Me.butSend.Text = "Send Emails"
        Me.butSend.UseVisualStyleBackColor = True
        '
        'frmParentsCommunicate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(767, 593)
        Me.ControlBox = False
        Me.Controls.Add(Me.SplitContainer1)
        Me.Name = "frmParentsCommunicate"
        Me.Text = "Communicate with Parents"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.gbFilter.ResumeLayout(False)
        Me.gbFilter.PerformLayout()
        Me.gbEmail.ResumeLayout(False)
        Me.gbEmail.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tvwParents As System.Windows.Forms.TreeView
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents gbFilter As System.Windows.Forms.GroupBox
    Friend WithEvents rbRoom As System.Windows.Forms.RadioButton
    Friend WithEvents rbStaff As System.Windows.Forms.RadioButton
    Friend WithEvents rbClass As System.Windows.Forms.RadioButton
    Friend WithEvents rbSubject As System.Windows.Forms.RadioButton
    Friend WithEvents rbYear As System.Windows.Forms.RadioButton
    Friend WithEvents gbResults As System.Windows.Forms.GroupBox
    Friend WithEvents gbEmail As System.Windows.Forms.GroupBox
    Friend WithEvents clbAttach As System.Windows.Forms.CheckedListBox
    Friend WithEvents butSend As System.Windows.Forms.Button
    Friend WithEvents butClear As System.Windows.Forms.Button
    Friend WithEvents butAttach As System.Windows.Forms.Button
    Friend WithEvents lblMessage As System.Windows.Forms.Label
    Friend WithEvents lblSubject As System.Windows.Forms.Label
    Friend WithEvents txtMessage As System.Windows.Forms.TextBox
    Friend WithEvents txtSubject As System.Windows.Forms.TextBox
End Class
