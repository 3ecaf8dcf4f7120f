<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTimetablingMatrix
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
        Me.rbY12 = New System.Windows.Forms.RadioButton()
        Me.rbY13 = New System.Windows.Forms.RadioButton()
        Me.dgvMatrix = New System.Windows.Forms.DataGridView()
        Me.pnlTop.SuspendLayout()
        CType(Me.dgvMatrix, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlTop
        '
        Me.pnlTop.Controls.Add(Me.rbY12)
        Me.pnlTop.Controls.Add(Me.rbY13)
        Me.pnlTop.BackColor = System.Drawing.Color.LightSteelBlue
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Size = New System.Drawing.Size(1000, 40)
        Me.pnlTop.TabIndex = 0
        Me.pnlTop.Name = "pnlTop"
        '
        'rbY12
        '
        Me.rbY12.AutoSize = True
        Me.rbY12.UseVisualStyleBackColor = True
        Me.rbY12.Checked = True
        Me.rbY12.Location = New System.Drawing.Point(8, 10)
        Me.rbY12.Size = New System.Drawing.Size(76, 21)
        Me.rbY12.TabIndex = 0
        Me.rbY12.Text = "Year 12"
        Me.rbY12.Name = "rbY12"
        '
        'rbY13
        '
        Me.rbY13.AutoSize = True
        Me.rbY13.UseVisualStyleBackColor = True
        Me.rbY13.Location = New System.Drawing.Point(100, 10)
        Me.rbY13.Size = New System.Drawing.Size(76, 21)
        Me.rbY13.TabIndex = 1
        Me.rbY13.Text = "Year 13"
        Me.rbY13.Name = "rbY13"
        '
        'dgvMatrix
        '
        Me.dgvMatrix.AllowUserToAddRows = False
        Me.dgvMatrix.AllowUserToDeleteRows = False
        Me.dgvMatrix.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.dgvMatrix.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvMatrix.RowHeadersVisible = False
        Me.dgvMatrix.ReadOnly = True
        Me.dgvMatrix.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvMatrix.Location = New System.Drawing.Point(0, 40)
        Me.dgvMatrix.Size = New System.Drawing.Size(1000, 560)
        Me.dgvMatrix.TabIndex = 1
        Me.dgvMatrix.Name = "dgvMatrix"
        '
        'frmTimetablingMatrix
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1000, 600)
        Me.ControlBox = False
        Me.Controls.Add(Me.dgvMatrix)
        Me.Controls.Add(Me.pnlTop)
        Me.Name = "frmTimetablingMatrix"
        Me.Text = "Sixth Form Option Matrix"
        Me.pnlTop.ResumeLayout(False)
        Me.pnlTop.PerformLayout()
        CType(Me.dgvMatrix, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents rbY12 As System.Windows.Forms.RadioButton
    Friend WithEvents rbY13 As System.Windows.Forms.RadioButton
    Friend WithEvents dgvMatrix As System.Windows.Forms.DataGridView
End Class
