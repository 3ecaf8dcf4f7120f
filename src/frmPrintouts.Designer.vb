<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrintouts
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
        Dim TreeNode4 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Y7")
        Dim TreeNode5 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Y8")
        Dim TreeNode6 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Y9")
        Dim TreeNode7 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Y10")
        Dim TreeNode8 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Y11")
        Dim TreeNode9 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Y12")
        Dim TreeNode10 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Y13")
        Dim TreeNode11 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Students", New System.Windows.Forms.TreeNode() {TreeNode4, TreeNode5, TreeNode6, TreeNode7, TreeNode8, TreeNode9, TreeNode10})
        Me.bwHTRs = New System.ComponentModel.BackgroundWorker()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.tvwStudents = New System.Windows.Forms.TreeView()
        Me.tbcPrintouts = New System.Windows.Forms.TabControl()
        Me.tbOffice = New System.Windows.Forms.TabPage()
        Me.gbAbsence = New System.Windows.Forms.GroupBox()
        Me.butSelectAll = New System.Windows.Forms.Button()
        Me.butSelectInvert = New System.Windows.Forms.Button()
        Me.butSelectNone = New System.Windows.Forms.Button()
        Me.butAbsenceSend = New System.Windows.Forms.Button()
        Me.txtAbsence = New System.Windows.Forms.TextBox()
        Me.clbAbsence = New System.Windows.Forms.CheckedListBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cmbRound = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.butAnalysis = New System.Windows.Forms.Button()
        Me.txtRound = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.chkMissing = New System.Windows.Forms.CheckBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.rbName = New System.Windows.Forms.RadioButton()
        Me.rbForm = New System.Windows.Forms.RadioButton()
        Me.butMorningAbsences = New System.Windows.Forms.Button()
        Me.tbHTRs = New System.Windows.Forms.TabPage()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.chkJustAverage = New System.Windows.Forms.CheckBox()
        Me.butKAAnalysis = New System.Windows.Forms.Button()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.cmbRoundPrevious = New System.Windows.Forms.ComboBox()
        Me.cmbRound2 = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.butLeague = New System.Windows.Forms.Button()
        Me.txtLeagueRound = New System.Windows.Forms.TextBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtTop = New System.Windows.Forms.TextBox()
        Me.txtOldRound = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.tvSubjects = New System.Windows.Forms.TreeView()
        Me.tbHP = New System.Windows.Forms.TabPage()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.dgvHP = New System.Windows.Forms.DataGridView()
        Me.butExport = New System.Windows.Forms.Button()
        Me.lblHP = New System.Windows.Forms.Label()
        Me.gbHPRange = New System.Windows.Forms.GroupBox()
        Me.dtpHPTo = New System.Windows.Forms.DateTimePicker()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.dtpHPFrom = New System.Windows.Forms.DateTimePicker()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.chkWholeYear = New System.Windows.Forms.CheckBox()
        Me.butHPs = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.tvSubjects2 = New System.Windows.Forms.TreeView()
        Me.lblClass = New System.Windows.Forms.Label()
        Me.pbrPages = New System.Windows.Forms.ProgressBar()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.tbcPrintouts.SuspendLayout()
        Me.tbOffice.SuspendLayout()
        Me.gbAbsence.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.tbHTRs.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.tbHP.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        CType(Me.dgvHP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbHPRange.SuspendLayout()
        Me.SuspendLayout()
        '
        'bwHTRs
        '
        Me.bwHTRs.WorkerReportsProgress = True
        Me.bwHTRs.WorkerSupportsCancellation = True
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.Location = New System.Drawing.Point(1, 3)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.tvwStudents)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.tbcPrintouts)
        Me.SplitContainer1.Panel2.Controls.Add(Me.lblClass)
        Me.SplitContainer1.Panel2.Controls.Add(Me.pbrPages)
        Me.SplitContainer1.Size = New System.Drawing.Size(1400, 820)
        Me.SplitContainer1.SplitterDistance = 300
        Me.SplitContainer1.TabIndex = 15
        '
        'tvwStudents
        '
        Me.tvwStudents.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tvwStudents.CheckBoxes = True
        Me.tvwStudents.Font = New System.Drawing.Font("Verdana", 10.0!)
        Me.tvwStudents.Location = New System.Drawing.Point(4, 4)
        Me.tvwStudents.Margin = New System.Windows.Forms.Padding(4)
        Me.tvwStudents.Name = "tvwStudents"
        TreeNode4.Name = "Y7"
        TreeNode4.Text = "Y7"
        TreeNode5.Name = "Y8"
        TreeNode5.Text = "Y8"
        TreeNode6.Name = "Y9"
        TreeNode6.Text = "Y9"
        TreeNode7.Name = "Y10"
        TreeNode7.Text = "Y10"
        TreeNode8.Name = "Y11"
        TreeNode8.Text = "Y11"
        TreeNode9.Name = "Y12"
        TreeNode9.Text = "Y12"
        TreeNode10.Name = "Y13"
        TreeNode10.Text = "Y13"
        TreeNode11.Name = "XStudents"
        TreeNode11.Text = "Students"
        Me.tvwStudents.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode11})
        Me.tvwStudents.Size = New System.Drawing.Size(292, 812)
        Me.tvwStudents.TabIndex = 0
        '
        'tbcPrintouts
        '
        Me.tbcPrintouts.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbcPrintouts.Controls.Add(Me.tbOffice)
        Me.tbcPrintouts.Controls.Add(Me.tbHTRs)
        Me.tbcPrintouts.Controls.Add(Me.tbHP)
        Me.tbcPrintouts.Font = New System.Drawing.Font("Verdana", 10.0!)
        Me.tbcPrintouts.Location = New System.Drawing.Point(3, 6)
        Me.tbcPrintouts.Name = "tbcPrintouts"
        Me.tbcPrintouts.SelectedIndex = 0
        Me.tbcPrintouts.Size = New System.Drawing.Size(1090, 727)
        Me.tbcPrintouts.TabIndex = 14
        '
        'tbOffice
        '
        Me.tbOffice.Controls.Add(Me.gbAbsence)
        Me.tbOffice.Controls.Add(Me.GroupBox1)
        Me.tbOffice.Controls.Add(Me.GroupBox2)
        Me.tbOffice.Location = New System.Drawing.Point(4, 25)
        Me.tbOffice.Name = "tbOffice"
        Me.tbOffice.Padding = New System.Windows.Forms.Padding(3)
        Me.tbOffice.Size = New System.Drawing.Size(1082, 698)
        Me.tbOffice.TabIndex = 0
        Me.tbOffice.Text = "Office"
        Me.tbOffice.UseVisualStyleBackColor = True
        '
        'gbAbsence
        '
        Me.gbAbsence.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.gbAbsence.Controls.Add(Me.butSelectAll)
        Me.gbAbsence.Controls.Add(Me.butSelectInvert)
        Me.gbAbsence.Controls.Add(Me.butSelectNone)
        Me.gbAbsence.Controls.Add(Me.butAbsenceSend)
        Me.gbAbsence.Controls.Add(Me.txtAbsence)
        Me.gbAbsence.Controls.Add(Me.clbAbsence)
        Me.gbAbsence.Location = New System.Drawing.Point(7, 137)
        Me.gbAbsence.Name = "gbAbsence"
        Me.gbAbsence.Size = New System.Drawing.Size(684, 555)
        Me.gbAbsence.TabIndex = 13
        Me.gbAbsence.TabStop = False
        Me.gbAbsence.Text = "Weekly Absences"
        '
        'butSelectAll
        '
        Me.butSelectAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butSelectAll.Location = New System.Drawing.Point(529, 155)
        Me.butSelectAll.Name = "butSelectAll"
        Me.butSelectAll.Size = New System.Drawing.Size(148, 47)
        Me.butSelectAll.TabIndex = 3
        Me.butSelectAll.Text = "Select All"
        Me.butSelectAll.UseVisualStyleBackColor = True
        '
        'butSelectInvert
        '
        Me.butSelectInvert.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butSelectInvert.Location = New System.Drawing.Point(529, 79)
        Me.butSelectInvert.Name = "butSelectInvert"
        Me.butSelectInvert.Size = New System.Drawing.Size(148, 70)
        Me.butSelectInvert.TabIndex = 3
        Me.butSelectInvert.Text = "Invert Selection"
        Me.butSelectInvert.UseVisualStyleBackColor = True
        '
        'butSelectNone
        '
        Me.butSelectNone.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butSelectNone.Location = New System.Drawing.Point(529, 26)
        Me.butSelectNone.Name = "butSelectNone"
        Me.butSelectNone.Size = New System.Drawing.Size(148, 47)
        Me.butSelectNone.TabIndex = 3
        Me.butSelectNone.Text = "Select None"
        Me.butSelectNone.UseVisualStyleBackColor = True
        '
        'butAbsenceSend
        '
        Me.butAbsenceSend.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butAbsenceSend.Location = New System.Drawing.Point(529, 470)
        Me.butAbsenceSend.Name = "butAbsenceSend"
        Me.butAbsenceSend.Size = New System.Drawing.Size(148, 79)
        Me.butAbsenceSend.TabIndex = 2
        Me.butAbsenceSend.Text = "Send Selected Absence Reminders"
        Me.butAbsenceSend.UseVisualStyleBackColor = True
        '
        'txtAbsence
        '
        Me.txtAbsence.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAbsence.Location = New System.Drawing.Point(6, 255)
        Me.txtAbsence.Multiline = True
        Me.txtAbsence.Name = "txtAbsence"
        Me.txtAbsence.Size = New System.Drawing.Size(519, 294)
        Me.txtAbsence.TabIndex = 1
        '
        'clbAbsence
        '
        Me.clbAbsence.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.clbAbsence.FormattingEnabled = True
        Me.clbAbsence.Location = New System.Drawing.Point(6, 26)
        Me.clbAbsence.Name = "clbAbsence"
        Me.clbAbsence.Size = New System.Drawing.Size(519, 175)
        Me.clbAbsence.TabIndex = 0
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cmbRound)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.butAnalysis)
        Me.GroupBox1.Controls.Add(Me.txtRound)
        Me.GroupBox1.Location = New System.Drawing.Point(7, 7)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Size = New System.Drawing.Size(362, 123)
        Me.GroupBox1.TabIndex = 11
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "HTRs"
        '
        'cmbRound
        '
        Me.cmbRound.DropDownHeight = 150
        Me.cmbRound.FormattingEnabled = True
        Me.cmbRound.IntegralHeight = False
        Me.cmbRound.Location = New System.Drawing.Point(2, 47)
        Me.cmbRound.Name = "cmbRound"
        Me.cmbRound.Size = New System.Drawing.Size(348, 24)
        Me.cmbRound.TabIndex = 9
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 21)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(54, 17)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Round"
        '
        'butAnalysis
        '
        Me.butAnalysis.Location = New System.Drawing.Point(2, 78)
        Me.butAnalysis.Margin = New System.Windows.Forms.Padding(4)
        Me.butAnalysis.Name = "butAnalysis"
        Me.butAnalysis.Size = New System.Drawing.Size(348, 39)
        Me.butAnalysis.TabIndex = 3
        Me.butAnalysis.Text = "Analysis Page"
        Me.butAnalysis.UseVisualStyleBackColor = True
        '
        'txtRound
        '
        Me.txtRound.Location = New System.Drawing.Point(65, 18)
        Me.txtRound.Margin = New System.Windows.Forms.Padding(4)
        Me.txtRound.Name = "txtRound"
        Me.txtRound.Size = New System.Drawing.Size(156, 24)
        Me.txtRound.TabIndex = 1
        Me.txtRound.Visible = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.chkMissing)
        Me.GroupBox2.Controls.Add(Me.GroupBox3)
        Me.GroupBox2.Controls.Add(Me.butMorningAbsences)
        Me.GroupBox2.Location = New System.Drawing.Point(377, 7)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Size = New System.Drawing.Size(314, 124)
        Me.GroupBox2.TabIndex = 12
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Attendance"
        '
        'chkMissing
        '
        Me.chkMissing.AutoSize = True
        Me.chkMissing.Checked = True
        Me.chkMissing.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkMissing.Location = New System.Drawing.Point(8, 92)
        Me.chkMissing.Margin = New System.Windows.Forms.Padding(4)
        Me.chkMissing.Name = "chkMissing"
        Me.chkMissing.Size = New System.Drawing.Size(137, 21)
        Me.chkMissing.TabIndex = 3
        Me.chkMissing.Text = "Exclude Missing"
        Me.chkMissing.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.rbName)
        Me.GroupBox3.Controls.Add(Me.rbForm)
        Me.GroupBox3.Location = New System.Drawing.Point(153, 21)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox3.Size = New System.Drawing.Size(148, 92)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Order by ..."
        '
        'rbName
        '
        Me.rbName.AutoSize = True
        Me.rbName.Location = New System.Drawing.Point(20, 52)
        Me.rbName.Margin = New System.Windows.Forms.Padding(4)
        Me.rbName.Name = "rbName"
        Me.rbName.Size = New System.Drawing.Size(65, 21)
        Me.rbName.TabIndex = 1
        Me.rbName.Text = "Name"
        Me.rbName.UseVisualStyleBackColor = True
        '
        'rbForm
        '
        Me.rbForm.AutoSize = True
        Me.rbForm.Checked = True
        Me.rbForm.Location = New System.Drawing.Point(20, 23)
        Me.rbForm.Margin = New System.Windows.Forms.Padding(4)
        Me.rbForm.Name = "rbForm"
        Me.rbForm.Size = New System.Drawing.Size(111, 21)
        Me.rbForm.TabIndex = 1
        Me.rbForm.TabStop = True
        Me.rbForm.Text = "Form Group"
        Me.rbForm.UseVisualStyleBackColor = True
        '
        'butMorningAbsences
        '
        Me.butMorningAbsences.Location = New System.Drawing.Point(8, 23)
        Me.butMorningAbsences.Margin = New System.Windows.Forms.Padding(4)
        Me.butMorningAbsences.Name = "butMorningAbsences"
        Me.butMorningAbsences.Size = New System.Drawing.Size(105, 61)
        Me.butMorningAbsences.TabIndex = 0
        Me.butMorningAbsences.Text = "Morning Absences"
        Me.butMorningAbsences.UseVisualStyleBackColor = True
        '
        'tbHTRs
        '
        Me.tbHTRs.Controls.Add(Me.GroupBox6)
        Me.tbHTRs.Controls.Add(Me.GroupBox5)
        Me.tbHTRs.Controls.Add(Me.Label4)
        Me.tbHTRs.Controls.Add(Me.tvSubjects)
        Me.tbHTRs.Location = New System.Drawing.Point(4, 25)
        Me.tbHTRs.Name = "tbHTRs"
        Me.tbHTRs.Padding = New System.Windows.Forms.Padding(3)
        Me.tbHTRs.Size = New System.Drawing.Size(1082, 698)
        Me.tbHTRs.TabIndex = 1
        Me.tbHTRs.Text = "Assessment"
        Me.tbHTRs.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox6.Controls.Add(Me.chkJustAverage)
        Me.GroupBox6.Controls.Add(Me.butKAAnalysis)
        Me.GroupBox6.Location = New System.Drawing.Point(270, 400)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(274, 292)
        Me.GroupBox6.TabIndex = 14
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "KA Progress"
        Me.GroupBox6.Visible = False
        '
        'chkJustAverage
        '
        Me.chkJustAverage.AutoSize = True
        Me.chkJustAverage.Location = New System.Drawing.Point(20, 121)
        Me.chkJustAverage.Name = "chkJustAverage"
        Me.chkJustAverage.Size = New System.Drawing.Size(181, 21)
        Me.chkJustAverage.TabIndex = 1
        Me.chkJustAverage.Text = "Only Export Averages"
        Me.chkJustAverage.UseVisualStyleBackColor = True
        '
        'butKAAnalysis
        '
        Me.butKAAnalysis.Location = New System.Drawing.Point(6, 29)
        Me.butKAAnalysis.Name = "butKAAnalysis"
        Me.butKAAnalysis.Size = New System.Drawing.Size(262, 60)
        Me.butKAAnalysis.TabIndex = 0
        Me.butKAAnalysis.Text = "KA Progress"
        Me.butKAAnalysis.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.cmbRoundPrevious)
        Me.GroupBox5.Controls.Add(Me.cmbRound2)
        Me.GroupBox5.Controls.Add(Me.Label5)
        Me.GroupBox5.Controls.Add(Me.butLeague)
        Me.GroupBox5.Controls.Add(Me.txtLeagueRound)
        Me.GroupBox5.Controls.Add(Me.GroupBox4)
        Me.GroupBox5.Controls.Add(Me.Label3)
        Me.GroupBox5.Controls.Add(Me.txtTop)
        Me.GroupBox5.Controls.Add(Me.txtOldRound)
        Me.GroupBox5.Controls.Add(Me.Label2)
        Me.GroupBox5.Location = New System.Drawing.Point(270, 6)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(365, 375)
        Me.GroupBox5.TabIndex = 13
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "HTR League Tables"
        '
        'cmbRoundPrevious
        '
        Me.cmbRoundPrevious.DropDownHeight = 150
        Me.cmbRoundPrevious.FormattingEnabled = True
        Me.cmbRoundPrevious.IntegralHeight = False
        Me.cmbRoundPrevious.Location = New System.Drawing.Point(6, 114)
        Me.cmbRoundPrevious.Name = "cmbRoundPrevious"
        Me.cmbRoundPrevious.Size = New System.Drawing.Size(348, 24)
        Me.cmbRoundPrevious.TabIndex = 12
        '
        'cmbRound2
        '
        Me.cmbRound2.DropDownHeight = 150
        Me.cmbRound2.FormattingEnabled = True
        Me.cmbRound2.IntegralHeight = False
        Me.cmbRound2.Location = New System.Drawing.Point(6, 56)
        Me.cmbRound2.Name = "cmbRound2"
        Me.cmbRound2.Size = New System.Drawing.Size(348, 24)
        Me.cmbRound2.TabIndex = 12
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(9, 36)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(113, 17)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Current Round"
        '
        'butLeague
        '
        Me.butLeague.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.butLeague.Location = New System.Drawing.Point(6, 244)
        Me.butLeague.Margin = New System.Windows.Forms.Padding(4)
        Me.butLeague.Name = "butLeague"
        Me.butLeague.Size = New System.Drawing.Size(261, 61)
        Me.butLeague.TabIndex = 4
        Me.butLeague.Text = "Export League Tables to Excel"
        Me.butLeague.UseVisualStyleBackColor = True
        '
        'txtLeagueRound
        '
        Me.txtLeagueRound.Location = New System.Drawing.Point(322, 131)
        Me.txtLeagueRound.Margin = New System.Windows.Forms.Padding(4)
        Me.txtLeagueRound.Name = "txtLeagueRound"
        Me.txtLeagueRound.Size = New System.Drawing.Size(53, 24)
        Me.txtLeagueRound.TabIndex = 1
        Me.txtLeagueRound.Visible = False
        '
        'GroupBox4
        '
        Me.GroupBox4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox4.Controls.Add(Me.RadioButton2)
        Me.GroupBox4.Controls.Add(Me.RadioButton1)
        Me.GroupBox4.Location = New System.Drawing.Point(6, 312)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(262, 57)
        Me.GroupBox4.TabIndex = 11
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Weighting"
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(134, 21)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(64, 21)
        Me.RadioButton2.TabIndex = 0
        Me.RadioButton2.Text = "Equal"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Location = New System.Drawing.Point(6, 21)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(107, 21)
        Me.RadioButton1.TabIndex = 0
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "By Lessons"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(7, 94)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(118, 17)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Previous Round"
        '
        'txtTop
        '
        Me.txtTop.Location = New System.Drawing.Point(140, 192)
        Me.txtTop.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTop.Name = "txtTop"
        Me.txtTop.Size = New System.Drawing.Size(53, 24)
        Me.txtTop.TabIndex = 5
        Me.txtTop.Text = "20"
        '
        'txtOldRound
        '
        Me.txtOldRound.Location = New System.Drawing.Point(322, 161)
        Me.txtOldRound.Margin = New System.Windows.Forms.Padding(4)
        Me.txtOldRound.Name = "txtOldRound"
        Me.txtOldRound.Size = New System.Drawing.Size(53, 24)
        Me.txtOldRound.TabIndex = 2
        Me.txtOldRound.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(9, 194)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(106, 17)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Top && Bottom"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(7, 6)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(70, 17)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Subjects"
        '
        'tvSubjects
        '
        Me.tvSubjects.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tvSubjects.CheckBoxes = True
        Me.tvSubjects.Location = New System.Drawing.Point(7, 35)
        Me.tvSubjects.Name = "tvSubjects"
        Me.tvSubjects.Size = New System.Drawing.Size(252, 657)
        Me.tvSubjects.TabIndex = 13
        '
        'tbHP
        '
        Me.tbHP.Controls.Add(Me.GroupBox7)
        Me.tbHP.Controls.Add(Me.gbHPRange)
        Me.tbHP.Controls.Add(Me.chkWholeYear)
        Me.tbHP.Controls.Add(Me.butHPs)
        Me.tbHP.Controls.Add(Me.Label6)
        Me.tbHP.Controls.Add(Me.tvSubjects2)
        Me.tbHP.Location = New System.Drawing.Point(4, 25)
        Me.tbHP.Name = "tbHP"
        Me.tbHP.Padding = New System.Windows.Forms.Padding(3)
        Me.tbHP.Size = New System.Drawing.Size(1082, 698)
        Me.tbHP.TabIndex = 2
        Me.tbHP.Text = "House Points"
        Me.tbHP.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox7.Controls.Add(Me.dgvHP)
        Me.GroupBox7.Controls.Add(Me.butExport)
        Me.GroupBox7.Controls.Add(Me.lblHP)
        Me.GroupBox7.Location = New System.Drawing.Point(264, 90)
        Me.GroupBox7.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox7.Size = New System.Drawing.Size(814, 601)
        Me.GroupBox7.TabIndex = 21
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "House Information"
        '
        'dgvHP
        '
        Me.dgvHP.AllowUserToAddRows = False
        Me.dgvHP.AllowUserToDeleteRows = False
        Me.dgvHP.AllowUserToResizeColumns = False
        Me.dgvHP.AllowUserToResizeRows = False
        Me.dgvHP.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvHP.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvHP.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvHP.Location = New System.Drawing.Point(10, 66)
        Me.dgvHP.Margin = New System.Windows.Forms.Padding(4)
        Me.dgvHP.Name = "dgvHP"
        Me.dgvHP.Size = New System.Drawing.Size(796, 527)
        Me.dgvHP.TabIndex = 0
        '
        'butExport
        '
        Me.butExport.Location = New System.Drawing.Point(10, 28)
        Me.butExport.Name = "butExport"
        Me.butExport.Size = New System.Drawing.Size(196, 31)
        Me.butExport.TabIndex = 3
        Me.butExport.Text = "Export"
        Me.butExport.UseVisualStyleBackColor = True
        '
        'lblHP
        '
        Me.lblHP.AutoSize = True
        Me.lblHP.Location = New System.Drawing.Point(213, 33)
        Me.lblHP.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblHP.Name = "lblHP"
        Me.lblHP.Size = New System.Drawing.Size(203, 17)
        Me.lblHP.TabIndex = 1
        Me.lblHP.Text = "House Points Totals by year"
        '
        'gbHPRange
        '
        Me.gbHPRange.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbHPRange.Controls.Add(Me.dtpHPTo)
        Me.gbHPRange.Controls.Add(Me.Label8)
        Me.gbHPRange.Controls.Add(Me.dtpHPFrom)
        Me.gbHPRange.Controls.Add(Me.Label7)
        Me.gbHPRange.Location = New System.Drawing.Point(400, 6)
        Me.gbHPRange.Name = "gbHPRange"
        Me.gbHPRange.Size = New System.Drawing.Size(670, 77)
        Me.gbHPRange.TabIndex = 20
        Me.gbHPRange.TabStop = False
        Me.gbHPRange.Text = "Date Range"
        '
        'dtpHPTo
        '
        Me.dtpHPTo.Location = New System.Drawing.Point(266, 43)
        Me.dtpHPTo.Name = "dtpHPTo"
        Me.dtpHPTo.Size = New System.Drawing.Size(200, 24)
        Me.dtpHPTo.TabIndex = 18
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(266, 20)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(24, 17)
        Me.Label8.TabIndex = 19
        Me.Label8.Text = "To"
        '
        'dtpHPFrom
        '
        Me.dtpHPFrom.Location = New System.Drawing.Point(7, 43)
        Me.dtpHPFrom.Name = "dtpHPFrom"
        Me.dtpHPFrom.Size = New System.Drawing.Size(200, 24)
        Me.dtpHPFrom.TabIndex = 18
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(7, 20)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(44, 17)
        Me.Label7.TabIndex = 19
        Me.Label7.Text = "From"
        '
        'chkWholeYear
        '
        Me.chkWholeYear.AutoSize = True
        Me.chkWholeYear.Location = New System.Drawing.Point(275, 35)
        Me.chkWholeYear.Name = "chkWholeYear"
        Me.chkWholeYear.Size = New System.Drawing.Size(106, 21)
        Me.chkWholeYear.TabIndex = 17
        Me.chkWholeYear.Text = "Whole Year"
        Me.chkWholeYear.UseVisualStyleBackColor = True
        '
        'butHPs
        '
        Me.butHPs.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butHPs.Location = New System.Drawing.Point(275, 89)
        Me.butHPs.Name = "butHPs"
        Me.butHPs.Size = New System.Drawing.Size(795, 66)
        Me.butHPs.TabIndex = 16
        Me.butHPs.Text = "House Point Totals for the Year grouped by subject and year"
        Me.butHPs.UseVisualStyleBackColor = True
        Me.butHPs.Visible = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(6, 6)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(70, 17)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "Subjects"
        '
        'tvSubjects2
        '
        Me.tvSubjects2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tvSubjects2.CheckBoxes = True
        Me.tvSubjects2.Location = New System.Drawing.Point(6, 35)
        Me.tvSubjects2.Name = "tvSubjects2"
        Me.tvSubjects2.Size = New System.Drawing.Size(252, 657)
        Me.tvSubjects2.TabIndex = 15
        '
        'lblClass
        '
        Me.lblClass.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblClass.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lblClass.Font = New System.Drawing.Font("Verdana", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblClass.Location = New System.Drawing.Point(4, 768)
        Me.lblClass.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblClass.Name = "lblClass"
        Me.lblClass.Size = New System.Drawing.Size(1085, 48)
        Me.lblClass.TabIndex = 7
        '
        'pbrPages
        '
        Me.pbrPages.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbrPages.Location = New System.Drawing.Point(3, 740)
        Me.pbrPages.Margin = New System.Windows.Forms.Padding(4)
        Me.pbrPages.Name = "pbrPages"
        Me.pbrPages.Size = New System.Drawing.Size(1089, 26)
        Me.pbrPages.TabIndex = 6
        '
        'frmPrintouts
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1404, 828)
        Me.ControlBox = False
        Me.Controls.Add(Me.SplitContainer1)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmPrintouts"
        Me.Text = "Printouts"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.tbcPrintouts.ResumeLayout(False)
        Me.tbOffice.ResumeLayout(False)
        Me.gbAbsence.ResumeLayout(False)
        Me.gbAbsence.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.tbHTRs.ResumeLayout(False)
        Me.tbHTRs.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.tbHP.ResumeLayout(False)
        Me.tbHP.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        CType(Me.dgvHP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbHPRange.ResumeLayout(False)
        Me.gbHPRange.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents butAnalysis As System.Windows.Forms.Button
    Friend WithEvents txtRound As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tvwStudents As System.Windows.Forms.TreeView
    Friend WithEvents pbrPages As System.Windows.Forms.ProgressBar
    Friend WithEvents bwHTRs As System.ComponentModel.BackgroundWorker
    Friend WithEvents lblClass As System.Windows.Forms.Label
    Friend WithEvents butLeague As System.Windows.Forms.Button
    Friend WithEvents txtTop As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtOldRound As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents butMorningAbsences As System.Windows.Forms.Button
    Friend WithEvents chkMissing As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents rbName As System.Windows.Forms.RadioButton
    Friend WithEvents rbForm As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtLeagueRound As System.Windows.Forms.TextBox
    Friend WithEvents tvSubjects As System.Windows.Forms.TreeView
    Friend WithEvents tbcPrintouts As System.Windows.Forms.TabControl
    Friend WithEvents tbOffice As System.Windows.Forms.TabPage
    Friend WithEvents tbHTRs As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents butKAAnalysis As System.Windows.Forms.Button
    Friend WithEvents chkJustAverage As System.Windows.Forms.CheckBox
    Friend WithEvents gbAbsence As System.Windows.Forms.GroupBox
    Friend WithEvents butSelectAll As System.Windows.Forms.Button
    Friend WithEvents butSelectInvert As System.Windows.Forms.Button
    Friend WithEvents butSelectNone As System.Windows.Forms.Button
    Friend WithEvents butAbsenceSend As System.Windows.Forms.Button
    Friend WithEvents txtAbsence As System.Windows.Forms.TextBox
    Friend WithEvents clbAbsence As System.Windows.Forms.CheckedListBox
    Friend WithEvents tbHP As System.Windows.Forms.TabPage
    Friend WithEvents butHPs As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents tvSubjects2 As System.Windows.Forms.TreeView
    Friend WithEvents gbHPRange As System.Windows.Forms.GroupBox
    Friend WithEvents dtpHPTo As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents dtpHPFrom As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents chkWholeYear As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents dgvHP As System.Windows.Forms.DataGridView
    Friend WithEvents butExport As System.Windows.Forms.Button
    Friend WithEvents lblHP As System.Windows.Forms.Label
    Friend WithEvents cmbRound As System.Windows.Forms.ComboBox
    Friend WithEvents cmbRoundPrevious As System.Windows.Forms.ComboBox
    Friend WithEvents cmbRound2 As System.Windows.Forms.ComboBox
End Class
