<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStaffClassRegistration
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
        Me.lblDate = New System.Windows.Forms.Label()
        Me.butFormFile = New System.Windows.Forms.Button()
        Me.lstLessons = New System.Windows.Forms.ListBox()
        Me.dgvCodes = New System.Windows.Forms.DataGridView()
        Me.dgvAttend = New System.Windows.Forms.DataGridView()
        Me.pnlTop.SuspendLayout()
        CType(Me.dgvCodes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvAttend, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlTop
        '
        Me.pnlTop.Controls.Add(Me.lblDate)
        Me.pnlTop.Controls.Add(Me.butFormFile)
        Me.pnlTop.BackColor = System.Drawing.Color.LightSteelBlue
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Size = New System.Drawing.Size(1200, 40)
        Me.pnlTop.TabIndex = 0
        Me.pnlTop.Name = "pnlTop"
        '
        'lblDate
        '
        Me.lblDate.AutoSize = True
        Me.lblDate.Font = New System.Drawing.Font("Verdana", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblDate.Location = New System.Drawing.Point(8, 10)
        Me.lblDate.Size = New System.Drawing.Size(0, 17)
        Me.lblDate.TabIndex = 0
        Me.lblDate.Name = "lblDate"
        '
        'butFormFile
        '
        Me.butFormFile.UseVisualStyleBackColor = True
        Me.butFormFile.Location = New System.Drawing.Point(400, 6)
        Me.butFormFile.Size = New System.Drawing.Size(240, 28)
        Me.butFormFile.TabIndex = 1
        Me.butFormFile.Text = "Form File / House Points..."
        Me.butFormFile.Name = "butFormFile"
        '
        'lstLessons
        '
        Me.lstLessons.FormattingEnabled = True
        Me.lstLessons.IntegralHeight = False
        Me.lstLessons.ItemHeight = 16
        Me.lstLessons.Dock = System.Windows.Forms.DockStyle.Left
        Me.lstLessons.Location = New System.Drawing.Point(0, 40)
        Me.lstLessons.Size = New System.Drawing.Size(260, 660)
        Me.lstLessons.TabIndex = 1
        Me.lstLessons.Name = "lstLessons"
        '
        'dgvCodes
        '
        Me.dgvCodes.AllowUserToAddRows = False
        Me.dgvCodes.AllowUserToDeleteRows = False
        Me.dgvCodes.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.dgvCodes.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvCodes.RowHeadersVisible = False
        Me.dgvCodes.ReadOnly = True
        Me.dgvCodes.Dock = System.Windows.Forms.DockStyle.Right
        Me.dgvCodes.Location = New System.Drawing.Point(900, 40)
        Me.dgvCodes.Size = New System.Drawing.Size(300, 660)
        Me.dgvCodes.TabIndex = 3
        Me.dgvCodes.Name = "dgvCodes"
        '
        'dgvAttend
        '
        Me.dgvAttend.AllowUserToAddRows = False
        Me.dgvAttend.AllowUserToDeleteRows = False
        Me.dgvAttend.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.dgvAttend.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvAttend.RowHeadersVisible = False
        Me.dgvAttend.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvAttend.Location = New System.Drawing.Point(260, 40)
        Me.dgvAttend.Size = New System.Drawing.Size(640, 660)
        Me.dgvAttend.TabIndex = 2
        Me.dgvAttend.Name = "dgvAttend"
        '
        'frmStaffClassRegistration
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1200, 700)
        Me.ControlBox = False
        Me.Controls.Add(Me.dgvAttend)
        Me.Controls.Add(Me.dgvCodes)
        Me.Controls.Add(Me.lstLessons)
        Me.Controls.Add(Me.pnlTop)
        Me.Name = "frmStaffClassRegistration"
        Me.Text = "Class Registration"
        Me.pnlTop.ResumeLayout(False)
        Me.pnlTop.PerformLayout()
        CType(Me.dgvCodes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvAttend, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents lblDate As System.Windows.Forms.Label
    Friend WithEvents butFormFile As System.Windows.Forms.Button
    Friend WithEvents lstLessons As System.Windows.Forms.ListBox
    Friend WithEvents dgvCodes As System.Windows.Forms.DataGridView
    Friend WithEvents dgvAttend As System.Windows.Forms.DataGridView
End Class
