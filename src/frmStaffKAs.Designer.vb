<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStaffKAs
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
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Title1 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Dim ChartArea2 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.lblDescription = New System.Windows.Forms.Label()
        Me.cmbClass = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pnlCharts = New System.Windows.Forms.Panel()
        Me.chtSubjects = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.chtStudent = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.dgvKA = New System.Windows.Forms.DataGridView()
        Me.pnlTop.SuspendLayout()
        Me.pnlCharts.SuspendLayout()
        CType(Me.chtSubjects, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chtStudent, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvKA, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlTop
        '
        Me.pnlTop.BackColor = System.Drawing.Color.LightSteelBlue
        Me.pnlTop.Controls.Add(Me.lblDescription)
        Me.pnlTop.Controls.Add(Me.cmbClass)
        Me.pnlTop.Controls.Add(Me.Label1)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(1200, 40)
        Me.pnlTop.TabIndex = 0
        '
        'lblDescription
        '
        Me.lblDescription.AutoSize = True
        Me.lblDescription.Location = New System.Drawing.Point(260, 12)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(0, 17)
        Me.lblDescription.TabIndex = 2
        '
        'cmbClass
        '
        Me.cmbClass.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbClass.FormattingEnabled = True
        Me.cmbClass.Location = New System.Drawing.Point(60, 8)
        Me.cmbClass.Name = "cmbClass"
        Me.cmbClass.Size = New System.Drawing.Size(180, 24)
        Me.cmbClass.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(42, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Class"
        '
        'pnlCharts
        '
        Me.pnlCharts.Controls.Add(Me.chtSubjects)
        Me.pnlCharts.Controls.Add(Me.chtStudent)
        Me.pnlCharts.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlCharts.Location = New System.Drawing.Point(750, 40)
        Me.pnlCharts.Name = "pnlCharts"
        Me.pnlCharts.Size = New System.Drawing.Size(450, 660)
        Me.pnlCharts.TabIndex = 2
        '
        'chtSubjects
        '
        ChartArea2.Name = "ChartArea1"
        Me.chtSubjects.ChartAreas.Add(ChartArea2)
        Me.chtSubjects.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chtSubjects.Location = New System.Drawing.Point(0, 330)
        Me.chtSubjects.Name = "chtSubjects"
        Me.chtSubjects.Size = New System.Drawing.Size(450, 330)
        Me.chtSubjects.TabIndex = 1
        '
        'chtStudent
        '
        ChartArea1.Name = "ChartArea1"
        Me.chtStudent.ChartAreas.Add(ChartArea1)
        Me.chtStudent.Dock = System.Windows.Forms.DockStyle.Top
        Me.chtStudent.Location = New System.Drawing.Point(0, 0)
        Me.chtStudent.Name = "chtStudent"
        Me.chtStudent.Size = New System.Drawing.Size(450, 330)
        Me.chtStudent.TabIndex = 0
        Title1.Name = "Title1"
        Me.chtStudent.Titles.Add(Title1)
        '
        'dgvKA
        '
        Me.dgvKA.AllowUserToAddRows = False
        Me.dgvKA.AllowUserToDeleteRows = False
        Me.dgvKA.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.dgvKA.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvKA.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvKA.Location = New System.Drawing.Point(0, 40)
        Me.dgvKA.Name = "dgvKA"
        Me.dgvKA.RowHeadersVisible = False
        Me.dgvKA.Size = New System.Drawing.Size(750, 660)
        Me.dgvKA.TabIndex = 1
        '
        'frmStaffKAs
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1200, 700)
        Me.ControlBox = False
        Me.Controls.Add(Me.dgvKA)
        Me.Controls.Add(Me.pnlCharts)
        Me.Controls.Add(Me.pnlTop)
        Me.Name = "frmStaffKAs"
        Me.Text = "Key Assessments"
        Me.pnlTop.ResumeLayout(False)
        Me.pnlTop.PerformLayout()
        Me.pnlCharts.ResumeLayout(False)
        CType(Me.chtSubjects, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chtStudent, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvKA, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbClass As System.Windows.Forms.ComboBox
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents pnlCharts As System.Windows.Forms.Panel
    Friend WithEvents chtStudent As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents chtSubjects As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents dgvKA As System.Windows.Forms.DataGridView
End Class
