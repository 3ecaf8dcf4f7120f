<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTimetablingBlockFit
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
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.lblPeriods = New System.Windows.Forms.Label()
        Me.lstYears = New System.Windows.Forms.ListBox()
        Me.dgvFit = New System.Windows.Forms.DataGridView()
        Me.pnlTop.SuspendLayout()
        CType(Me.dgvFit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlTop
        '
        Me.pnlTop.Controls.Add(Me.lblPeriods)
        Me.pnlTop.BackColor = System.Drawing.Color.LightSteelBlue
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Size = New System.Drawing.Size(1200, 32)
        Me.pnlTop.TabIndex = 0
        Me.pnlTop.Name = "pnlTop"
        '
        'lblPeriods
        '
        Me.lblPeriods.AutoSize = True
        Me.lblPeriods.Location = New System.Drawing.Point(8, 8)
        Me.lblPeriods.Size = New System.Drawing.Size(0, 17)
        Me.lblPeriods.TabIndex = 0
        Me.lblPeriods.Name = "lblPeriods"
        '
        'lstYears
        '
        Me.lstYears.FormattingEnabled = True
        Me.lstYears.IntegralHeight = False
        Me.lstYears.ItemHeight = 16
        Me.lstYears.Dock = System.Windows.Forms.DockStyle.Left
        Me.lstYears.Location = New System.Drawing.Point(0, 32)
        Me.lstYears.Size = New System.Drawing.Size(120, 668)
        Me.lstYears.TabIndex = 1
        Me.lstYears.Name = "lstYears"
        '
        'dgvFit
        '
        Me.dgvFit.AllowUserToAddRows = False
        Me.dgvFit.AllowUserToDeleteRows = False
        Me.dgvFit.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.dgvFit.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvFit.RowHeadersVisible = False
        Me.dgvFit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvFit.Location = New System.Drawing.Point(120, 32)
        Me.dgvFit.Size = New System.Drawing.Size(1080, 668)
        Me.dgvFit.TabIndex = 2
        Me.dgvFit.Name = "dgvFit"
        '
        'frmTimetablingBlockFit
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1200, 700)
        Me.ControlBox = False
        Me.Controls.Add(Me.dgvFit)
        Me.Controls.Add(Me.lstYears)
        Me.Controls.Add(Me.pnlTop)
        Me.Name = "frmTimetablingBlockFit"
        Me.Text = "Block Fit"
        Me.pnlTop.ResumeLayout(False)
        Me.pnlTop.PerformLayout()
        CType(Me.dgvFit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents lblPeriods As System.Windows.Forms.Label
    Friend WithEvents lstYears As System.Windows.Forms.ListBox
    Friend WithEvents dgvFit As System.Windows.Forms.DataGridView
End Class
