<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTimetablingStaffSubjects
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
        Me.lstStaff = New System.Windows.Forms.ListBox()
        Me.pnlBottom = New System.Windows.Forms.Panel()
        Me.cmbSubject = New System.Windows.Forms.ComboBox()
        Me.butAdd = New System.Windows.Forms.Button()
        Me.butRemove = New System.Windows.Forms.Button()
        Me.dgvSubjects = New System.Windows.Forms.DataGridView()
        Me.pnlBottom.SuspendLayout()
        CType(Me.dgvSubjects, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lstStaff
        '
        Me.lstStaff.FormattingEnabled = True
        Me.lstStaff.IntegralHeight = False
        Me.lstStaff.ItemHeight = 16
        Me.lstStaff.Dock = System.Windows.Forms.DockStyle.Left
        Me.lstStaff.Location = New System.Drawing.Point(0, 0)
        Me.lstStaff.Size = New System.Drawing.Size(260, 600)
        Me.lstStaff.TabIndex = 0
        Me.lstStaff.Name = "lstStaff"
        '
        'pnlBottom
        '
        Me.pnlBottom.Controls.Add(Me.cmbSubject)
        Me.pnlBottom.Controls.Add(Me.butAdd)
        Me.pnlBottom.Controls.Add(Me.butRemove)
        Me.pnlBottom.BackColor = System.Drawing.Color.LightSteelBlue
        Me.pnlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlBottom.Location = New System.Drawing.Point(260, 556)
        Me.pnlBottom.Size = New System.Drawing.Size(740, 44)
        Me.pnlBottom.TabIndex = 1
        Me.pnlBottom.Name = "pnlBottom"
        '
        'cmbSubject
        '
        Me.cmbSubject.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSubject.FormattingEnabled = True
        Me.cmbSubject.Location = New System.Drawing.Point(8, 10)
        Me.cmbSubject.Size = New System.Drawing.Size(220, 24)
        Me.cmbSubject.TabIndex = 0
        Me.cmbSubject.Name = "cmbSubject"
        '
        'butAdd
        '
        Me.butAdd.UseVisualStyleBackColor = True
        Me.butAdd.Location = New System.Drawing.Point(236, 8)
        Me.butAdd.Size = New System.Drawing.Size(110, 28)
        Me.butAdd.TabIndex = 1
        Me.butAdd.Text = "Add Subject"
        Me.butAdd.Name = "butAdd"
        '
        'butRemove
        '
        Me.butRemove.UseVisualStyleBackColor = True
        Me.butRemove.Location = New System.Drawing.Point(352, 8)
        Me.butRemove.Size = New System.Drawing.Size(150, 28)
        Me.butRemove.TabIndex = 2
        Me.butRemove.Text = "Remove Selected"
        Me.butRemove.Name = "butRemove"
        '
        'dgvSubjects
        '
        Me.dgvSubjects.AllowUserToAddRows = False
        Me.dgvSubjects.AllowUserToDeleteRows = False
        Me.dgvSubjects.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.dgvSubjects.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvSubjects.RowHeadersVisible = False
        Me.dgvSubjects.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvSubjects.Location = New System.Drawing.Point(260, 0)
        Me.dgvSubjects.Size = New System.Drawing.Size(740, 556)
        Me.dgvSubjects.TabIndex = 2
        Me.dgvSubjects.Name = "dgvSubjects"
        '
        'frmTimetablingStaffSubjects
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1000, 600)
        Me.ControlBox = False
        Me.Controls.Add(Me.dgvSubjects)
        Me.Controls.Add(Me.pnlBottom)
        Me.Controls.Add(Me.lstStaff)
        Me.Name = "frmTimetablingStaffSubjects"
        Me.Text = "Staff Subjects"
        Me.pnlBottom.ResumeLayout(False)
        Me.pnlBottom.PerformLayout()
        CType(Me.dgvSubjects, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lstStaff As System.Windows.Forms.ListBox
    Friend WithEvents pnlBottom As System.Windows.Forms.Panel
    Friend WithEvents cmbSubject As System.Windows.Forms.ComboBox
    Friend WithEvents butAdd As System.Windows.Forms.Button
    Friend WithEvents butRemove As System.Windows.Forms.Button
    Friend WithEvents dgvSubjects As System.Windows.Forms.DataGridView
End Class
