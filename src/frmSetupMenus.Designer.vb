<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSetupMenus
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
        Me.components = New System.ComponentModel.Container()
        Me.chkIncludeAllStaff = New System.Windows.Forms.CheckBox()
        Me.chkIncludeCommon = New System.Windows.Forms.CheckBox()
        Me.butRestart = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.gbMenus = New System.Windows.Forms.GroupBox()
        Me.tvwMenus = New System.Windows.Forms.TreeView()
        Me.pbrLoad = New System.Windows.Forms.ProgressBar()
        Me.lblload = New System.Windows.Forms.Label()
        Me.gbButtons = New System.Windows.Forms.GroupBox()
        Me.dgvButtons = New System.Windows.Forms.DataGridView()
        Me.gbImages = New System.Windows.Forms.GroupBox()
        Me.lvImages = New System.Windows.Forms.ListView()
        Me.gbStaff = New System.Windows.Forms.GroupBox()
        Me.gbOtherStaff = New System.Windows.Forms.GroupBox()
        Me.lstStaffOther = New System.Windows.Forms.ListBox()
        Me.lstStaff = New System.Windows.Forms.ListBox()
        Me.gbDetails = New System.Windows.Forms.GroupBox()
        Me.gbButtonDetails = New System.Windows.Forms.GroupBox()
        Me.clbButtonSecurity = New System.Windows.Forms.CheckedListBox()
        Me.txtButtonAdminFlags = New System.Windows.Forms.TextBox()
        Me.cmbScreen = New System.Windows.Forms.ComboBox()
        Me.picButtonIcon = New System.Windows.Forms.PictureBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtButtonName = New System.Windows.Forms.TextBox()
        Me.gbMenuDetails = New System.Windows.Forms.GroupBox()
        Me.clbMenuSecurity = New System.Windows.Forms.CheckedListBox()
        Me.txtMenuAdminFlags = New System.Windows.Forms.TextBox()
        Me.cmbScreenMenu = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.picIcon = New System.Windows.Forms.PictureBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtMenuParent = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtMenuName = New System.Windows.Forms.TextBox()
        Me.gbStaffDetails = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lstLevel = New System.Windows.Forms.ListBox()
        Me.mnuMenus = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuMenuItemAdd = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuItemRemove = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMenuUp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMenuDown = New System.Windows.Forms.ToolStripMenuItem()
        Me.MoveSelectedMenusHereToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuButtonsMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuButtonAdd = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuButtonRemove = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuButtonMoveUp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuButtonMoveDown = New System.Windows.Forms.ToolStripMenuItem()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.gbMenus.SuspendLayout()
        Me.gbButtons.SuspendLayout()
        CType(Me.dgvButtons, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbImages.SuspendLayout()
        Me.gbStaff.SuspendLayout()
        Me.gbOtherStaff.SuspendLayout()
        Me.gbDetails.SuspendLayout()
        Me.gbButtonDetails.SuspendLayout()
        CType(Me.picButtonIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbMenuDetails.SuspendLayout()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.mnuMenus.SuspendLayout()
        Me.mnuButtonsMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'chkIncludeAllStaff
        '
        Me.chkIncludeAllStaff.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkIncludeAllStaff.Location = New System.Drawing.Point(5, 443)
        Me.chkIncludeAllStaff.Name = "chkIncludeAllStaff"
        Me.chkIncludeAllStaff.Size = New System.Drawing.Size(92, 40)
        Me.chkIncludeAllStaff.TabIndex = 7
        Me.chkIncludeAllStaff.Text = "Include All Staff"
        Me.chkIncludeAllStaff.UseVisualStyleBackColor = True
        Me.chkIncludeAllStaff.Visible = False
        '
        'chkIncludeCommon
        '
        Me.chkIncludeCommon.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkIncludeCommon.Location = New System.Drawing.Point(5, 375)
        Me.chkIncludeCommon.Name = "chkIncludeCommon"
        Me.chkIncludeCommon.Size = New System.Drawing.Size(92, 74)
        Me.chkIncludeCommon.TabIndex = 7
        Me.chkIncludeCommon.Text = "Include Common Menus and Buttons"
        Me.chkIncludeCommon.UseVisualStyleBackColor = True
        '
        'butRestart
        '
        Me.butRestart.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.butRestart.Location = New System.Drawing.Point(5, 540)
        Me.butRestart.Name = "butRestart"
        Me.butRestart.Size = New System.Drawing.Size(107, 48)
        Me.butRestart.TabIndex = 6
        Me.butRestart.Text = "Restart System"
        Me.butRestart.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 300.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.gbMenus, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.gbButtons, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.gbImages, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.gbStaff, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.gbDetails, 1, 1)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(118, 9)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 296.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 60.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(933, 582)
        Me.TableLayoutPanel1.TabIndex = 5
        '
        'gbMenus
        '
        Me.gbMenus.Controls.Add(Me.tvwMenus)
        Me.gbMenus.Controls.Add(Me.pbrLoad)
        Me.gbMenus.Controls.Add(Me.lblload)
        Me.gbMenus.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbMenus.Location = New System.Drawing.Point(3, 3)
        Me.gbMenus.Name = "gbMenus"
        Me.TableLayoutPanel1.SetRowSpan(Me.gbMenus, 2)
        Me.gbMenus.Size = New System.Drawing.Size(310, 404)
        Me.gbMenus.TabIndex = 6
        Me.gbMenus.TabStop = False
        Me.gbMenus.Text = "Visible Menus"
        '
        'tvwMenus
        '
        Me.tvwMenus.CheckBoxes = True
        Me.tvwMenus.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvwMenus.HideSelection = False
        Me.tvwMenus.Location = New System.Drawing.Point(3, 16)
        Me.tvwMenus.Name = "tvwMenus"
        Me.tvwMenus.Size = New System.Drawing.Size(304, 385)
        Me.tvwMenus.TabIndex = 2
        '
        'pbrLoad
        '
        Me.pbrLoad.Location = New System.Drawing.Point(11, 71)
        Me.pbrLoad.Name = "pbrLoad"
        Me.pbrLoad.Size = New System.Drawing.Size(95, 23)
        Me.pbrLoad.TabIndex = 7
        '
        'lblload
        '
        Me.lblload.AutoSize = True
        Me.lblload.Font = New System.Drawing.Font("Verdana", 14.0!)
        Me.lblload.Location = New System.Drawing.Point(7, 29)
        Me.lblload.Name = "lblload"
        Me.lblload.Size = New System.Drawing.Size(191, 23)
        Me.lblload.TabIndex = 6
        Me.lblload.Text = "Loading Images...."
        '
        'gbButtons
        '
        Me.gbButtons.Controls.Add(Me.dgvButtons)
        Me.gbButtons.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbButtons.Location = New System.Drawing.Point(319, 3)
        Me.gbButtons.Name = "gbButtons"
        Me.gbButtons.Size = New System.Drawing.Size(294, 108)
        Me.gbButtons.TabIndex = 8
        Me.gbButtons.TabStop = False
        Me.gbButtons.Text = "Visible Buttons"
        '
        'dgvButtons
        '
        Me.dgvButtons.AllowUserToAddRows = False
        Me.dgvButtons.AllowUserToDeleteRows = False
        Me.dgvButtons.AllowUserToOrderColumns = True
        Me.dgvButtons.AllowUserToResizeColumns = False
        Me.dgvButtons.AllowUserToResizeRows = False
        Me.dgvButtons.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvButtons.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvButtons.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvButtons.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvButtons.Location = New System.Drawing.Point(3, 16)
        Me.dgvButtons.Name = "dgvButtons"
        Me.dgvButtons.RowHeadersVisible = False
        Me.dgvButtons.Size = New System.Drawing.Size(288, 89)
        Me.dgvButtons.TabIndex = 0
        '
        'gbImages
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.gbImages, 3)
        Me.gbImages.Controls.Add(Me.lvImages)
        Me.gbImages.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbImages.Location = New System.Drawing.Point(3, 413)
        Me.gbImages.Name = "gbImages"
        Me.gbImages.Size = New System.Drawing.Size(927, 166)
        Me.gbImages.TabIndex = 7
        Me.gbImages.TabStop = False
        Me.gbImages.Text = "Images"
        '
        'lvImages
        '
        Me.lvImages.AllowDrop = True
        Me.lvImages.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvImages.HideSelection = False
        Me.lvImages.Location = New System.Drawing.Point(3, 16)
        Me.lvImages.Name = "lvImages"
        Me.lvImages.Size = New System.Drawing.Size(921, 147)
        Me.lvImages.TabIndex = 5
        Me.lvImages.UseCompatibleStateImageBehavior = False
        Me.lvImages.View = System.Windows.Forms.View.Tile
        '
        'gbStaff
        '
        Me.gbStaff.Controls.Add(Me.gbOtherStaff)
        Me.gbStaff.Controls.Add(Me.lstStaff)
        Me.gbStaff.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbStaff.Location = New System.Drawing.Point(619, 3)
        Me.gbStaff.Name = "gbStaff"
        Me.TableLayoutPanel1.SetRowSpan(Me.gbStaff, 2)
        Me.gbStaff.Size = New System.Drawing.Size(311, 404)
        Me.gbStaff.TabIndex = 9
        Me.gbStaff.TabStop = False
        Me.gbStaff.Text = "Staff"
        '
        'gbOtherStaff
        '
        Me.gbOtherStaff.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbOtherStaff.Controls.Add(Me.lstStaffOther)
        Me.gbOtherStaff.Location = New System.Drawing.Point(0, 195)
        Me.gbOtherStaff.Name = "gbOtherStaff"
        Me.gbOtherStaff.Size = New System.Drawing.Size(308, 209)
        Me.gbOtherStaff.TabIndex = 1
        Me.gbOtherStaff.TabStop = False
        Me.gbOtherStaff.Text = "Other Staff"
        '
        'lstStaffOther
        '
        Me.lstStaffOther.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstStaffOther.FormattingEnabled = True
        Me.lstStaffOther.IntegralHeight = False
        Me.lstStaffOther.Location = New System.Drawing.Point(3, 16)
        Me.lstStaffOther.Name = "lstStaffOther"
        Me.lstStaffOther.Size = New System.Drawing.Size(302, 190)
        Me.lstStaffOther.TabIndex = 1
        '
        'lstStaff
        '
        Me.lstStaff.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstStaff.FormattingEnabled = True
        Me.lstStaff.IntegralHeight = False
        Me.lstStaff.Location = New System.Drawing.Point(3, 16)
        Me.lstStaff.Name = "lstStaff"
        Me.lstStaff.Size = New System.Drawing.Size(305, 172)
        Me.lstStaff.TabIndex = 0
        '
        'gbDetails
        '
        Me.gbDetails.BackColor = System.Drawing.Color.Silver
        Me.gbDetails.Controls.Add(Me.gbButtonDetails)
        Me.gbDetails.Controls.Add(Me.gbMenuDetails)
        Me.gbDetails.Controls.Add(Me.gbStaffDetails)
        Me.gbDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbDetails.Location = New System.Drawing.Point(319, 117)
        Me.gbDetails.Name = "gbDetails"
        Me.gbDetails.Size = New System.Drawing.Size(294, 290)
        Me.gbDetails.TabIndex = 4
        Me.gbDetails.TabStop = False
        '
        'gbButtonDetails
        '
        Me.gbButtonDetails.BackColor = System.Drawing.SystemColors.Control
        Me.gbButtonDetails.Controls.Add(Me.clbButtonSecurity)
        Me.gbButtonDetails.Controls.Add(Me.txtButtonAdminFlags)
        Me.gbButtonDetails.Controls.Add(Me.cmbScreen)
        Me.gbButtonDetails.Controls.Add(Me.picButtonIcon)
        Me.gbButtonDetails.Controls.Add(Me.Label10)
        Me.gbButtonDetails.Controls.Add(Me.Label8)
        Me.gbButtonDetails.Controls.Add(Me.Label6)
        Me.gbButtonDetails.Controls.Add(Me.Label7)
        Me.gbButtonDetails.Controls.Add(Me.Label9)
        Me.gbButtonDetails.Controls.Add(Me.txtButtonName)
        Me.gbButtonDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbButtonDetails.Location = New System.Drawing.Point(3, 16)
        Me.gbButtonDetails.Name = "gbButtonDetails"
        Me.gbButtonDetails.Size = New System.Drawing.Size(288, 271)
        Me.gbButtonDetails.TabIndex = 1
        Me.gbButtonDetails.TabStop = False
        Me.gbButtonDetails.Text = "Button Details"
        Me.gbButtonDetails.Visible = False
        '
        'clbButtonSecurity
        '
        Me.clbButtonSecurity.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.clbButtonSecurity.CheckOnClick = True
        Me.clbButtonSecurity.FormattingEnabled = True
        Me.clbButtonSecurity.IntegralHeight = False
        Me.clbButtonSecurity.Location = New System.Drawing.Point(12, 65)
        Me.clbButtonSecurity.Name = "clbButtonSecurity"
        Me.clbButtonSecurity.Size = New System.Drawing.Size(68, 116)
        Me.clbButtonSecurity.TabIndex = 13
        '
        'txtButtonAdminFlags
        '
        Me.txtButtonAdminFlags.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtButtonAdminFlags.Location = New System.Drawing.Point(9, 245)
        Me.txtButtonAdminFlags.Name = "txtButtonAdminFlags"
        Me.txtButtonAdminFlags.Size = New System.Drawing.Size(264, 20)
        Me.txtButtonAdminFlags.TabIndex = 12
        '
        'cmbScreen
        '
        Me.cmbScreen.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmbScreen.FormattingEnabled = True
        Me.cmbScreen.Location = New System.Drawing.Point(9, 200)
        Me.cmbScreen.Name = "cmbScreen"
        Me.cmbScreen.Size = New System.Drawing.Size(264, 21)
        Me.cmbScreen.TabIndex = 11
        '
        'picButtonIcon
        '
        Me.picButtonIcon.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picButtonIcon.Location = New System.Drawing.Point(95, 65)
        Me.picButtonIcon.Name = "picButtonIcon"
        Me.picButtonIcon.Size = New System.Drawing.Size(178, 116)
        Me.picButtonIcon.TabIndex = 10
        Me.picButtonIcon.TabStop = False
        '
        'Label10
        '
        Me.Label10.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(6, 227)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(64, 13)
        Me.Label10.TabIndex = 8
        Me.Label10.Text = "Admin Flags"
        '
        'Label8
        '
        Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(6, 184)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(41, 13)
        Me.Label8.TabIndex = 8
        Me.Label8.Text = "Screen"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(6, 48)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(74, 13)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "Security Level"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(163, 45)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(36, 13)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = "Image"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(6, 22)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(35, 13)
        Me.Label9.TabIndex = 6
        Me.Label9.Text = "Name"
        '
        'txtButtonName
        '
        Me.txtButtonName.Location = New System.Drawing.Point(51, 19)
        Me.txtButtonName.Name = "txtButtonName"
        Me.txtButtonName.Size = New System.Drawing.Size(222, 20)
        Me.txtButtonName.TabIndex = 5
        '
        'gbMenuDetails
        '
        Me.gbMenuDetails.BackColor = System.Drawing.SystemColors.Control
        Me.gbMenuDetails.Controls.Add(Me.clbMenuSecurity)
        Me.gbMenuDetails.Controls.Add(Me.txtMenuAdminFlags)
        Me.gbMenuDetails.Controls.Add(Me.cmbScreenMenu)
        Me.gbMenuDetails.Controls.Add(Me.Label11)
        Me.gbMenuDetails.Controls.Add(Me.Label12)
        Me.gbMenuDetails.Controls.Add(Me.picIcon)
        Me.gbMenuDetails.Controls.Add(Me.Label5)
        Me.gbMenuDetails.Controls.Add(Me.Label4)
        Me.gbMenuDetails.Controls.Add(Me.Label3)
        Me.gbMenuDetails.Controls.Add(Me.txtMenuParent)
        Me.gbMenuDetails.Controls.Add(Me.Label2)
        Me.gbMenuDetails.Controls.Add(Me.txtMenuName)
        Me.gbMenuDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbMenuDetails.Location = New System.Drawing.Point(3, 16)
        Me.gbMenuDetails.Name = "gbMenuDetails"
        Me.gbMenuDetails.Size = New System.Drawing.Size(288, 271)
        Me.gbMenuDetails.TabIndex = 0
        Me.gbMenuDetails.TabStop = False
        Me.gbMenuDetails.Text = "Menu Details"
        '
        'clbMenuSecurity
        '
        Me.clbMenuSecurity.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.clbMenuSecurity.CheckOnClick = True
        Me.clbMenuSecurity.FormattingEnabled = True
        Me.clbMenuSecurity.IntegralHeight = False
        Me.clbMenuSecurity.Location = New System.Drawing.Point(9, 96)
        Me.clbMenuSecurity.Name = "clbMenuSecurity"
        Me.clbMenuSecurity.Size = New System.Drawing.Size(80, 85)
        Me.clbMenuSecurity.TabIndex = 17
        '
        'txtMenuAdminFlags
        '
        Me.txtMenuAdminFlags.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMenuAdminFlags.Location = New System.Drawing.Point(9, 243)
        Me.txtMenuAdminFlags.Name = "txtMenuAdminFlags"
        Me.txtMenuAdminFlags.Size = New System.Drawing.Size(264, 20)
        Me.txtMenuAdminFlags.TabIndex = 16
        '
        'cmbScreenMenu
        '
        Me.cmbScreenMenu.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbScreenMenu.FormattingEnabled = True
        Me.cmbScreenMenu.Location = New System.Drawing.Point(9, 203)
        Me.cmbScreenMenu.Name = "cmbScreenMenu"
        Me.cmbScreenMenu.Size = New System.Drawing.Size(264, 21)
        Me.cmbScreenMenu.TabIndex = 15
        '
        'Label11
        '
        Me.Label11.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(6, 227)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(64, 13)
        Me.Label11.TabIndex = 13
        Me.Label11.Text = "Admin Flags"
        '
        'Label12
        '
        Me.Label12.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(6, 184)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(41, 13)
        Me.Label12.TabIndex = 14
        Me.Label12.Text = "Screen"
        '
        'picIcon
        '
        Me.picIcon.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picIcon.Location = New System.Drawing.Point(95, 96)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.Size = New System.Drawing.Size(178, 85)
        Me.picIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.picIcon.TabIndex = 2
        Me.picIcon.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 74)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(74, 13)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "Security Level"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(138, 74)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(36, 13)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "Image"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 48)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(38, 13)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Parent"
        '
        'txtMenuParent
        '
        Me.txtMenuParent.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMenuParent.Location = New System.Drawing.Point(51, 45)
        Me.txtMenuParent.Name = "txtMenuParent"
        Me.txtMenuParent.Size = New System.Drawing.Size(222, 20)
        Me.txtMenuParent.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 22)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(35, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Name"
        '
        'txtMenuName
        '
        Me.txtMenuName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMenuName.Location = New System.Drawing.Point(51, 19)
        Me.txtMenuName.Name = "txtMenuName"
        Me.txtMenuName.Size = New System.Drawing.Size(222, 20)
        Me.txtMenuName.TabIndex = 0
        '
        'gbStaffDetails
        '
        Me.gbStaffDetails.BackColor = System.Drawing.SystemColors.Control
        Me.gbStaffDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbStaffDetails.Location = New System.Drawing.Point(3, 16)
        Me.gbStaffDetails.Name = "gbStaffDetails"
        Me.gbStaffDetails.Size = New System.Drawing.Size(288, 271)
        Me.gbStaffDetails.TabIndex = 1
        Me.gbStaffDetails.TabStop = False
        Me.gbStaffDetails.Text = "Staff Details"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(9, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Security Level"
        '
        'lstLevel
        '
        Me.lstLevel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lstLevel.FormattingEnabled = True
        Me.lstLevel.IntegralHeight = False
        Me.lstLevel.Location = New System.Drawing.Point(5, 25)
        Me.lstLevel.Name = "lstLevel"
        Me.lstLevel.Size = New System.Drawing.Size(107, 345)
        Me.lstLevel.TabIndex = 0
        '
        'mnuMenus
        '
        Me.mnuMenus.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuMenuItemAdd, Me.mnuItemRemove, Me.mnuMenuUp, Me.mnuMenuDown, Me.MoveSelectedMenusHereToolStripMenuItem})
        Me.mnuMenus.Name = "mnuMenus"
        Me.mnuMenus.Size = New System.Drawing.Size(216, 114)
        '
        'mnuMenuItemAdd
        '
        Me.mnuMenuItemAdd.Name = "mnuMenuItemAdd"
        Me.mnuMenuItemAdd.Size = New System.Drawing.Size(215, 22)
        Me.mnuMenuItemAdd.Text = "Add item to this menu"
        '
        'mnuItemRemove
        '
        Me.mnuItemRemove.Name = "mnuItemRemove"
        Me.mnuItemRemove.Size = New System.Drawing.Size(215, 22)
        Me.mnuItemRemove.Text = "Remove item"
        '
        'mnuMenuUp
        '
        Me.mnuMenuUp.Name = "mnuMenuUp"
        Me.mnuMenuUp.Size = New System.Drawing.Size(215, 22)
        Me.mnuMenuUp.Text = "Move up"
        '
        'mnuMenuDown
        '
        Me.mnuMenuDown.Name = "mnuMenuDown"
        Me.mnuMenuDown.Size = New System.Drawing.Size(215, 22)
        Me.mnuMenuDown.Text = "Move down"
        '
        'MoveSelectedMenusHereToolStripMenuItem
        '
        Me.MoveSelectedMenusHereToolStripMenuItem.Name = "MoveSelectedMenusHereToolStripMenuItem"
        Me.MoveSelectedMenusHereToolStripMenuItem.Size = New System.Drawing.Size(215, 22)
        Me.MoveSelectedMenusHereToolStripMenuItem.Text = "Move selected menus here"
        '
        'mnuButtonsMenu
        '
        Me.mnuButtonsMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuButtonAdd, Me.mnuButtonRemove, Me.mnuButtonMoveUp, Me.mnuButtonMoveDown})
        Me.mnuButtonsMenu.Name = "mnuMenus"
        Me.mnuButtonsMenu.Size = New System.Drawing.Size(157, 92)
        '
        'mnuButtonAdd
        '
        Me.mnuButtonAdd.Name = "mnuButtonAdd"
        Me.mnuButtonAdd.Size = New System.Drawing.Size(156, 22)
        Me.mnuButtonAdd.Text = "Add button"
        '
        'mnuButtonRemove
        '
        Me.mnuButtonRemove.Name = "mnuButtonRemove"
        Me.mnuButtonRemove.Size = New System.Drawing.Size(156, 22)
        Me.mnuButtonRemove.Text = "Remove button"
        '
        'mnuButtonMoveUp
        '
        Me.mnuButtonMoveUp.Name = "mnuButtonMoveUp"
        Me.mnuButtonMoveUp.Size = New System.Drawing.Size(156, 22)
        Me.mnuButtonMoveUp.Text = "Move up"
        '
        'mnuButtonMoveDown
        '
        Me.mnuButtonMoveDown.Name = "mnuButtonMoveDown"
        Me.mnuButtonMoveDown.Size = New System.Drawing.Size(156, 22)
        Me.mnuButtonMoveDown.Text = "Move down"
        '
        'frmSetupMenus
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1056, 594)
        Me.ControlBox = False
        Me.Controls.Add(Me.chkIncludeAllStaff)
        Me.Controls.Add(Me.chkIncludeCommon)
        Me.Controls.Add(Me.butRestart)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lstLevel)
        Me.Name = "frmSetupMenus"
        Me.Text = "Setup Menus and Buttons"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.gbMenus.ResumeLayout(False)
        Me.gbMenus.PerformLayout()
        Me.gbButtons.ResumeLayout(False)
        CType(Me.dgvButtons, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbImages.ResumeLayout(False)
        Me.gbStaff.ResumeLayout(False)
        Me.gbOtherStaff.ResumeLayout(False)
        Me.gbDetails.ResumeLayout(False)
        Me.gbButtonDetails.ResumeLayout(False)
        Me.gbButtonDetails.PerformLayout()
        CType(Me.picButtonIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbMenuDetails.ResumeLayout(False)
        Me.gbMenuDetails.PerformLayout()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.mnuMenus.ResumeLayout(False)
        Me.mnuButtonsMenu.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lstLevel As System.Windows.Forms.ListBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tvwMenus As System.Windows.Forms.TreeView
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lvImages As System.Windows.Forms.ListView
    Friend WithEvents gbMenus As System.Windows.Forms.GroupBox
    Friend WithEvents gbButtons As System.Windows.Forms.GroupBox
    Friend WithEvents gbImages As System.Windows.Forms.GroupBox
    Friend WithEvents gbDetails As System.Windows.Forms.GroupBox
    Friend WithEvents gbStaff As System.Windows.Forms.GroupBox
    Friend WithEvents lstStaff As System.Windows.Forms.ListBox
    Friend WithEvents gbMenuDetails As System.Windows.Forms.GroupBox
    Friend WithEvents picIcon As System.Windows.Forms.PictureBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtMenuParent As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtMenuName As System.Windows.Forms.TextBox
    Friend WithEvents gbStaffDetails As System.Windows.Forms.GroupBox
    Friend WithEvents gbButtonDetails As System.Windows.Forms.GroupBox
    Friend WithEvents dgvButtons As System.Windows.Forms.DataGridView
    Friend WithEvents picButtonIcon As System.Windows.Forms.PictureBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtButtonName As System.Windows.Forms.TextBox
    Friend WithEvents butRestart As System.Windows.Forms.Button
    Friend WithEvents cmbScreen As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtButtonAdminFlags As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtMenuAdminFlags As System.Windows.Forms.TextBox
    Friend WithEvents cmbScreenMenu As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents chkIncludeCommon As System.Windows.Forms.CheckBox
    Friend WithEvents clbButtonSecurity As System.Windows.Forms.CheckedListBox
    Friend WithEvents clbMenuSecurity As System.Windows.Forms.CheckedListBox
    Friend WithEvents chkIncludeAllStaff As System.Windows.Forms.CheckBox
    Friend WithEvents pbrLoad As System.Windows.Forms.ProgressBar
    Friend WithEvents lblload As System.Windows.Forms.Label
    Friend WithEvents mnuMenus As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuMenuItemAdd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuItemRemove As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMenuUp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMenuDown As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MoveSelectedMenusHereToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuButtonsMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuButtonAdd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuButtonRemove As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuButtonMoveUp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuButtonMoveDown As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents gbOtherStaff As System.Windows.Forms.GroupBox
    Friend WithEvents lstStaffOther As System.Windows.Forms.ListBox
End Class
