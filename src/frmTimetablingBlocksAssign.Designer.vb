<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmTimetablingBlocksAssign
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
        Me.components = New System.ComponentModel.Container
        Me.mnuBlocks = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.butSelectAll = New System.Windows.Forms.Button
        Me.butSelectNone = New System.Windows.Forms.Button
        Me.dgvBlockList = New System.Windows.Forms.DataGridView
        Me.lstYears = New System.Windows.Forms.ListBox
        Me.chkBlock = New System.Windows.Forms.CheckBox
        Me.pnlBlocks = New System.Windows.Forms.Panel
        Me.dgvBlocks = New System.Windows.Forms.DataGridView
        Me.scBlocks = New System.Windows.Forms.SplitContainer
        CType(Me.dgvBlockList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvBlocks, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.scBlocks, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.scBlocks.Panel1.SuspendLayout()
        Me.scBlocks.Panel2.SuspendLayout()
        Me.scBlocks.SuspendLayout()
        Me.SuspendLayout()
        '
        'mnuBlocks
        '
        Me.mnuBlocks.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.mnuBlocks.Name = "mnuBlocks"
        Me.mnuBlocks.Size = New System.Drawing.Size(67, 4)
        '
        'butSelectAll
        '
        Me.butSelectAll.Location = New System.Drawing.Point(12, 80)
        Me.butSelectAll.Name = "butSelectAll"
        Me.butSelectAll.Size = New System.Drawing.Size(195, 34)
        Me.butSelectAll.TabIndex = 5
        Me.butSelectAll.Text = "Select All Cells"
        Me.butSelectAll.UseVisualStyleBackColor = True
        '
        'butSelectNone
        '
        Me.butSelectNone.Location = New System.Drawing.Point(12, 43)
        Me.butSelectNone.Name = "butSelectNone"
        Me.butSelectNone.Size = New System.Drawing.Size(195, 34)
        Me.butSelectNone.TabIndex = 5
        Me.butSelectNone.Text = "Clear Cell Selection"
        Me.butSelectNone.UseVisualStyleBackColor = True
        '
        'dgvBlockList
        '
        Me.dgvBlockList.AllowUserToAddRows = False
        Me.dgvBlockList.AllowUserToDeleteRows = False
        Me.dgvBlockList.AllowUserToResizeColumns = False
        Me.dgvBlockList.AllowUserToResizeRows = False
        Me.dgvBlockList.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dgvBlockList.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvBlockList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvBlockList.Location = New System.Drawing.Point(12, 144)
        Me.dgvBlockList.Name = "dgvBlockList"
        Me.dgvBlockList.RowTemplate.Height = 24
        Me.dgvBlockList.Size = New System.Drawing.Size(297, 65)
        Me.dgvBlockList.TabIndex = 4
        '
        'lstYears
        '
        Me.lstYears.FormattingEnabled = True
        Me.lstYears.ItemHeight = 16
        Me.lstYears.Location = New System.Drawing.Point(219, 7)
        Me.lstYears.Name = "lstYears"
        Me.lstYears.Size = New System.Drawing.Size(96, 132)
        Me.lstYears.TabIndex = 2
        '
        'chkBlock
        '
        Me.chkBlock.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkBlock.BackColor = System.Drawing.Color.SteelBlue
        Me.chkBlock.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkBlock.ForeColor = System.Drawing.Color.White
        Me.chkBlock.Location = New System.Drawing.Point(12, 6)
        Me.chkBlock.Name = "chkBlock"
        Me.chkBlock.Size = New System.Drawing.Size(195, 34)
        Me.chkBlock.TabIndex = 1
        Me.chkBlock.Text = "Blocks"
        Me.chkBlock.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkBlock.UseVisualStyleBackColor = False
        '
        'pnlBlocks
        '
        Me.pnlBlocks.AutoScroll = True
        Me.pnlBlocks.BackColor = System.Drawing.Color.White
        Me.pnlBlocks.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBlocks.Location = New System.Drawing.Point(0, 0)
        Me.pnlBlocks.Name = "pnlBlocks"
        Me.pnlBlocks.Size = New System.Drawing.Size(991, 321)
        Me.pnlBlocks.TabIndex = 6
        Me.pnlBlocks.Visible = False
        '
        'dgvBlocks
        '
        Me.dgvBlocks.AllowUserToAddRows = False
        Me.dgvBlocks.AllowUserToDeleteRows = False
        Me.dgvBlocks.AllowUserToResizeColumns = False
        Me.dgvBlocks.AllowUserToResizeRows = False
        Me.dgvBlocks.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvBlocks.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvBlocks.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvBlocks.Location = New System.Drawing.Point(317, 7)
        Me.dgvBlocks.Name = "dgvBlocks"
        Me.dgvBlocks.RowTemplate.Height = 24
        Me.dgvBlocks.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvBlocks.Size = New System.Drawing.Size(671, 202)
        Me.dgvBlocks.TabIndex = 0
        '
        'scBlocks
        '
        Me.scBlocks.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.scBlocks.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scBlocks.Location = New System.Drawing.Point(0, 0)
        Me.scBlocks.Name = "scBlocks"
        Me.scBlocks.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'scBlocks.Panel1
        '
        Me.scBlocks.Panel1.BackColor = System.Drawing.Color.White
        Me.scBlocks.Panel1.Controls.Add(Me.chkBlock)
        Me.scBlocks.Panel1.Controls.Add(Me.dgvBlocks)
        Me.scBlocks.Panel1.Controls.Add(Me.butSelectAll)
        Me.scBlocks.Panel1.Controls.Add(Me.lstYears)
        Me.scBlocks.Panel1.Controls.Add(Me.butSelectNone)
        Me.scBlocks.Panel1.Controls.Add(Me.dgvBlockList)
        Me.scBlocks.Panel1MinSize = 207
        '
        'scBlocks.Panel2
        '
        Me.scBlocks.Panel2.Controls.Add(Me.pnlBlocks)
        Me.scBlocks.Size = New System.Drawing.Size(991, 551)
        Me.scBlocks.SplitterDistance = 220
        Me.scBlocks.SplitterWidth = 10
        Me.scBlocks.TabIndex = 7
        '
        'frmTimetablingBlocksAssign
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(991, 551)
        Me.ControlBox = False
        Me.Controls.Add(Me.scBlocks)
        Me.Name = "frmTimetablingBlocksAssign"
        Me.Text = "Assign Blocks"
        CType(Me.dgvBlockList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvBlocks, System.ComponentModel.ISupportInitialize).EndInit()
        Me.scBlocks.Panel1.ResumeLayout(False)
        Me.scBlocks.Panel2.ResumeLayout(False)
        CType(Me.scBlocks, System.ComponentModel.ISupportInitialize).EndInit()
        Me.scBlocks.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgvBlocks As System.Windows.Forms.DataGridView
    Friend WithEvents chkBlock As System.Windows.Forms.CheckBox
    Friend WithEvents lstYears As System.Windows.Forms.ListBox
    Friend WithEvents mnuBlocks As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents dgvBlockList As System.Windows.Forms.DataGridView
    Friend WithEvents butSelectNone As System.Windows.Forms.Button
    Friend WithEvents butSelectAll As System.Windows.Forms.Button
    Friend WithEvents pnlBlocks As System.Windows.Forms.Panel
    Friend WithEvents scBlocks As System.Windows.Forms.SplitContainer
End Class
