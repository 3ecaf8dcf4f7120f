<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAdminAssignClasses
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.butDisplay = New System.Windows.Forms.Button
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.rbClassSubject = New System.Windows.Forms.RadioButton
        Me.rbClassYear = New System.Windows.Forms.RadioButton
        Me.dgvAssign = New System.Windows.Forms.DataGridView
        Me.lblCount = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.rbYear = New System.Windows.Forms.RadioButton
        Me.rbForm = New System.Windows.Forms.RadioButton
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.butAll = New System.Windows.Forms.Button
        Me.butInvert = New System.Windows.Forms.Button
        Me.butNone = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtFilter = New System.Windows.Forms.TextBox
        Me.clbYears = New System.Windows.Forms.CheckedListBox
        Me.clbClasses = New System.Windows.Forms.CheckedListBox
        Me.tvStudents = New System.Windows.Forms.TreeView
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.cmbMaster = New System.Windows.Forms.ComboBox
        Me.rbMatched = New System.Windows.Forms.RadioButton
        Me.rbExclusive = New System.Windows.Forms.RadioButton
        Me.butSave = New System.Windows.Forms.Button
        Me.pbrProcessing = New System.Windows.Forms.ProgressBar
        Me.lblProcessing = New System.Windows.Forms.Label
        Me.rbUnmatched = New System.Windows.Forms.RadioButton
        Me.GroupBox3.SuspendLayout()
        CType(Me.dgvAssign, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'butDisplay
        '
        Me.butDisplay.Location = New System.Drawing.Point(672, 7)
        Me.butDisplay.Margin = New System.Windows.Forms.Padding(4)
        Me.butDisplay.Name = "butDisplay"
        Me.butDisplay.Size = New System.Drawing.Size(73, 44)
        Me.butDisplay.TabIndex = 9
        Me.butDisplay.Text = "Display"
        Me.butDisplay.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.rbClassSubject)
        Me.GroupBox3.Controls.Add(Me.rbClassYear)
        Me.GroupBox3.Location = New System.Drawing.Point(464, 55)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox3.Size = New System.Drawing.Size(200, 76)
        Me.GroupBox3.TabIndex = 6
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Sort Classes ..."
        '
        'rbClassSubject
        '
        Me.rbClassSubject.AutoSize = True
        Me.rbClassSubject.Location = New System.Drawing.Point(9, 48)
        Me.rbClassSubject.Margin = New System.Windows.Forms.Padding(4)
        Me.rbClassSubject.Name = "rbClassSubject"
        Me.rbClassSubject.Size = New System.Drawing.Size(76, 17)
        Me.rbClassSubject.TabIndex = 1
        Me.rbClassSubject.Text = "By Subject"
        Me.rbClassSubject.UseVisualStyleBackColor = True
        '
        'rbClassYear
        '
        Me.rbClassYear.AutoSize = True
        Me.rbClassYear.Checked = True
        Me.rbClassYear.Location = New System.Drawing.Point(9, 22)
        Me.rbClassYear.Margin = New System.Windows.Forms.Padding(4)
        Me.rbClassYear.Name = "rbClassYear"
        Me.rbClassYear.Size = New System.Drawing.Size(62, 17)
        Me.rbClassYear.TabIndex = 0
        Me.rbClassYear.TabStop = True
        Me.rbClassYear.Text = "By Year"
        Me.rbClassYear.UseVisualStyleBackColor = True
        '
        'dgvAssign
        '
        Me.dgvAssign.AllowUserToAddRows = False
        Me.dgvAssign.AllowUserToDeleteRows = False
        Me.dgvAssign.AllowUserToResizeColumns = False
        Me.dgvAssign.AllowUserToResizeRows = False
        Me.dgvAssign.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.BottomCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.Padding = New System.Windows.Forms.Padding(2)
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvAssign.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvAssign.Location = New System.Drawing.Point(672, 55)
        Me.dgvAssign.Margin = New System.Windows.Forms.Padding(4)
        Me.dgvAssign.Name = "dgvAssign"
        Me.dgvAssign.Size = New System.Drawing.Size(721, 759)
        Me.dgvAssign.TabIndex = 10
        '
        'lblCount
        '
        Me.lblCount.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblCount.AutoSize = True
        Me.lblCount.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.lblCount.Location = New System.Drawing.Point(11, 791)
        Me.lblCount.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblCount.Name = "lblCount"
        Me.lblCount.Size = New System.Drawing.Size(121, 13)
        Me.lblCount.TabIndex = 13
        Me.lblCount.Text = "0 Students Selected"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.rbYear)
        Me.GroupBox2.Controls.Add(Me.rbForm)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 0)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Size = New System.Drawing.Size(341, 52)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Sort Students ..."
        '
        'rbYear
        '
        Me.rbYear.AutoSize = True
        Me.rbYear.Location = New System.Drawing.Point(173, 21)
        Me.rbYear.Margin = New System.Windows.Forms.Padding(4)
        Me.rbYear.Name = "rbYear"
        Me.rbYear.Size = New System.Drawing.Size(62, 17)
        Me.rbYear.TabIndex = 0
        Me.rbYear.Text = "By Year"
        Me.rbYear.UseVisualStyleBackColor = True
        '
        'rbForm
        '
        Me.rbForm.AutoSize = True
        Me.rbForm.Checked = True
        Me.rbForm.Location = New System.Drawing.Point(8, 21)
        Me.rbForm.Margin = New System.Windows.Forms.Padding(4)
        Me.rbForm.Name = "rbForm"
        Me.rbForm.Size = New System.Drawing.Size(95, 17)
        Me.rbForm.TabIndex = 0
        Me.rbForm.TabStop = True
        Me.rbForm.Text = "By Form Group"
        Me.rbForm.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.butAll)
        Me.GroupBox1.Controls.Add(Me.butInvert)
        Me.GroupBox1.Controls.Add(Me.butNone)
        Me.GroupBox1.Location = New System.Drawing.Point(464, 139)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Size = New System.Drawing.Size(200, 55)
        Me.GroupBox1.TabIndex = 7
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Select"
        '
        'butAll
        '
        Me.butAll.Location = New System.Drawing.Point(139, 23)
        Me.butAll.Margin = New System.Windows.Forms.Padding(4)
        Me.butAll.Name = "butAll"
        Me.butAll.Size = New System.Drawing.Size(53, 26)
        Me.butAll.TabIndex = 2
        Me.butAll.Text = "All"
        Me.butAll.UseVisualStyleBackColor = True
        '
        'butInvert
        '
        Me.butInvert.Location = New System.Drawing.Point(73, 23)
        Me.butInvert.Margin = New System.Windows.Forms.Padding(4)
        Me.butInvert.Name = "butInvert"
        Me.butInvert.Size = New System.Drawing.Size(57, 26)
        Me.butInvert.TabIndex = 1
        Me.butInvert.Text = "Invert"
        Me.butInvert.UseVisualStyleBackColor = True
        '
        'butNone
        '
        Me.butNone.Location = New System.Drawing.Point(8, 23)
        Me.butNone.Margin = New System.Windows.Forms.Padding(4)
        Me.butNone.Name = "butNone"
        Me.butNone.Size = New System.Drawing.Size(57, 26)
        Me.butNone.TabIndex = 0
        Me.butNone.Text = "None"
        Me.butNone.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(460, 0)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(66, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Search Filter"
        '
        'txtFilter
        '
        Me.txtFilter.Location = New System.Drawing.Point(464, 27)
        Me.txtFilter.Margin = New System.Windows.Forms.Padding(4)
        Me.txtFilter.Name = "txtFilter"
        Me.txtFilter.Size = New System.Drawing.Size(199, 20)
        Me.txtFilter.TabIndex = 5
        '
        'clbYears
        '
        Me.clbYears.CheckOnClick = True
        Me.clbYears.FormattingEnabled = True
        Me.clbYears.IntegralHeight = False
        Me.clbYears.Location = New System.Drawing.Point(357, 7)
        Me.clbYears.Margin = New System.Windows.Forms.Padding(4)
        Me.clbYears.Name = "clbYears"
        Me.clbYears.Size = New System.Drawing.Size(97, 186)
        Me.clbYears.TabIndex = 3
        '
        'clbClasses
        '
        Me.clbClasses.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.clbClasses.CheckOnClick = True
        Me.clbClasses.FormattingEnabled = True
        Me.clbClasses.IntegralHeight = False
        Me.clbClasses.Location = New System.Drawing.Point(357, 202)
        Me.clbClasses.Margin = New System.Windows.Forms.Padding(4)
        Me.clbClasses.Name = "clbClasses"
        Me.clbClasses.Size = New System.Drawing.Size(305, 579)
        Me.clbClasses.TabIndex = 8
        '
        'tvStudents
        '
        Me.tvStudents.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tvStudents.CheckBoxes = True
        Me.tvStudents.HideSelection = False
        Me.tvStudents.HotTracking = True
        Me.tvStudents.Location = New System.Drawing.Point(8, 55)
        Me.tvStudents.Margin = New System.Windows.Forms.Padding(4)
        Me.tvStudents.Name = "tvStudents"
        Me.tvStudents.Size = New System.Drawing.Size(340, 725)
        Me.tvStudents.TabIndex = 2
        '
        'GroupBox4
        '
        Me.GroupBox4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox4.Controls.Add(Me.cmbMaster)
        Me.GroupBox4.Controls.Add(Me.rbUnmatched)
        Me.GroupBox4.Controls.Add(Me.rbMatched)
        Me.GroupBox4.Controls.Add(Me.rbExclusive)
        Me.GroupBox4.Location = New System.Drawing.Point(753, 0)
        Me.GroupBox4.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox4.Size = New System.Drawing.Size(559, 52)
        Me.GroupBox4.TabIndex = 11
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Class Links"
        '
        'cmbMaster
        '
        Me.cmbMaster.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbMaster.FormattingEnabled = True
        Me.cmbMaster.Location = New System.Drawing.Point(354, 20)
        Me.cmbMaster.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbMaster.Name = "cmbMaster"
        Me.cmbMaster.Size = New System.Drawing.Size(185, 21)
        Me.cmbMaster.TabIndex = 2
        Me.cmbMaster.Visible = False
        '
        'rbMatched
        '
        Me.rbMatched.AutoSize = True
        Me.rbMatched.Location = New System.Drawing.Point(255, 21)
        Me.rbMatched.Margin = New System.Windows.Forms.Padding(4)
        Me.rbMatched.Name = "rbMatched"
        Me.rbMatched.Size = New System.Drawing.Size(91, 17)
        Me.rbMatched.TabIndex = 1
        Me.rbMatched.Text = "Matched to ..."
        Me.rbMatched.UseVisualStyleBackColor = True
        '
        'rbExclusive
        '
        Me.rbExclusive.AutoSize = True
        Me.rbExclusive.Location = New System.Drawing.Point(111, 21)
        Me.rbExclusive.Margin = New System.Windows.Forms.Padding(4)
        Me.rbExclusive.Name = "rbExclusive"
        Me.rbExclusive.Size = New System.Drawing.Size(112, 17)
        Me.rbExclusive.TabIndex = 0
        Me.rbExclusive.Text = "Mutually Exclusive"
        Me.rbExclusive.UseVisualStyleBackColor = True
        '
        'butSave
        '
        Me.butSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butSave.Location = New System.Drawing.Point(1320, 7)
        Me.butSave.Margin = New System.Windows.Forms.Padding(4)
        Me.butSave.Name = "butSave"
        Me.butSave.Size = New System.Drawing.Size(73, 44)
        Me.butSave.TabIndex = 12
        Me.butSave.Text = "Process"
        Me.butSave.UseVisualStyleBackColor = True
        '
        'pbrProcessing
        '
        Me.pbrProcessing.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pbrProcessing.Location = New System.Drawing.Point(357, 791)
        Me.pbrProcessing.Margin = New System.Windows.Forms.Padding(4)
        Me.pbrProcessing.Name = "pbrProcessing"
        Me.pbrProcessing.Size = New System.Drawing.Size(307, 16)
        Me.pbrProcessing.TabIndex = 1
        Me.pbrProcessing.Visible = False
        '
        'lblProcessing
        '
        Me.lblProcessing.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblProcessing.BackColor = System.Drawing.Color.Transparent
        Me.lblProcessing.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.lblProcessing.Location = New System.Drawing.Point(257, 789)
        Me.lblProcessing.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblProcessing.Name = "lblProcessing"
        Me.lblProcessing.Size = New System.Drawing.Size(92, 18)
        Me.lblProcessing.TabIndex = 14
        Me.lblProcessing.Text = "Processing"
        Me.lblProcessing.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblProcessing.Visible = False
        '
        'rbUnmatched
        '
        Me.rbUnmatched.AutoSize = True
        Me.rbUnmatched.Checked = True
        Me.rbUnmatched.Location = New System.Drawing.Point(14, 21)
        Me.rbUnmatched.Margin = New System.Windows.Forms.Padding(4)
        Me.rbUnmatched.Name = "rbUnmatched"
        Me.rbUnmatched.Size = New System.Drawing.Size(80, 17)
        Me.rbUnmatched.TabIndex = 1
        Me.rbUnmatched.TabStop = True
        Me.rbUnmatched.Text = "Unmatched"
        Me.rbUnmatched.UseVisualStyleBackColor = True
        '
        'frmAdminAssignClasses
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1396, 817)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblProcessing)
        Me.Controls.Add(Me.pbrProcessing)
        Me.Controls.Add(Me.butSave)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.butDisplay)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.dgvAssign)
        Me.Controls.Add(Me.lblCount)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtFilter)
        Me.Controls.Add(Me.clbYears)
        Me.Controls.Add(Me.tvStudents)
        Me.Controls.Add(Me.clbClasses)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmAdminAssignClasses"
        Me.Text = "Assign Classes to Students"
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.dgvAssign, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tvStudents As System.Windows.Forms.TreeView
    Friend WithEvents clbClasses As System.Windows.Forms.CheckedListBox
    Friend WithEvents clbYears As System.Windows.Forms.CheckedListBox
    Friend WithEvents txtFilter As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents butNone As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents butAll As System.Windows.Forms.Button
    Friend WithEvents butInvert As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents rbYear As System.Windows.Forms.RadioButton
    Friend WithEvents rbForm As System.Windows.Forms.RadioButton
    Friend WithEvents lblCount As System.Windows.Forms.Label
    Friend WithEvents dgvAssign As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents rbClassSubject As System.Windows.Forms.RadioButton
    Friend WithEvents rbClassYear As System.Windows.Forms.RadioButton
    Friend WithEvents butDisplay As System.Windows.Forms.Button
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbMaster As System.Windows.Forms.ComboBox
    Friend WithEvents rbMatched As System.Windows.Forms.RadioButton
    Friend WithEvents rbExclusive As System.Windows.Forms.RadioButton
    Friend WithEvents butSave As System.Windows.Forms.Button
    Friend WithEvents pbrProcessing As System.Windows.Forms.ProgressBar
    Friend WithEvents lblProcessing As System.Windows.Forms.Label
    Friend WithEvents rbUnmatched As System.Windows.Forms.RadioButton
End Class
