<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStaffTimetable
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
        Me.butMove = New System.Windows.Forms.Button()
        Me.scAdmin = New System.Windows.Forms.SplitContainer()
        Me.gbChoice = New System.Windows.Forms.GroupBox()
        Me.lstClassChoice = New System.Windows.Forms.ListBox()
        Me.butMoveCancel = New System.Windows.Forms.Button()
        Me.butMoveClass = New System.Windows.Forms.Button()
        Me.dgvBookings = New System.Windows.Forms.DataGridView()
        Me.lstRooms = New System.Windows.Forms.ListBox()
        Me.chkClashFilter = New System.Windows.Forms.CheckBox()
        Me.lblRooms = New System.Windows.Forms.Label()
        Me.butEmail = New System.Windows.Forms.Button()
        Me.chkHideBreaks = New System.Windows.Forms.CheckBox()
        Me.rbCode = New System.Windows.Forms.RadioButton()
        Me.rbDesc = New System.Windows.Forms.RadioButton()
        Me.lstDetails = New System.Windows.Forms.ListBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbStaff = New System.Windows.Forms.ComboBox()
        CType(Me.scAdmin, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.scAdmin.Panel1.SuspendLayout()
        Me.scAdmin.Panel2.SuspendLayout()
        Me.scAdmin.SuspendLayout()
        Me.gbChoice.SuspendLayout()
        CType(Me.dgvBookings, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'butMove
        '
        Me.butMove.BackColor = System.Drawing.SystemColors.Control
        Me.butMove.Location = New System.Drawing.Point(520, 41)
        Me.butMove.Margin = New System.Windows.Forms.Padding(4)
        Me.butMove.Name = "butMove"
        Me.butMove.Size = New System.Drawing.Size(111, 80)
        Me.butMove.TabIndex = 39
        Me.butMove.Text = "Class"
        Me.butMove.UseVisualStyleBackColor = False
        Me.butMove.Visible = False
        '
        'scAdmin
        '
        Me.scAdmin.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.scAdmin.Location = New System.Drawing.Point(4, 69)
        Me.scAdmin.Margin = New System.Windows.Forms.Padding(4)
        Me.scAdmin.Name = "scAdmin"
        '
        'scAdmin.Panel1
        '
        Me.scAdmin.Panel1.Controls.Add(Me.gbChoice)
        Me.scAdmin.Panel1.Controls.Add(Me.dgvBookings)
        '
        'scAdmin.Panel2
        '
        Me.scAdmin.Panel2.Controls.Add(Me.lstRooms)
        Me.scAdmin.Panel2.Controls.Add(Me.chkClashFilter)
        Me.scAdmin.Panel2.Controls.Add(Me.lblRooms)
        Me.scAdmin.Size = New System.Drawing.Size(1225, 630)
        Me.scAdmin.SplitterDistance = 895
        Me.scAdmin.SplitterWidth = 5
        Me.scAdmin.TabIndex = 38
        '
        'gbChoice
        '
        Me.gbChoice.Controls.Add(Me.lstClassChoice)
        Me.gbChoice.Controls.Add(Me.butMoveCancel)
        Me.gbChoice.Controls.Add(Me.butMoveClass)
        Me.gbChoice.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gbChoice.Location = New System.Drawing.Point(0, 0)
        Me.gbChoice.Margin = New System.Windows.Forms.Padding(4)
        Me.gbChoice.Name = "gbChoice"
        Me.gbChoice.Padding = New System.Windows.Forms.Padding(4)
        Me.gbChoice.Size = New System.Drawing.Size(895, 630)
        Me.gbChoice.TabIndex = 1
        Me.gbChoice.TabStop = False
        Me.gbChoice.Text = "Classes available to move"
        Me.gbChoice.Visible = False
        '
        'lstClassChoice
        '
        Me.lstClassChoice.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstClassChoice.Font = New System.Drawing.Font("Verdana", 14.0!)
        Me.lstClassChoice.FormattingEnabled = True
        Me.lstClassChoice.IntegralHeight = False
        Me.lstClassChoice.ItemHeight = 23
        Me.lstClassChoice.Location = New System.Drawing.Point(12, 26)
        Me.lstClassChoice.Margin = New System.Windows.Forms.Padding(4)
        Me.lstClassChoice.Name = "lstClassChoice"
        Me.lstClassChoice.Size = New System.Drawing.Size(742, 589)
        Me.lstClassChoice.TabIndex = 3
        '
        'butMoveCancel
        '
        Me.butMoveCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butMoveCancel.Location = New System.Drawing.Point(763, 112)
        Me.butMoveCancel.Margin = New System.Windows.Forms.Padding(4)
        Me.butMoveCancel.Name = "butMoveCancel"
        Me.butMoveCancel.Size = New System.Drawing.Size(113, 79)
        Me.butMoveCancel.TabIndex = 2
        Me.butMoveCancel.Text = "Cancel"
        Me.butMoveCancel.UseVisualStyleBackColor = True
        '
        'butMoveClass
        '
        Me.butMoveClass.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butMoveClass.Location = New System.Drawing.Point(763, 26)
        Me.butMoveClass.Margin = New System.Windows.Forms.Padding(4)
        Me.butMoveClass.Name = "butMoveClass"
        Me.butMoveClass.Size = New System.Drawing.Size(113, 79)
        Me.butMoveClass.TabIndex = 1
        Me.butMoveClass.Text = "Move"
        Me.butMoveClass.UseVisualStyleBackColor = True
        '
        'dgvBookings
        '
        Me.dgvBookings.AllowUserToAddRows = False
        Me.dgvBookings.AllowUserToDeleteRows = False
        Me.dgvBookings.AllowUserToResizeColumns = False
        Me.dgvBookings.AllowUserToResizeRows = False
        Me.dgvBookings.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvBookings.CausesValidation = False
        Me.dgvBookings.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvBookings.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvBookings.Location = New System.Drawing.Point(4, 4)
        Me.dgvBookings.Margin = New System.Windows.Forms.Padding(4)
        Me.dgvBookings.MultiSelect = False
        Me.dgvBookings.Name = "dgvBookings"
        Me.dgvBookings.RowHeadersVisible = False
        Me.dgvBookings.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvBookings.ScrollBars = System.Windows.Forms.ScrollBars.Horizontal
        Me.dgvBookings.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvBookings.Size = New System.Drawing.Size(887, 623)
        Me.dgvBookings.TabIndex = 0
        '
        'lstRooms
        '
        Me.lstRooms.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstRooms.FormattingEnabled = True
        Me.lstRooms.Location = New System.Drawing.Point(15, 59)
        Me.lstRooms.Margin = New System.Windows.Forms.Padding(4)
        Me.lstRooms.Name = "lstRooms"
        Me.lstRooms.Size = New System.Drawing.Size(288, 537)
        Me.lstRooms.TabIndex = 2
        '
        'chkClashFilter
        '
        Me.chkClashFilter.AutoSize = True
        Me.chkClashFilter.Location = New System.Drawing.Point(19, 11)
        Me.chkClashFilter.Margin = New System.Windows.Forms.Padding(4)
        Me.chkClashFilter.Name = "chkClashFilter"
        Me.chkClashFilter.Size = New System.Drawing.Size(164, 17)
        Me.chkClashFilter.TabIndex = 1
        Me.chkClashFilter.Text = "Show Staff with Clashes"
        Me.chkClashFilter.UseVisualStyleBackColor = True
        '
        'lblRooms
        '
        Me.lblRooms.AutoSize = True
        Me.lblRooms.Location = New System.Drawing.Point(3, 36)
        Me.lblRooms.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblRooms.Name = "lblRooms"
        Me.lblRooms.Size = New System.Drawing.Size(46, 13)
        Me.lblRooms.TabIndex = 0
        Me.lblRooms.Text = "Rooms"
        '
        'butEmail
        '
        Me.butEmail.Image = My.Resources.Resources.ExamSeatingOne
        Me.butEmail.Location = New System.Drawing.Point(416, 5)
        Me.butEmail.Margin = New System.Windows.Forms.Padding(4)
        Me.butEmail.Name = "butEmail"
        Me.butEmail.Size = New System.Drawing.Size(63, 55)
        Me.butEmail.TabIndex = 37
        Me.butEmail.UseVisualStyleBackColor = True
        '
        'chkHideBreaks
        '
        Me.chkHideBreaks.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkHideBreaks.AutoSize = True
        Me.chkHideBreaks.Checked = True
        Me.chkHideBreaks.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkHideBreaks.Location = New System.Drawing.Point(1134, 39)
        Me.chkHideBreaks.Margin = New System.Windows.Forms.Padding(4)
        Me.chkHideBreaks.Name = "chkHideBreaks"
        Me.chkHideBreaks.Size = New System.Drawing.Size(95, 17)
        Me.chkHideBreaks.TabIndex = 5
        Me.chkHideBreaks.Text = "Hide Breaks"
        Me.chkHideBreaks.UseVisualStyleBackColor = True
        '
        'rbCode
        '
        Me.rbCode.AutoSize = True
        Me.rbCode.Location = New System.Drawing.Point(241, 41)
        Me.rbCode.Margin = New System.Windows.Forms.Padding(4)
        Me.rbCode.Name = "rbCode"
        Me.rbCode.Size = New System.Drawing.Size(86, 17)
        Me.rbCode.TabIndex = 4
        Me.rbCode.Text = "Staff Code"
        Me.rbCode.UseVisualStyleBackColor = True
        '
        'rbDesc
        '
        Me.rbDesc.AutoSize = True
        Me.rbDesc.Checked = True
        Me.rbDesc.Location = New System.Drawing.Point(113, 41)
        Me.rbDesc.Margin = New System.Windows.Forms.Padding(4)
        Me.rbDesc.Name = "rbDesc"
        Me.rbDesc.Size = New System.Drawing.Size(77, 17)
        Me.rbDesc.TabIndex = 4
        Me.rbDesc.TabStop = True
        Me.rbDesc.Text = "Surname"
        Me.rbDesc.UseVisualStyleBackColor = True
        '
        'lstDetails
        '
        Me.lstDetails.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstDetails.FormattingEnabled = True
        Me.lstDetails.Location = New System.Drawing.Point(573, 7)
        Me.lstDetails.Margin = New System.Windows.Forms.Padding(4)
        Me.lstDetails.Name = "lstDetails"
        Me.lstDetails.Size = New System.Drawing.Size(535, 43)
        Me.lstDetails.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(487, 11)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(52, 16)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Details"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(0, 41)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(57, 16)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Sort by"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(0, 11)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(41, 16)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Staff"
        '
        'cmbStaff
        '
        Me.cmbStaff.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbStaff.FormattingEnabled = True
        Me.cmbStaff.Location = New System.Drawing.Point(69, 7)
        Me.cmbStaff.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbStaff.Name = "cmbStaff"
        Me.cmbStaff.Size = New System.Drawing.Size(337, 24)
        Me.cmbStaff.TabIndex = 1
        '
        'frmStaffTimetable
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1241, 699)
        Me.ControlBox = False
        Me.Controls.Add(Me.butMove)
        Me.Controls.Add(Me.scAdmin)
        Me.Controls.Add(Me.butEmail)
        Me.Controls.Add(Me.chkHideBreaks)
        Me.Controls.Add(Me.rbCode)
        Me.Controls.Add(Me.rbDesc)
        Me.Controls.Add(Me.lstDetails)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmbStaff)
        Me.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmStaffTimetable"
        Me.Text = "Staff Timetables"
        Me.scAdmin.Panel1.ResumeLayout(False)
        Me.scAdmin.Panel2.ResumeLayout(False)
        Me.scAdmin.Panel2.PerformLayout()
        CType(Me.scAdmin, System.ComponentModel.ISupportInitialize).EndInit()
        Me.scAdmin.ResumeLayout(False)
        Me.gbChoice.ResumeLayout(False)
        CType(Me.dgvBookings, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgvBookings As System.Windows.Forms.DataGridView
    Friend WithEvents cmbStaff As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lstDetails As System.Windows.Forms.ListBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents rbDesc As System.Windows.Forms.RadioButton
    Friend WithEvents rbCode As System.Windows.Forms.RadioButton
    Friend WithEvents chkHideBreaks As System.Windows.Forms.CheckBox
    Friend WithEvents butEmail As System.Windows.Forms.Button
    Friend WithEvents scAdmin As System.Windows.Forms.SplitContainer
    Friend WithEvents butMove As System.Windows.Forms.Button
    Friend WithEvents gbChoice As System.Windows.Forms.GroupBox
    Friend WithEvents lstClassChoice As System.Windows.Forms.ListBox
    Friend WithEvents butMoveCancel As System.Windows.Forms.Button
    Friend WithEvents butMoveClass As System.Windows.Forms.Button
    Friend WithEvents lstRooms As System.Windows.Forms.ListBox
    Friend WithEvents chkClashFilter As System.Windows.Forms.CheckBox
    Friend WithEvents lblRooms As System.Windows.Forms.Label
End Class
