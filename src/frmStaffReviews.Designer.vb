<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStaffReviews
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
        Me.lblReview = New System.Windows.Forms.Label()
        Me.lblDescription = New System.Windows.Forms.Label()
        Me.lstClass = New System.Windows.Forms.ListBox()
        Me.dgvReviews = New System.Windows.Forms.DataGridView()
        Me.pnlTop.SuspendLayout()
        CType(Me.dgvReviews, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlTop
        '
        Me.pnlTop.Controls.Add(Me.lblReview)
        Me.pnlTop.Controls.Add(Me.lblDescription)
        Me.pnlTop.BackColor = System.Drawing.Color.LightSteelBlue
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Size = New System.Drawing.Size(1200, 48)
        Me.pnlTop.TabIndex = 0
        Me.pnlTop.Name = "pnlTop"
        '
        'lblReview
        '
        Me.lblReview.AutoSize = True
        Me.lblReview.Font = New System.Drawing.Font("Verdana", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblReview.Location = New System.Drawing.Point(8, 4)
        Me.lblReview.Size = New System.Drawing.Size(0, 17)
        Me.lblReview.TabIndex = 0
        Me.lblReview.Name = "lblReview"
        '
        'lblDescription
        '
        Me.lblDescription.AutoSize = True
        Me.lblDescription.Location = New System.Drawing.Point(8, 26)
        Me.lblDescription.Size = New System.Drawing.Size(0, 17)
        Me.lblDescription.TabIndex = 1
        Me.lblDescription.Name = "lblDescription"
        '
        'lstClass
        '
        Me.lstClass.FormattingEnabled = True
        Me.lstClass.IntegralHeight = False
        Me.lstClass.ItemHeight = 16
        Me.lstClass.Dock = System.Windows.Forms.DockStyle.Left
        Me.lstClass.Location = New System.Drawing.Point(0, 48)
        Me.lstClass.Size = New System.Drawing.Size(200, 652)
        Me.lstClass.TabIndex = 1
        Me.lstClass.Name = "lstClass"
        '
        'dgvReviews
        '
        Me.dgvReviews.AllowUserToAddRows = False
        Me.dgvReviews.AllowUserToDeleteRows = False
        Me.dgvReviews.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.dgvReviews.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvReviews.RowHeadersVisible = False
        Me.dgvReviews.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvReviews.Location = New System.Drawing.Point(200, 48)
        Me.dgvReviews.Size = New System.Drawing.Size(1000, 652)
        Me.dgvReviews.TabIndex = 2
        Me.dgvReviews.Name = "dgvReviews"
        '
        'frmStaffReviews
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1200, 700)
        Me.ControlBox = False
        Me.Controls.Add(Me.dgvReviews)
        Me.Controls.Add(Me.lstClass)
        Me.Controls.Add(Me.pnlTop)
        Me.Name = "frmStaffReviews"
        Me.Text = "Staff Reviews"
        Me.pnlTop.ResumeLayout(False)
        Me.pnlTop.PerformLayout()
        CType(Me.dgvReviews, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents lblReview As System.Windows.Forms.Label
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents lstClass As System.Windows.Forms.ListBox
    Friend WithEvents dgvReviews As System.Windows.Forms.DataGridView
End Class
