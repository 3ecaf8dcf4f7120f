<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTimetablingBlocks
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
        Me.tvwBlocks = New System.Windows.Forms.TreeView()
        Me.gbBlocksAdd = New System.Windows.Forms.GroupBox()
        Me.cmdBlocksAddNew = New System.Windows.Forms.Button()
        Me.chkBlockAddFormGroups = New System.Windows.Forms.CheckBox()
        Me.cmbBlockAddYear = New System.Windows.Forms.ComboBox()
        Me.nudBlockAddLessons = New System.Windows.Forms.NumericUpDown()
        Me.txtBlockAddDescription = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.gbBlocks = New System.Windows.Forms.GroupBox()
        Me.butDown = New System.Windows.Forms.Button()
        Me.butUp = New System.Windows.Forms.Button()
        Me.lstBlockSubjects = New System.Windows.Forms.ListBox()
        Me.lstBlockOptions = New System.Windows.Forms.ListBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.butBlocksDelete = New System.Windows.Forms.Button()
        Me.butBlockSave = New System.Windows.Forms.Button()
        Me.cmdBlockAdd = New System.Windows.Forms.Button()
        Me.chkBlockFormBased = New System.Windows.Forms.CheckBox()
        Me.cmbBlockYear = New System.Windows.Forms.ComboBox()
        Me.nudBlocksLessons = New System.Windows.Forms.NumericUpDown()
        Me.txtBlockDescription = New System.Windows.Forms.TextBox()
        Me.lblYear = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.gbSuperblock = New System.Windows.Forms.GroupBox()
        Me.butSuperBlockDelete = New System.Windows.Forms.Button()
        Me.butSuperblockSave = New System.Windows.Forms.Button()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cmbSuperblockYear = New System.Windows.Forms.ComboBox()
        Me.txtSuperblockDescription = New System.Windows.Forms.TextBox()
        Me.lstSuperblockOut = New System.Windows.Forms.ListBox()
        Me.lstSuperblockIn = New System.Windows.Forms.ListBox()
        Me.gbSuperblockAdd = New System.Windows.Forms.GroupBox()
        Me.butSuperBlockAdd = New System.Windows.Forms.Button()
        Me.txtSuperBlockAddDescription = New System.Windows.Forms.TextBox()
        Me.cmbSuperblockAddYear = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.gbSplit = New System.Windows.Forms.GroupBox()
        Me.lblLocks = New System.Windows.Forms.Label()
        Me.clbLocks = New System.Windows.Forms.CheckedListBox()
        Me.butRemoveSplit = New System.Windows.Forms.Button()
        Me.butSplitSave = New System.Windows.Forms.Button()
        Me.butAddSplit = New System.Windows.Forms.Button()
        Me.gbBlocksAdd.SuspendLayout()
        CType(Me.nudBlockAddLessons, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbBlocks.SuspendLayout()
        CType(Me.nudBlocksLessons, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbSuperblock.SuspendLayout()
        Me.gbSuperblockAdd.SuspendLayout()
        Me.gbSplit.SuspendLayout()
        Me.SuspendLayout()
        '
        'tvwBlocks
        '
        Me.tvwBlocks.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.tvwBlocks.Font = New System.Drawing.Font("Verdana", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tvwBlocks.HideSelection = False
        Me.tvwBlocks.HotTracking = True
        Me.tvwBlocks.Location = New System.Drawing.Point(12, 12)
        Me.tvwBlocks.Name = "tvwBlocks"
        Me.tvwBlocks.Size = New System.Drawing.Size(670, 587)
        Me.tvwBlocks.TabIndex = 0
        '
        'gbBlocksAdd
        '
        Me.gbBlocksAdd.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbBlocksAdd.Controls.Add(Me.cmdBlocksAddNew)
        Me.gbBlocksAdd.Controls.Add(Me.chkBlockAddFormGroups)
        Me.gbBlocksAdd.Controls.Add(Me.cmbBlockAddYear)
        Me.gbBlocksAdd.Controls.Add(Me.nudBlockAddLessons)
        Me.gbBlocksAdd.Controls.Add(Me.txtBlockAddDescription)
        Me.gbBlocksAdd.Controls.Add(Me.Label7)
        Me.gbBlocksAdd.Controls.Add(Me.Label8)
        Me.gbBlocksAdd.Controls.Add(Me.Label9)
        Me.gbBlocksAdd.Location = New System.Drawing.Point(688, 6)
        Me.gbBlocksAdd.Name = "gbBlocksAdd"
        Me.gbBlocksAdd.Size = New System.Drawing.Size(322, 587)
        Me.gbBlocksAdd.TabIndex = 1
        Me.gbBlocksAdd.TabStop = False
        Me.gbBlocksAdd.Text = "Add New Block"
        '
        'cmdBlocksAddNew
        '
        Me.cmdBlocksAddNew.Location = New System.Drawing.Point(10, 145)
        Me.cmdBlocksAddNew.Name = "cmdBlocksAddNew"
        Me.cmdBlocksAddNew.Size = New System.Drawing.Size(150, 41)
        Me.cmdBlocksAddNew.TabIndex = 5
        Me.cmdBlocksAddNew.Text = "Add New Block"
        Me.cmdBlocksAddNew.UseVisualStyleBackColor = True
        '
        'chkBlockAddFormGroups
        '
        Me.chkBlockAddFormGroups.CheckAlign = System.Drawing.ContentAlignment.TopCenter
        Me.chkBlockAddFormGroups.Location = New System.Drawing.Point(176, 57)
        Me.chkBlockAddFormGroups.Name = "chkBlockAddFormGroups"
        Me.chkBlockAddFormGroups.Size = New System.Drawing.Size(135, 69)
        Me.chkBlockAddFormGroups.TabIndex = 4
        Me.chkBlockAddFormGroups.Text = "Based on Form Groups"
        Me.chkBlockAddFormGroups.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.chkBlockAddFormGroups.UseVisualStyleBackColor = True
        '
        'cmbBlockAddYear
        '
        Me.cmbBlockAddYear.FormattingEnabled = True
        Me.cmbBlockAddYear.Location = New System.Drawing.Point(89, 91)
        Me.cmbBlockAddYear.Name = "cmbBlockAddYear"
        Me.cmbBlockAddYear.Size = New System.Drawing.Size(71, 24)
        Me.cmbBlockAddYear.TabIndex = 3
        '
        'nudBlockAddLessons
        '
        Me.nudBlockAddLessons.Location = New System.Drawing.Point(89, 58)
        Me.nudBlockAddLessons.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.nudBlockAddLessons.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudBlockAddLessons.Name = "nudBlockAddLessons"
        Me.nudBlockAddLessons.Size = New System.Drawing.Size(71, 22)
        Me.nudBlockAddLessons.TabIndex = 2
        Me.nudBlockAddLessons.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'txtBlockAddDescription
        '
        Me.txtBlockAddDescription.Location = New System.Drawing.Point(88, 27)
        Me.txtBlockAddDescription.Name = "txtBlockAddDescription"
        Me.txtBlockAddDescription.Size = New System.Drawing.Size(223, 22)
        Me.txtBlockAddDescription.TabIndex = 1
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(7, 94)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(38, 17)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Year"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(7, 58)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(61, 17)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Lessons"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(6, 30)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(79, 17)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "Description"
        '
        'gbBlocks
        '
        Me.gbBlocks.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbBlocks.Controls.Add(Me.butDown)
        Me.gbBlocks.Controls.Add(Me.butUp)
        Me.gbBlocks.Controls.Add(Me.lstBlockSubjects)
        Me.gbBlocks.Controls.Add(Me.lstBlockOptions)
        Me.gbBlocks.Controls.Add(Me.Label4)
        Me.gbBlocks.Controls.Add(Me.Label3)
        Me.gbBlocks.Controls.Add(Me.butBlocksDelete)
        Me.gbBlocks.Controls.Add(Me.butBlockSave)
        Me.gbBlocks.Controls.Add(Me.cmdBlockAdd)
        Me.gbBlocks.Controls.Add(Me.chkBlockFormBased)
        Me.gbBlocks.Controls.Add(Me.cmbBlockYear)
        Me.gbBlocks.Controls.Add(Me.nudBlocksLessons)
        Me.gbBlocks.Controls.Add(Me.txtBlockDescription)
        Me.gbBlocks.Controls.Add(Me.lblYear)
        Me.gbBlocks.Controls.Add(Me.Label2)
        Me.gbBlocks.Controls.Add(Me.Label1)
        Me.gbBlocks.Location = New System.Drawing.Point(688, 6)
        Me.gbBlocks.Name = "gbBlocks"
        Me.gbBlocks.Size = New System.Drawing.Size(322, 593)
        Me.gbBlocks.TabIndex = 1
        Me.gbBlocks.TabStop = False
        Me.gbBlocks.Text = "Block Details"
        '
        'butDown
        '
        Me.butDown.Location = New System.Drawing.Point(251, 402)
        Me.butDown.Name = "butDown"
        Me.butDown.Size = New System.Drawing.Size(65, 48)
        Me.butDown.TabIndex = 8
        Me.butDown.Text = "Move Down"
        Me.butDown.UseVisualStyleBackColor = True
        '
        'butUp
        '
        Me.butUp.Location = New System.Drawing.Point(251, 286)
        Me.butUp.Name = "butUp"
        Me.butUp.Size = New System.Drawing.Size(65, 49)
        Me.butUp.TabIndex = 8
        Me.butUp.Text = "Move Up"
        Me.butUp.UseVisualStyleBackColor = True
        '
        'lstBlockSubjects
        '
        Me.lstBlockSubjects.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lstBlockSubjects.FormattingEnabled = True
        Me.lstBlockSubjects.ItemHeight = 16
        Me.lstBlockSubjects.Location = New System.Drawing.Point(33, 503)
        Me.lstBlockSubjects.Name = "lstBlockSubjects"
        Me.lstBlockSubjects.Size = New System.Drawing.Size(212, 84)
        Me.lstBlockSubjects.TabIndex = 7
        '
        'lstBlockOptions
        '
        Me.lstBlockOptions.FormattingEnabled = True
        Me.lstBlockOptions.ItemHeight = 16
        Me.lstBlockOptions.Location = New System.Drawing.Point(33, 286)
        Me.lstBlockOptions.Name = "lstBlockOptions"
        Me.lstBlockOptions.Size = New System.Drawing.Size(212, 164)
        Me.lstBlockOptions.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(10, 248)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(260, 35)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Option List (Double Click to remove Options from List)"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(10, 465)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(277, 35)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Subjects Available (Double Click to Add Subject as New Option)"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'butBlocksDelete
        '
        Me.butBlocksDelete.Location = New System.Drawing.Point(9, 192)
        Me.butBlocksDelete.Name = "butBlocksDelete"
        Me.butBlocksDelete.Size = New System.Drawing.Size(150, 48)
        Me.butBlocksDelete.TabIndex = 5
        Me.butBlocksDelete.Text = "Delete Selected Block"
        Me.butBlocksDelete.UseVisualStyleBackColor = True
        '
        'butBlockSave
        '
        Me.butBlockSave.Location = New System.Drawing.Point(161, 141)
        Me.butBlockSave.Name = "butBlockSave"
        Me.butBlockSave.Size = New System.Drawing.Size(150, 45)
        Me.butBlockSave.TabIndex = 5
        Me.butBlockSave.Text = "Save Changes to Block"
        Me.butBlockSave.UseVisualStyleBackColor = True
        '
        'cmdBlockAdd
        '
        Me.cmdBlockAdd.Location = New System.Drawing.Point(9, 141)
        Me.cmdBlockAdd.Name = "cmdBlockAdd"
        Me.cmdBlockAdd.Size = New System.Drawing.Size(150, 45)
        Me.cmdBlockAdd.TabIndex = 5
        Me.cmdBlockAdd.Text = "Add New Block"
        Me.cmdBlockAdd.UseVisualStyleBackColor = True
        '
        'chkBlockFormBased
        '
        Me.chkBlockFormBased.CheckAlign = System.Drawing.ContentAlignment.TopCenter
        Me.chkBlockFormBased.Location = New System.Drawing.Point(166, 53)
        Me.chkBlockFormBased.Name = "chkBlockFormBased"
        Me.chkBlockFormBased.Size = New System.Drawing.Size(145, 65)
        Me.chkBlockFormBased.TabIndex = 4
        Me.chkBlockFormBased.Text = "Based on Form Groups"
        Me.chkBlockFormBased.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.chkBlockFormBased.UseVisualStyleBackColor = True
        '
        'cmbBlockYear
        '
        Me.cmbBlockYear.FormattingEnabled = True
        Me.cmbBlockYear.Location = New System.Drawing.Point(89, 91)
        Me.cmbBlockYear.Name = "cmbBlockYear"
        Me.cmbBlockYear.Size = New System.Drawing.Size(71, 24)
        Me.cmbBlockYear.TabIndex = 3
        '
        'nudBlocksLessons
        '
        Me.nudBlocksLessons.Location = New System.Drawing.Point(88, 58)
        Me.nudBlocksLessons.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.nudBlocksLessons.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudBlocksLessons.Name = "nudBlocksLessons"
        Me.nudBlocksLessons.Size = New System.Drawing.Size(71, 22)
        Me.nudBlocksLessons.TabIndex = 2
        Me.nudBlocksLessons.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'txtBlockDescription
        '
        Me.txtBlockDescription.Location = New System.Drawing.Point(88, 27)
        Me.txtBlockDescription.Name = "txtBlockDescription"
        Me.txtBlockDescription.Size = New System.Drawing.Size(223, 22)
        Me.txtBlockDescription.TabIndex = 1
        '
        'lblYear
        '
        Me.lblYear.AutoSize = True
        Me.lblYear.Location = New System.Drawing.Point(7, 94)
        Me.lblYear.Name = "lblYear"
        Me.lblYear.Size = New System.Drawing.Size(38, 17)
        Me.lblYear.TabIndex = 0
        Me.lblYear.Text = "Year"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 58)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(61, 17)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Lessons"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 30)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(79, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Description"
        '
        'gbSuperblock
        '
        Me.gbSuperblock.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbSuperblock.Controls.Add(Me.butSuperBlockDelete)
        Me.gbSuperblock.Controls.Add(Me.butSuperblockSave)
        Me.gbSuperblock.Controls.Add(Me.Label12)
        Me.gbSuperblock.Controls.Add(Me.Label11)
        Me.gbSuperblock.Controls.Add(Me.Label6)
        Me.gbSuperblock.Controls.Add(Me.Label10)
        Me.gbSuperblock.Controls.Add(Me.cmbSuperblockYear)
        Me.gbSuperblock.Controls.Add(Me.txtSuperblockDescription)
        Me.gbSuperblock.Controls.Add(Me.lstSuperblockOut)
        Me.gbSuperblock.Controls.Add(Me.lstSuperblockIn)
        Me.gbSuperblock.Location = New System.Drawing.Point(688, 6)
        Me.gbSuperblock.Name = "gbSuperblock"
        Me.gbSuperblock.Size = New System.Drawing.Size(322, 587)
        Me.gbSuperblock.TabIndex = 2
        Me.gbSuperblock.TabStop = False
        Me.gbSuperblock.Text = "Superblock"
        '
        'butSuperBlockDelete
        '
        Me.butSuperBlockDelete.Location = New System.Drawing.Point(188, 105)
        Me.butSuperBlockDelete.Name = "butSuperBlockDelete"
        Me.butSuperBlockDelete.Size = New System.Drawing.Size(123, 43)
        Me.butSuperBlockDelete.TabIndex = 5
        Me.butSuperBlockDelete.Text = "Delete Current SuperBlock"
        Me.butSuperBlockDelete.UseVisualStyleBackColor = True
        '
        'butSuperblockSave
        '
        Me.butSuperblockSave.Location = New System.Drawing.Point(188, 56)
        Me.butSuperblockSave.Name = "butSuperblockSave"
        Me.butSuperblockSave.Size = New System.Drawing.Size(123, 43)
        Me.butSuperblockSave.TabIndex = 5
        Me.butSuperblockSave.Text = "Save Changes to SuperBlock"
        Me.butSuperblockSave.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(6, 389)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(110, 17)
        Me.Label12.TabIndex = 3
        Me.Label12.Text = "Blocks Available"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(7, 151)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(170, 17)
        Me.Label11.TabIndex = 3
        Me.Label11.Text = "Blocks in This Superblock"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(7, 58)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(38, 17)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "Year"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(7, 31)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(79, 17)
        Me.Label10.TabIndex = 4
        Me.Label10.Text = "Description"
        '
        'cmbSuperblockYear
        '
        Me.cmbSuperblockYear.FormattingEnabled = True
        Me.cmbSuperblockYear.Location = New System.Drawing.Point(103, 55)
        Me.cmbSuperblockYear.Name = "cmbSuperblockYear"
        Me.cmbSuperblockYear.Size = New System.Drawing.Size(67, 24)
        Me.cmbSuperblockYear.TabIndex = 2
        '
        'txtSuperblockDescription
        '
        Me.txtSuperblockDescription.Location = New System.Drawing.Point(103, 28)
        Me.txtSuperblockDescription.Name = "txtSuperblockDescription"
        Me.txtSuperblockDescription.Size = New System.Drawing.Size(208, 22)
        Me.txtSuperblockDescription.TabIndex = 1
        '
        'lstSuperblockOut
        '
        Me.lstSuperblockOut.FormattingEnabled = True
        Me.lstSuperblockOut.ItemHeight = 16
        Me.lstSuperblockOut.Location = New System.Drawing.Point(33, 408)
        Me.lstSuperblockOut.Name = "lstSuperblockOut"
        Me.lstSuperblockOut.Size = New System.Drawing.Size(237, 164)
        Me.lstSuperblockOut.TabIndex = 0
        '
        'lstSuperblockIn
        '
        Me.lstSuperblockIn.FormattingEnabled = True
        Me.lstSuperblockIn.ItemHeight = 16
        Me.lstSuperblockIn.Location = New System.Drawing.Point(33, 170)
        Me.lstSuperblockIn.Name = "lstSuperblockIn"
        Me.lstSuperblockIn.Size = New System.Drawing.Size(237, 212)
        Me.lstSuperblockIn.TabIndex = 0
        '
        'gbSuperblockAdd
        '
        Me.gbSuperblockAdd.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbSuperblockAdd.Controls.Add(Me.butSuperBlockAdd)
        Me.gbSuperblockAdd.Controls.Add(Me.txtSuperBlockAddDescription)
        Me.gbSuperblockAdd.Controls.Add(Me.cmbSuperblockAddYear)
        Me.gbSuperblockAdd.Controls.Add(Me.Label5)
        Me.gbSuperblockAdd.Controls.Add(Me.Label13)
        Me.gbSuperblockAdd.Location = New System.Drawing.Point(688, 6)
        Me.gbSuperblockAdd.Name = "gbSuperblockAdd"
        Me.gbSuperblockAdd.Size = New System.Drawing.Size(322, 587)
        Me.gbSuperblockAdd.TabIndex = 2
        Me.gbSuperblockAdd.TabStop = False
        Me.gbSuperblockAdd.Text = "Add Superblock "
        '
        'butSuperBlockAdd
        '
        Me.butSuperBlockAdd.Location = New System.Drawing.Point(10, 83)
        Me.butSuperBlockAdd.Name = "butSuperBlockAdd"
        Me.butSuperBlockAdd.Size = New System.Drawing.Size(143, 43)
        Me.butSuperBlockAdd.TabIndex = 3
        Me.butSuperBlockAdd.Text = "Add New SuperBlock"
        Me.butSuperBlockAdd.UseVisualStyleBackColor = True
        '
        'txtSuperBlockAddDescription
        '
        Me.txtSuperBlockAddDescription.Location = New System.Drawing.Point(89, 25)
        Me.txtSuperBlockAddDescription.Name = "txtSuperBlockAddDescription"
        Me.txtSuperBlockAddDescription.Size = New System.Drawing.Size(223, 22)
        Me.txtSuperBlockAddDescription.TabIndex = 2
        '
        'cmbSuperblockAddYear
        '
        Me.cmbSuperblockAddYear.FormattingEnabled = True
        Me.cmbSuperblockAddYear.Location = New System.Drawing.Point(89, 53)
        Me.cmbSuperblockAddYear.Name = "cmbSuperblockAddYear"
        Me.cmbSuperblockAddYear.Size = New System.Drawing.Size(121, 24)
        Me.cmbSuperblockAddYear.TabIndex = 0
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(7, 55)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(38, 17)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Year"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(7, 28)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(79, 17)
        Me.Label13.TabIndex = 1
        Me.Label13.Text = "Description"
        '
        'gbSplit
        '
        Me.gbSplit.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbSplit.Controls.Add(Me.lblLocks)
        Me.gbSplit.Controls.Add(Me.clbLocks)
        Me.gbSplit.Controls.Add(Me.butRemoveSplit)
        Me.gbSplit.Controls.Add(Me.butSplitSave)
        Me.gbSplit.Controls.Add(Me.butAddSplit)
        Me.gbSplit.Location = New System.Drawing.Point(688, 6)
        Me.gbSplit.Name = "gbSplit"
        Me.gbSplit.Size = New System.Drawing.Size(322, 593)
        Me.gbSplit.TabIndex = 2
        Me.gbSplit.TabStop = False
        Me.gbSplit.Text = "Split"
        '
        'lblLocks
        '
        Me.lblLocks.AutoSize = True
        Me.lblLocks.Font = New System.Drawing.Font("Verdana", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblLocks.ForeColor = System.Drawing.Color.White
        Me.lblLocks.Location = New System.Drawing.Point(39, 344)
        Me.lblLocks.Name = "lblLocks"
        Me.lblLocks.Size = New System.Drawing.Size(63, 20)
        Me.lblLocks.TabIndex = 2
        Me.lblLocks.Text = "Locks"
        '
        'clbLocks
        '
        Me.clbLocks.CheckOnClick = True
        Me.clbLocks.FormattingEnabled = True
        Me.clbLocks.Location = New System.Drawing.Point(41, 364)
        Me.clbLocks.Name = "clbLocks"
        Me.clbLocks.Size = New System.Drawing.Size(229, 123)
        Me.clbLocks.TabIndex = 1
        '
        'butRemoveSplit
        '
        Me.butRemoveSplit.BackColor = System.Drawing.Color.Gainsboro
        Me.butRemoveSplit.Location = New System.Drawing.Point(163, 206)
        Me.butRemoveSplit.Name = "butRemoveSplit"
        Me.butRemoveSplit.Size = New System.Drawing.Size(124, 54)
        Me.butRemoveSplit.TabIndex = 0
        Me.butRemoveSplit.Text = "Remove Selected Splits"
        Me.butRemoveSplit.UseVisualStyleBackColor = False
        '
        'butSplitSave
        '
        Me.butSplitSave.BackColor = System.Drawing.Color.Gainsboro
        Me.butSplitSave.Location = New System.Drawing.Point(33, 266)
        Me.butSplitSave.Name = "butSplitSave"
        Me.butSplitSave.Size = New System.Drawing.Size(110, 48)
        Me.butSplitSave.TabIndex = 0
        Me.butSplitSave.Text = "Update Split"
        Me.butSplitSave.UseVisualStyleBackColor = False
        '
        'butAddSplit
        '
        Me.butAddSplit.BackColor = System.Drawing.Color.Gainsboro
        Me.butAddSplit.Location = New System.Drawing.Point(33, 206)
        Me.butAddSplit.Name = "butAddSplit"
        Me.butAddSplit.Size = New System.Drawing.Size(120, 54)
        Me.butAddSplit.TabIndex = 0
        Me.butAddSplit.Text = "Add New Split"
        Me.butAddSplit.UseVisualStyleBackColor = False
        '
        'frmTimetablingBlocks
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1012, 609)
        Me.ControlBox = False
        Me.Controls.Add(Me.tvwBlocks)
        Me.Controls.Add(Me.gbSuperblock)
        Me.Controls.Add(Me.gbSuperblockAdd)
        Me.Controls.Add(Me.gbSplit)
        Me.Controls.Add(Me.gbBlocksAdd)
        Me.Controls.Add(Me.gbBlocks)
        Me.Name = "frmTimetablingBlocks"
        Me.Text = "frmTimetablingBlocks"
        Me.gbBlocksAdd.ResumeLayout(False)
        Me.gbBlocksAdd.PerformLayout()
        CType(Me.nudBlockAddLessons, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbBlocks.ResumeLayout(False)
        Me.gbBlocks.PerformLayout()
        CType(Me.nudBlocksLessons, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbSuperblock.ResumeLayout(False)
        Me.gbSuperblock.PerformLayout()
        Me.gbSuperblockAdd.ResumeLayout(False)
        Me.gbSuperblockAdd.PerformLayout()
        Me.gbSplit.ResumeLayout(False)
        Me.gbSplit.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tvwBlocks As System.Windows.Forms.TreeView
    Friend WithEvents gbBlocks As System.Windows.Forms.GroupBox
    Friend WithEvents butDown As System.Windows.Forms.Button
    Friend WithEvents butUp As System.Windows.Forms.Button
    Friend WithEvents lstBlockSubjects As System.Windows.Forms.ListBox
    Friend WithEvents lstBlockOptions As System.Windows.Forms.ListBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents butBlocksDelete As System.Windows.Forms.Button
    Friend WithEvents butBlockSave As System.Windows.Forms.Button
    Friend WithEvents cmdBlockAdd As System.Windows.Forms.Button
    Friend WithEvents chkBlockFormBased As System.Windows.Forms.CheckBox
    Friend WithEvents cmbBlockYear As System.Windows.Forms.ComboBox
    Friend WithEvents nudBlocksLessons As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtBlockDescription As System.Windows.Forms.TextBox
    Friend WithEvents lblYear As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents gbBlocksAdd As System.Windows.Forms.GroupBox
    Friend WithEvents chkBlockAddFormGroups As System.Windows.Forms.CheckBox
    Friend WithEvents cmbBlockAddYear As System.Windows.Forms.ComboBox
    Friend WithEvents nudBlockAddLessons As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtBlockAddDescription As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents gbSplit As System.Windows.Forms.GroupBox
    Friend WithEvents gbSuperblock As System.Windows.Forms.GroupBox
    Friend WithEvents gbSuperblockAdd As System.Windows.Forms.GroupBox
    Friend WithEvents cmbSuperblockAddYear As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lstSuperblockOut As System.Windows.Forms.ListBox
    Friend WithEvents lstSuperblockIn As System.Windows.Forms.ListBox
    Friend WithEvents txtSuperblockDescription As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cmbSuperblockYear As System.Windows.Forms.ComboBox
    Friend WithEvents butSuperblockSave As System.Windows.Forms.Button
    Friend WithEvents cmdBlocksAddNew As System.Windows.Forms.Button
    Friend WithEvents butSuperBlockAdd As System.Windows.Forms.Button
    Friend WithEvents txtSuperBlockAddDescription As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents butSuperBlockDelete As System.Windows.Forms.Button
    Friend WithEvents butRemoveSplit As System.Windows.Forms.Button
    Friend WithEvents butAddSplit As System.Windows.Forms.Button
    Friend WithEvents butSplitSave As System.Windows.Forms.Button
    Friend WithEvents lblLocks As System.Windows.Forms.Label
    Friend WithEvents clbLocks As System.Windows.Forms.CheckedListBox
End Class
