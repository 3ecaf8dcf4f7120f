<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucOptionSplit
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
        Me.clbStaff = New System.Windows.Forms.CheckedListBox()
        Me.chkSelected = New System.Windows.Forms.CheckBox()
        Me.lblLessons = New System.Windows.Forms.Label()
        Me.cmbLessons = New System.Windows.Forms.ComboBox()
        Me.SuspendLayout()
        '
        'clbStaff
        '
        Me.clbStaff.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.clbStaff.FormattingEnabled = True
        Me.clbStaff.Location = New System.Drawing.Point(6, 7)
        Me.clbStaff.Name = "clbStaff"
        Me.clbStaff.Size = New System.Drawing.Size(167, 64)
        Me.clbStaff.TabIndex = 0
        '
        'chkSelected
        '
        Me.chkSelected.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkSelected.CheckAlign = System.Drawing.ContentAlignment.TopCenter
        Me.chkSelected.Location = New System.Drawing.Point(247, 23)
        Me.chkSelected.Name = "chkSelected"
        Me.chkSelected.Size = New System.Drawing.Size(56, 35)
        Me.chkSelected.TabIndex = 1
        Me.chkSelected.Text = "Selected"
        Me.chkSelected.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.chkSelected.UseVisualStyleBackColor = True
        '
        'lblLessons
        '
        Me.lblLessons.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblLessons.AutoSize = True
        Me.lblLessons.Location = New System.Drawing.Point(188, 13)
        Me.lblLessons.Name = "lblLessons"
        Me.lblLessons.Size = New System.Drawing.Size(46, 13)
        Me.lblLessons.TabIndex = 2
        Me.lblLessons.Text = "Lessons"
        '
        'cmbLessons
        '
        Me.cmbLessons.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbLessons.FormattingEnabled = True
        Me.cmbLessons.Location = New System.Drawing.Point(179, 39)
        Me.cmbLessons.Name = "cmbLessons"
        Me.cmbLessons.Size = New System.Drawing.Size(62, 21)
        Me.cmbLessons.TabIndex = 3
        '
        'ucOptionSplit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.cmbLessons)
        Me.Controls.Add(Me.lblLessons)
        Me.Controls.Add(Me.chkSelected)
        Me.Controls.Add(Me.clbStaff)
        Me.Name = "ucOptionSplit"
        Me.Size = New System.Drawing.Size(306, 78)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents clbStaff As System.Windows.Forms.CheckedListBox
    Friend WithEvents chkSelected As System.Windows.Forms.CheckBox
    Friend WithEvents lblLessons As System.Windows.Forms.Label
    Friend WithEvents cmbLessons As System.Windows.Forms.ComboBox

End Class
