<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSetupCTFExport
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
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.clbKS = New System.Windows.Forms.CheckedListBox()
        Me.dgvKS = New System.Windows.Forms.DataGridView()
        Me.dgvSEN = New System.Windows.Forms.DataGridView()
        Me.dgvStudent = New System.Windows.Forms.DataGridView()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbSchool = New System.Windows.Forms.ComboBox()
        Me.cmbLA = New System.Windows.Forms.ComboBox()
        Me.butCTF = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.UcStudents = New EvbeTo.ucStudentSearch()
        Me.GroupBox1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.dgvKS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvSEN, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvStudent, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.TableLayoutPanel1)
        Me.GroupBox1.Controls.Add(Me.cmbSchool)
        Me.GroupBox1.Controls.Add(Me.cmbLA)
        Me.GroupBox1.Controls.Add(Me.butCTF)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Location = New System.Drawing.Point(236, 5)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(575, 595)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "CTF Export"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 15.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 35.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.clbKS, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.dgvKS, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.dgvSEN, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.dgvStudent, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(7, 19)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 107.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 159.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(562, 492)
        Me.TableLayoutPanel1.TabIndex = 6
        '
        'clbKS
        '
        Me.clbKS.Dock = System.Windows.Forms.DockStyle.Fill
        Me.clbKS.FormattingEnabled = True
        Me.clbKS.Items.AddRange(New Object() {"KS1", "KS2", "KS3", "KS4"})
        Me.clbKS.Location = New System.Drawing.Point(3, 3)
        Me.clbKS.Name = "clbKS"
        Me.TableLayoutPanel1.SetRowSpan(Me.clbKS, 2)
        Me.clbKS.Size = New System.Drawing.Size(78, 121)
        Me.clbKS.TabIndex = 1
        '
        'dgvKS
        '
        Me.dgvKS.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.TableLayoutPanel1.SetColumnSpan(Me.dgvKS, 2)
        Me.dgvKS.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvKS.Location = New System.Drawing.Point(87, 23)
        Me.dgvKS.Name = "dgvKS"
        Me.dgvKS.Size = New System.Drawing.Size(472, 101)
        Me.dgvKS.TabIndex = 3
        '
        'dgvSEN
        '
        Me.dgvSEN.AllowUserToAddRows = False
        Me.dgvSEN.AllowUserToDeleteRows = False
        Me.dgvSEN.AllowUserToOrderColumns = True
        Me.dgvSEN.AllowUserToResizeColumns = False
        Me.dgvSEN.AllowUserToResizeRows = False
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.FromArgb(240, 240, 240)
        Me.dgvSEN.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle6
        Me.dgvSEN.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvSEN.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvSEN.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvSEN.ColumnHeadersVisible = False
        Me.dgvSEN.Location = New System.Drawing.Point(283, 130)
        Me.dgvSEN.Name = "dgvSEN"
        Me.dgvSEN.RowHeadersVisible = False
        Me.dgvSEN.Size = New System.Drawing.Size(276, 359)
        Me.dgvSEN.TabIndex = 3
        '
        'dgvStudent
        '
        Me.dgvStudent.AllowUserToAddRows = False
        Me.dgvStudent.AllowUserToDeleteRows = False
        Me.dgvStudent.AllowUserToResizeColumns = False
        Me.dgvStudent.AllowUserToResizeRows = False
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.FromArgb(240, 240, 240)
        Me.dgvStudent.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle7
        Me.dgvStudent.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvStudent.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvStudent.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvStudent.ColumnHeadersVisible = False
        Me.TableLayoutPanel1.SetColumnSpan(Me.dgvStudent, 2)
        Me.dgvStudent.Location = New System.Drawing.Point(3, 130)
        Me.dgvStudent.Name = "dgvStudent"
        Me.dgvStudent.RowHeadersVisible = False
        Me.dgvStudent.Size = New System.Drawing.Size(274, 359)
        Me.dgvStudent.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(87, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(120, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Key Stage Assessments"
        '
        'cmbSchool
        '
        Me.cmbSchool.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmbSchool.Enabled = False
        Me.cmbSchool.FormattingEnabled = True
        Me.cmbSchool.Location = New System.Drawing.Point(240, 536)
        Me.cmbSchool.Name = "cmbSchool"
        Me.cmbSchool.Size = New System.Drawing.Size(227, 21)
        Me.cmbSchool.TabIndex = 5
        '
        'cmbLA
        '
        Me.cmbLA.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmbLA.FormattingEnabled = True
        Me.cmbLA.Location = New System.Drawing.Point(7, 536)
        Me.cmbLA.Name = "cmbLA"
        Me.cmbLA.Size = New System.Drawing.Size(227, 21)
        Me.cmbLA.TabIndex = 5
        '
        'butCTF
        '
        Me.butCTF.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.butCTF.Location = New System.Drawing.Point(6, 564)
        Me.butCTF.Name = "butCTF"
        Me.butCTF.Size = New System.Drawing.Size(228, 24)
        Me.butCTF.TabIndex = 4
        Me.butCTF.Text = "Transfer Students"
        Me.butCTF.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(292, 127)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(64, 13)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "SEN Details"
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(237, 514)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(96, 13)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "Destination School"
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 514)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(133, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Destination Local Authority"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(4, 127)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(79, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "General Details"
        '
        'UcStudents
        '
        Me.UcStudents.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.UcStudents.Location = New System.Drawing.Point(3, 5)
        Me.UcStudents.Name = "UcStudents"
        Me.UcStudents.Size = New System.Drawing.Size(227, 595)
        Me.UcStudents.TabIndex = 2
        '
        'frmSetupCTFExport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(813, 605)
        Me.ControlBox = False
        Me.Controls.Add(Me.UcStudents)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "frmSetupCTFExport"
        Me.Text = "Export CTF Files"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.dgvKS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvSEN, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvStudent, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents clbKS As System.Windows.Forms.CheckedListBox
    Friend WithEvents dgvKS As System.Windows.Forms.DataGridView
    Friend WithEvents butCTF As System.Windows.Forms.Button
    Friend WithEvents cmbLA As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents dgvSEN As System.Windows.Forms.DataGridView
    Friend WithEvents dgvStudent As System.Windows.Forms.DataGridView
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents UcStudents As EvbeTo.ucStudentSearch
    Friend WithEvents cmbSchool As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
End Class
