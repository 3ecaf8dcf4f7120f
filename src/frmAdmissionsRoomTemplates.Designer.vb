<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAdmissionsRoomTemplates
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
        Me.gbSchool = New System.Windows.Forms.GroupBox()
        Me.rbSGS = New System.Windows.Forms.RadioButton()
        Me.rbGHS = New System.Windows.Forms.RadioButton()
        Me.rbWCGS = New System.Windows.Forms.RadioButton()
        Me.rbWS = New System.Windows.Forms.RadioButton()
        Me.butView = New System.Windows.Forms.Button()
        Me.scTemplates = New System.Windows.Forms.SplitContainer()
        Me.lstRooms = New System.Windows.Forms.ListBox()
        Me.lblTemplate = New System.Windows.Forms.Label()
        Me.cmbTemplate = New System.Windows.Forms.ComboBox()
        Me.lstTemplates = New System.Windows.Forms.ListBox()
        Me.lblName = New System.Windows.Forms.Label()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.lblColumns = New System.Windows.Forms.Label()
        Me.udColumns = New System.Windows.Forms.NumericUpDown()
        Me.lblRows = New System.Windows.Forms.Label()
        Me.udRows = New System.Windows.Forms.NumericUpDown()
        Me.lblStartRow = New System.Windows.Forms.Label()
        Me.udStartRow = New System.Windows.Forms.NumericUpDown()
        Me.lblStartCol = New System.Windows.Forms.Label()
        Me.udStartCol = New System.Windows.Forms.NumericUpDown()
        Me.butTemplateAdd = New System.Windows.Forms.Button()
        Me.butTemplateSave = New System.Windows.Forms.Button()
        Me.butTemplateRemove = New System.Windows.Forms.Button()
        Me.pnlTop.SuspendLayout()
        Me.gbSchool.SuspendLayout()
        CType(Me.scTemplates, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.scTemplates.Panel1.SuspendLayout()
        Me.scTemplates.Panel2.SuspendLayout()
        Me.scTemplates.SuspendLayout()
        CType(Me.udColumns, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udRows, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udStartRow, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udStartCol, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlTop
        '
        Me.pnlTop.Controls.Add(Me.gbSchool)
        Me.pnlTop.Controls.Add(Me.butView)
        Me.pnlTop.BackColor = System.Drawing.Color.LightSteelBlue
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Size = New System.Drawing.Size(1000, 56)
        Me.pnlTop.TabIndex = 0
        Me.pnlTop.Name = "pnlTop"
        '
        'gbSchool
        '
        Me.gbSchool.Controls.Add(Me.rbSGS)
        Me.gbSchool.Controls.Add(Me.rbGHS)
        Me.gbSchool.Controls.Add(Me.rbWCGS)
        Me.gbSchool.Controls.Add(Me.rbWS)
        Me.gbSchool.Location = New System.Drawing.Point(4, 2)
        Me.gbSchool.Size = New System.Drawing.Size(330, 50)
        Me.gbSchool.TabIndex = 0
        Me.gbSchool.Text = "School"
        Me.gbSchool.Name = "gbSchool"
        '
        'rbSGS
        '
        Me.rbSGS.AutoSize = True
        Me.rbSGS.UseVisualStyleBackColor = True
        Me.rbSGS.Checked = True
        Me.rbSGS.Location = New System.Drawing.Point(10, 20)
        Me.rbSGS.Size = New System.Drawing.Size(55, 21)
        Me.rbSGS.TabIndex = 0
        Me.rbSGS.Text = "SGS"
        Me.rbSGS.Name = "rbSGS"
        '
        'rbGHS
        '
        Me.rbGHS.AutoSize = True
        Me.rbGHS.UseVisualStyleBackColor = True
        Me.rbGHS.Location = New System.Drawing.Point(85, 20)
        Me.rbGHS.Size = New System.Drawing.Size(57, 21)
        Me.rbGHS.TabIndex = 1
        Me.rbGHS.Text = "GHS"
        Me.rbGHS.Name = "rbGHS"
        '
        'rbWCGS
        '
        Me.rbWCGS.AutoSize = True
        Me.rbWCGS.UseVisualStyleBackColor = True
        Me.rbWCGS.Location = New System.Drawing.Point(160, 20)
        Me.rbWCGS.Size = New System.Drawing.Size(66, 21)
        Me.rbWCGS.TabIndex = 2
        Me.rbWCGS.Text = "WCGS"
        Me.rbWCGS.Name = "rbWCGS"
        '
        'rbWS
        '
        Me.rbWS.AutoSize = True
        Me.rbWS.UseVisualStyleBackColor = True
        Me.rbWS.Location = New System.Drawing.Point(250, 20)
        Me.rbWS.Size = New System.Drawing.Size(48, 21)
        Me.rbWS.TabIndex = 3
        Me.rbWS.Text = "WS"
        Me.rbWS.Name = "rbWS"
        '
        'butView
        '
        Me.butView.UseVisualStyleBackColor = True
        Me.butView.Location = New System.Drawing.Point(350, 14)
        Me.butView.Size = New System.Drawing.Size(200, 28)
        Me.butView.TabIndex = 1
        Me.butView.Text = "Show Templates Only"
        Me.butView.Name = "butView"
        '
        'scTemplates
        '
        Me.scTemplates.Panel1.Controls.Add(Me.lstRooms)
        Me.scTemplates.Panel1.Controls.Add(Me.lblTemplate)
        Me.scTemplates.Panel1.Controls.Add(Me.cmbTemplate)
        Me.scTemplates.Panel2.Controls.Add(Me.lstTemplates)
        Me.scTemplates.Panel2.Controls.Add(Me.lblName)
        Me.scTemplates.Panel2.Controls.Add(Me.txtName)
        Me.scTemplates.Panel2.Controls.Add(Me.lblColumns)
        Me.scTemplates.Panel2.Controls.Add(Me.udColumns)
        Me.scTemplates.Panel2.Controls.Add(Me.lblRows)
        Me.scTemplates.Panel2.Controls.Add(Me.udRows)
        Me.scTemplates.Panel2.Controls.Add(Me.lblStartRow)
        Me.scTemplates.Panel2.Controls.Add(Me.udStartRow)
        Me.scTemplates.Panel2.Controls.Add(Me.lblStartCol)
        Me.scTemplates.Panel2.Controls.Add(Me.udStartCol)
        Me.scTemplates.Panel2.Controls.Add(Me.butTemplateAdd)
        Me.scTemplates.Panel2.Controls.Add(Me.butTemplateSave)
        Me.scTemplates.Panel2.Controls.Add(Me.butTemplateRemove)
        Me.scTemplates.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scTemplates.Location = New System.Drawing.Point(0, 56)
        Me.scTemplates.Size = New System.Drawing.Size(1000, 544)
        Me.scTemplates.SplitterDistance = 450
        Me.scTemplates.TabIndex = 1
        Me.scTemplates.Name = "scTemplates"
        '
        'lstRooms
        '
        Me.lstRooms.FormattingEnabled = True
        Me.lstRooms.IntegralHeight = False
        Me.lstRooms.ItemHeight = 16
        Me.lstRooms.Dock = System.Windows.Forms.DockStyle.Left
        Me.lstRooms.Location = New System.Drawing.Point(0, 0)
        Me.lstRooms.Size = New System.Drawing.Size(200, 544)
        Me.lstRooms.TabIndex = 0
        Me.lstRooms.Name = "lstRooms"
        '
        'lblTemplate
        '
        Me.lblTemplate.AutoSize = True
        Me.lblTemplate.Location = New System.Drawing.Point(210, 10)
        Me.lblTemplate.Size = New System.Drawing.Size(66, 17)
        Me.lblTemplate.TabIndex = 1
        Me.lblTemplate.Text = "Template"
        Me.lblTemplate.Name = "lblTemplate"
        '
        'cmbTemplate
        '
        Me.cmbTemplate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTemplate.FormattingEnabled = True
        Me.cmbTemplate.Location = New System.Drawing.Point(210, 32)
        Me.cmbTemplate.Size = New System.Drawing.Size(220, 24)
        Me.cmbTemplate.TabIndex = 2
        Me.cmbTemplate.Name = "cmbTemplate"
        '
        'lstTemplates
        '
        Me.lstTemplates.FormattingEnabled = True
        Me.lstTemplates.IntegralHeight = False
        Me.lstTemplates.ItemHeight = 16
        Me.lstTemplates.Dock = System.Windows.Forms.DockStyle.Left
        Me.lstTemplates.Location = New System.Drawing.Point(0, 0)
        Me.lstTemplates.Size = New System.Drawing.Size(200, 544)
        Me.lstTemplates.TabIndex = 0
        Me.lstTemplates.Name = "lstTemplates"
        '
        'lblName
        '
        Me.lblName.AutoSize = True
        Me.lblName.Location = New System.Drawing.Point(210, 12)
        Me.lblName.Size = New System.Drawing.Size(45, 17)
        Me.lblName.TabIndex = 1
        Me.lblName.Text = "Name"
        Me.lblName.Name = "lblName"
        '
        'txtName
        '
        Me.txtName.Location = New System.Drawing.Point(300, 9)
        Me.txtName.Size = New System.Drawing.Size(220, 22)
        Me.txtName.TabIndex = 2
        Me.txtName.Name = "txtName"
        '
        'lblColumns
        '
        Me.lblColumns.AutoSize = True
        Me.lblColumns.Location = New System.Drawing.Point(210, 42)
        Me.lblColumns.Size = New System.Drawing.Size(62, 17)
        Me.lblColumns.TabIndex = 3
        Me.lblColumns.Text = "Columns"
        Me.lblColumns.Name = "lblColumns"
        '
        'udColumns
        '
        Me.udColumns.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.udColumns.Location = New System.Drawing.Point(300, 40)
        Me.udColumns.Size = New System.Drawing.Size(70, 22)
        Me.udColumns.TabIndex = 4
        Me.udColumns.Name = "udColumns"
        '
        'lblRows
        '
        Me.lblRows.AutoSize = True
        Me.lblRows.Location = New System.Drawing.Point(210, 72)
        Me.lblRows.Size = New System.Drawing.Size(42, 17)
        Me.lblRows.TabIndex = 5
        Me.lblRows.Text = "Rows"
        Me.lblRows.Name = "lblRows"
        '
        'udRows
        '
        Me.udRows.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.udRows.Location = New System.Drawing.Point(300, 70)
        Me.udRows.Size = New System.Drawing.Size(70, 22)
        Me.udRows.TabIndex = 6
        Me.udRows.Name = "udRows"
        '
        'lblStartRow
        '
        Me.lblStartRow.AutoSize = True
        Me.lblStartRow.Location = New System.Drawing.Point(210, 102)
        Me.lblStartRow.Size = New System.Drawing.Size(72, 17)
        Me.lblStartRow.TabIndex = 7
        Me.lblStartRow.Text = "Start Row"
        Me.lblStartRow.Name = "lblStartRow"
        '
        'udStartRow
        '
        Me.udStartRow.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.udStartRow.Location = New System.Drawing.Point(300, 100)
        Me.udStartRow.Size = New System.Drawing.Size(70, 22)
        Me.udStartRow.TabIndex = 8
        Me.udStartRow.Name = "udStartRow"
        '
        'lblStartCol
        '
        Me.lblStartCol.AutoSize = True
        Me.lblStartCol.Location = New System.Drawing.Point(210, 132)
        Me.lblStartCol.Size = New System.Drawing.Size(70, 17)
        Me.lblStartCol.TabIndex = 9
        Me.lblStartCol.Text = "Start Col"
        Me.lblStartCol.Name = "lblStartCol"
        '
        'udStartCol
        '
        Me.udStartCol.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.udStartCol.Location = New System.Drawing.Point(300, 130)
        Me.udStartCol.Size = New System.Drawing.Size(70, 22)
        Me.udStartCol.TabIndex = 10
        Me.udStartCol.Name = "udStartCol"
        '
        'butTemplateAdd
        '
        Me.butTemplateAdd.UseVisualStyleBackColor = True
        Me.butTemplateAdd.Location = New System.Drawing.Point(210, 170)
        Me.butTemplateAdd.Size = New System.Drawing.Size(100, 28)
        Me.butTemplateAdd.TabIndex = 11
        Me.butTemplateAdd.Text = "Add"
        Me.butTemplateAdd.Name = "butTemplateAdd"
        '
        'butTemplateSave
        '
        Me.butTemplateSave.UseVisualStyleBackColor = True
        Me.butTemplateSave.Location = New System.Drawing.Point(315, 170)
        Me.butTemplateSave.Size = New System.Drawing.Size(100, 28)
        Me.butTemplateSave.TabIndex = 12
        Me.butTemplateSave.Text = "Save"
        Me.butTemplateSave.Name = "butTemplateSave"
        '
        'butTemplateRemove
        '
        Me.butTemplateRemove.UseVisualStyleBackColor = True
        Me.butTemplateRemove.Location = New System.Drawing.Point(420, 170)
        Me.butTemplateRemove.Size = New System.Drawing.Size(100, 28)
        Me.butTemplateRemove.TabIndex = 13
        Me.butTemplateRemove.Text = "Remove"
        Me.butTemplateRemove.Name = "butTemplateRemove"
        '
        'frmAdmissionsRoomTemplates
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1000, 600)
        Me.ControlBox = False
        Me.Controls.Add(Me.scTemplates)
        Me.Controls.Add(Me.pnlTop)
        Me.Name = "frmAdmissionsRoomTemplates"
        Me.Text = "Room Templates"
        Me.pnlTop.ResumeLayout(False)
        Me.pnlTop.PerformLayout()
        Me.gbSchool.ResumeLayout(False)
        Me.gbSchool.PerformLayout()
        Me.scTemplates.Panel1.ResumeLayout(False)
        Me.scTemplates.Panel1.PerformLayout()
        Me.scTemplates.Panel2.ResumeLayout(False)
        Me.scTemplates.Panel2.PerformLayout()
        CType(Me.scTemplates, System.ComponentModel.ISupportInitialize).EndInit()
        Me.scTemplates.ResumeLayout(False)
        CType(Me.udColumns, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udRows, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udStartRow, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udStartCol, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents gbSchool As System.Windows.Forms.GroupBox
    Friend WithEvents rbSGS As System.Windows.Forms.RadioButton
    Friend WithEvents rbGHS As System.Windows.Forms.RadioButton
    Friend WithEvents rbWCGS As System.Windows.Forms.RadioButton
    Friend WithEvents rbWS As System.Windows.Forms.RadioButton
    Friend WithEvents butView As System.Windows.Forms.Button
    Friend WithEvents scTemplates As System.Windows.Forms.SplitContainer
    Friend WithEvents lstRooms As System.Windows.Forms.ListBox
    Friend WithEvents lblTemplate As System.Windows.Forms.Label
    Friend WithEvents cmbTemplate As System.Windows.Forms.ComboBox
    Friend WithEvents lstTemplates As System.Windows.Forms.ListBox
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents lblColumns As System.Windows.Forms.Label
    Friend WithEvents udColumns As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblRows As System.Windows.Forms.Label
    Friend WithEvents udRows As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblStartRow As System.Windows.Forms.Label
    Friend WithEvents udStartRow As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblStartCol As System.Windows.Forms.Label
    Friend WithEvents udStartCol As System.Windows.Forms.NumericUpDown
    Friend WithEvents butTemplateAdd As System.Windows.Forms.Button
    Friend WithEvents butTemplateSave As System.Windows.Forms.Button
    Friend WithEvents butTemplateRemove As System.Windows.Forms.Button
End Class
