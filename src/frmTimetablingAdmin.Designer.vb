<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTimetablingAdmin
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
        Me.lstYears = New System.Windows.Forms.ListBox()
        Me.dgvTT = New System.Windows.Forms.DataGridView()
        CType(Me.dgvTT, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lstYears
        '
        Me.lstYears.FormattingEnabled = True
        Me.lstYears.IntegralHeight = False
        Me.lstYears.ItemHeight = 16
        Me.lstYears.Dock = System.Windows.Forms.DockStyle.Left
        Me.lstYears.Location = New System.Drawing.Point(0, 0)
        Me.lstYears.Size = New System.Drawing.Size(120, 600)
        Me.lstYears.TabIndex = 0
        Me.lstYears.Name = "lstYears"
        '
        'dgvTT
        '
        Me.dgvTT.AllowUserToAddRows = False
        Me.dgvTT.AllowUserToDeleteRows = False
        Me.dgvTT.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.dgvTT.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvTT.RowHeadersVisible = False
        Me.dgvTT.ReadOnly = True
        Me.dgvTT.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvTT.Location = New System.Drawing.Point(120, 0)
        Me.dgvTT.Size = New System.Drawing.Size(880, 600)
        Me.dgvTT.TabIndex = 1
        Me.dgvTT.Name = "dgvTT"
        '
        'frmTimetablingAdmin
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1000, 600)
        Me.ControlBox = False
        Me.Controls.Add(Me.dgvTT)
        Me.Controls.Add(Me.lstYears)
        Me.Name = "frmTimetablingAdmin"
        Me.Text = "Timetabling Admin"
        CType(Me.dgvTT, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lstYears As System.Windows.Forms.ListBox
    Friend WithEvents dgvTT As System.Windows.Forms.DataGridView
End Class
