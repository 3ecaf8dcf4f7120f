<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTimetablingClasses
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
        Me.chkShowBlocks = New System.Windows.Forms.CheckBox
        Me.butNone = New System.Windows.Forms.Button
        Me.butAll = New System.Windows.Forms.Button
        Me.butRemove = New System.Windows.Forms.Button
        Me.clbStudents = New System.Windows.Forms.CheckedListBox
        Me.chkFormBased = New System.Windows.Forms.CheckBox
        Me.pnlClasses = New System.Windows.Forms.Panel
        Me.lstBlocks = New System.Windows.Forms.ListBox
        Me.SuspendLayout()
        '
        'chkShowBlocks
        '
        Me.chkShowBlocks.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkShowBlocks.AutoSize = True
        Me.chkShowBlocks.Location = New System.Drawing.Point(12, 477)
        Me.chkShowBlocks.Name = "chkShowBlocks"
        Me.chkShowBlocks.Size = New System.Drawing.Size(110, 17)
        Me.chkShowBlocks.TabIndex = 5
        Me.chkShowBlocks.Text = "Just Show Blocks"
        Me.chkShowBlocks.UseVisualStyleBackColor = True
        '
        'butNone
        '
        Me.butNone.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.butNone.Location = New System.Drawing.Point(269, 457)
        Me.butNone.Name = "butNone"
        Me.butNone.Size = New System.Drawing.Size(75, 41)
        Me.butNone.TabIndex = 4
        Me.butNone.Text = "Select None"
        Me.butNone.UseVisualStyleBackColor = True
        '
        'butAll
        '
        Me.butAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.butAll.Location = New System.Drawing.Point(182, 457)
        Me.butAll.Name = "butAll"
        Me.butAll.Size = New System.Drawing.Size(75, 41)
        Me.butAll.TabIndex = 4
        Me.butAll.Text = "Select All"
        Me.butAll.UseVisualStyleBackColor = True
        '
        'butRemove
        '
        Me.butRemove.Location = New System.Drawing.Point(182, 62)
        Me.butRemove.Name = "butRemove"
        Me.butRemove.Size = New System.Drawing.Size(162, 41)
        Me.butRemove.TabIndex = 4
        Me.butRemove.Text = "Remove Selected Students"
        Me.butRemove.UseVisualStyleBackColor = True
        '
        'clbStudents
        '
        Me.clbStudents.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.clbStudents.CheckOnClick = True
        Me.clbStudents.FormattingEnabled = True
        Me.clbStudents.Location = New System.Drawing.Point(182, 110)
        Me.clbStudents.Name = "clbStudents"
        Me.clbStudents.Size = New System.Drawing.Size(162, 319)
        Me.clbStudents.TabIndex = 3
        '
        'chkFormBased
        '
        Me.chkFormBased.CheckAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.chkFormBased.Location = New System.Drawing.Point(182, 16)
        Me.chkFormBased.Name = "chkFormBased"
        Me.chkFormBased.Size = New System.Drawing.Size(162, 40)
        Me.chkFormBased.TabIndex = 2
        Me.chkFormBased.Text = "Based on Form Groups"
        Me.chkFormBased.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.chkFormBased.UseVisualStyleBackColor = True
        '
        'pnlClasses
        '
        Me.pnlClasses.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlClasses.AutoScroll = True
        Me.pnlClasses.BackColor = System.Drawing.Color.LightSteelBlue
        Me.pnlClasses.Location = New System.Drawing.Point(350, 7)
        Me.pnlClasses.Name = "pnlClasses"
        Me.pnlClasses.Size = New System.Drawing.Size(357, 490)
        Me.pnlClasses.TabIndex = 1
        '
        'lstBlocks
        '
        Me.lstBlocks.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lstBlocks.FormattingEnabled = True
        Me.lstBlocks.IntegralHeight = False
        Me.lstBlocks.Location = New System.Drawing.Point(12, 7)
        Me.lstBlocks.Name = "lstBlocks"
        Me.lstBlocks.Size = New System.Drawing.Size(164, 455)
        Me.lstBlocks.TabIndex = 0
        '
        'frmTimetablingClasses
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(711, 506)
        Me.ControlBox = False
        Me.Controls.Add(Me.chkShowBlocks)
        Me.Controls.Add(Me.butNone)
        Me.Controls.Add(Me.butAll)
        Me.Controls.Add(Me.butRemove)
        Me.Controls.Add(Me.clbStudents)
        Me.Controls.Add(Me.chkFormBased)
        Me.Controls.Add(Me.pnlClasses)
        Me.Controls.Add(Me.lstBlocks)
        Me.Name = "frmTimetablingClasses"
        Me.Text = "frmTimetablingClasses"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lstBlocks As System.Windows.Forms.ListBox
    Friend WithEvents pnlClasses As System.Windows.Forms.Panel
    Friend WithEvents chkFormBased As System.Windows.Forms.CheckBox
    Friend WithEvents clbStudents As System.Windows.Forms.CheckedListBox
    Friend WithEvents butRemove As System.Windows.Forms.Button
    Friend WithEvents butAll As System.Windows.Forms.Button
    Friend WithEvents butNone As System.Windows.Forms.Button
    Friend WithEvents chkShowBlocks As System.Windows.Forms.CheckBox
End Class
