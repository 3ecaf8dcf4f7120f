<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPastoralCFC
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
        Me.dgvCFC = New System.Windows.Forms.DataGridView
        Me.cmbYear = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmbSurname = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.chkHideResolved = New System.Windows.Forms.CheckBox
        CType(Me.dgvCFC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgvCFC
        '
        Me.dgvCFC.AllowUserToAddRows = False
        Me.dgvCFC.AllowUserToDeleteRows = False
        Me.dgvCFC.AllowUserToResizeRows = False
        Me.dgvCFC.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvCFC.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvCFC.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCellsExceptHeaders
        Me.dgvCFC.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvCFC.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvCFC.Location = New System.Drawing.Point(15, 50)
        Me.dgvCFC.Name = "dgvCFC"
        Me.dgvCFC.RowTemplate.Height = 24
        Me.dgvCFC.Size = New System.Drawing.Size(1192, 710)
        Me.dgvCFC.TabIndex = 0
        '
        'cmbYear
        '
        Me.cmbYear.FormattingEnabled = True
        Me.cmbYear.Location = New System.Drawing.Point(85, 15)
        Me.cmbYear.Name = "cmbYear"
        Me.cmbYear.Size = New System.Drawing.Size(69, 28)
        Me.cmbYear.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(17, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(45, 20)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Year"
        '
        'cmbSurname
        '
        Me.cmbSurname.FormattingEnabled = True
        Me.cmbSurname.Location = New System.Drawing.Point(275, 15)
        Me.cmbSurname.Name = "cmbSurname"
        Me.cmbSurname.Size = New System.Drawing.Size(254, 28)
        Me.cmbSurname.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(171, 18)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(87, 20)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Surname"
        '
        'chkHideResolved
        '
        Me.chkHideResolved.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkHideResolved.AutoSize = True
        Me.chkHideResolved.Checked = True
        Me.chkHideResolved.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkHideResolved.Location = New System.Drawing.Point(1005, 18)
        Me.chkHideResolved.Name = "chkHideResolved"
        Me.chkHideResolved.Size = New System.Drawing.Size(202, 24)
        Me.chkHideResolved.TabIndex = 3
        Me.chkHideResolved.Text = "Hide Resolved CFCs"
        Me.chkHideResolved.UseVisualStyleBackColor = True
        '
        'frmPastoralCFC
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1223, 784)
        Me.ControlBox = False
        Me.Controls.Add(Me.chkHideResolved)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmbSurname)
        Me.Controls.Add(Me.cmbYear)
        Me.Controls.Add(Me.dgvCFC)
        Me.Font = New System.Drawing.Font("Verdana", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "frmPastoralCFC"
        Me.Text = "Causes for Concern"
        CType(Me.dgvCFC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgvCFC As System.Windows.Forms.DataGridView
    Friend WithEvents cmbYear As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbSurname As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents chkHideResolved As System.Windows.Forms.CheckBox
End Class
