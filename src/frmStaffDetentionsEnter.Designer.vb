<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStaffDetentionsEnter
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmStaffDetentionsEnter))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.butClass = New System.Windows.Forms.RadioButton()
        Me.butForm = New System.Windows.Forms.RadioButton()
        Me.lstFilter1 = New System.Windows.Forms.ListBox()
        Me.lstFilter2 = New System.Windows.Forms.ListBox()
        Me.lstYear = New System.Windows.Forms.ListBox()
        Me.clstStudents = New System.Windows.Forms.CheckedListBox()
        Me.gbWhy = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtReason = New System.Windows.Forms.TextBox()
        Me.butMoveDate = New System.Windows.Forms.Button()
        Me.butRemove = New System.Windows.Forms.Button()
        Me.butGive = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dgvDetentions = New System.Windows.Forms.DataGridView()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.dtpDetention = New System.Windows.Forms.DateTimePicker()
        Me.gbWho = New System.Windows.Forms.GroupBox()
        Me.gbWhen = New System.Windows.Forms.GroupBox()
        Me.gbWhat = New System.Windows.Forms.GroupBox()
        Me.rbSchool = New System.Windows.Forms.RadioButton()
        Me.rbFaculty = New System.Windows.Forms.RadioButton()
        Me.rbDepartment = New System.Windows.Forms.RadioButton()
        Me.rbLunch = New System.Windows.Forms.RadioButton()
        Me.rbWarning = New System.Windows.Forms.RadioButton()
        Me.dtpMoveDate = New System.Windows.Forms.DateTimePicker()
        Me.GroupBox1.SuspendLayout()
        Me.gbWhy.SuspendLayout()
        CType(Me.dgvDetentions, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbWho.SuspendLayout()
        Me.gbWhen.SuspendLayout()
        Me.gbWhat.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.butClass)
        Me.GroupBox1.Controls.Add(Me.butForm)
        Me.GroupBox1.Controls.Add(Me.lstFilter1)
        Me.GroupBox1.Controls.Add(Me.lstFilter2)
        Me.GroupBox1.Controls.Add(Me.lstYear)
        Me.GroupBox1.Location = New System.Drawing.Point(2, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(132, 305)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Find Student by ...."
        '
        'butClass
        '
        Me.butClass.AutoSize = True
        Me.butClass.Location = New System.Drawing.Point(10, 39)
        Me.butClass.Name = "butClass"
        Me.butClass.Size = New System.Drawing.Size(89, 17)
        Me.butClass.TabIndex = 1
        Me.butClass.Text = "Subject Class"
        Me.butClass.UseVisualStyleBackColor = True
        '
        'butForm
        '
        Me.butForm.AutoSize = True
        Me.butForm.Checked = True
        Me.butForm.Location = New System.Drawing.Point(10, 16)
        Me.butForm.Name = "butForm"
        Me.butForm.Size = New System.Drawing.Size(113, 17)
        Me.butForm.TabIndex = 0
        Me.butForm.TabStop = True
        Me.butForm.Text = "Registration Group"
        Me.butForm.UseVisualStyleBackColor = True
        '
        'lstFilter1
        '
        Me.lstFilter1.FormattingEnabled = True
        Me.lstFilter1.Location = New System.Drawing.Point(6, 162)
        Me.lstFilter1.Name = "lstFilter1"
        Me.lstFilter1.Size = New System.Drawing.Size(117, 69)
        Me.lstFilter1.TabIndex = 1
        '
        'lstFilter2
        '
        Me.lstFilter2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstFilter2.FormattingEnabled = True
        Me.lstFilter2.IntegralHeight = False
        Me.lstFilter2.Location = New System.Drawing.Point(6, 237)
        Me.lstFilter2.Name = "lstFilter2"
        Me.lstFilter2.Size = New System.Drawing.Size(117, 62)
        Me.lstFilter2.TabIndex = 3
        Me.lstFilter2.Visible = False
        '
        'lstYear
        '
        Me.lstYear.FormattingEnabled = True
        Me.lstYear.Location = New System.Drawing.Point(6, 61)
        Me.lstYear.Name = "lstYear"
        Me.lstYear.Size = New System.Drawing.Size(117, 95)
        Me.lstYear.TabIndex = 2
        '
        'clstStudents
        '
        Me.clstStudents.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.clstStudents.CheckOnClick = True
        Me.clstStudents.FormattingEnabled = True
        Me.clstStudents.IntegralHeight = False
        Me.clstStudents.Location = New System.Drawing.Point(6, 19)
        Me.clstStudents.Name = "clstStudents"
        Me.clstStudents.Size = New System.Drawing.Size(201, 273)
        Me.clstStudents.TabIndex = 4
        '
        'gbWhy
        '
        Me.gbWhy.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbWhy.Controls.Add(Me.Label2)
        Me.gbWhy.Controls.Add(Me.txtReason)
        Me.gbWhy.Location = New System.Drawing.Point(362, 3)
        Me.gbWhy.Name = "gbWhy"
        Me.gbWhy.Size = New System.Drawing.Size(216, 298)
        Me.gbWhy.TabIndex = 5
        Me.gbWhy.TabStop = False
        Me.gbWhy.Text = "Why"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 18)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(44, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Reason"
        '
        'txtReason
        '
        Me.txtReason.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtReason.Location = New System.Drawing.Point(6, 38)
        Me.txtReason.Multiline = True
        Me.txtReason.Name = "txtReason"
        Me.txtReason.Size = New System.Drawing.Size(204, 254)
        Me.txtReason.TabIndex = 1
        '
        'butMoveDate
        '
        Me.butMoveDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.butMoveDate.Location = New System.Drawing.Point(8, 434)
        Me.butMoveDate.Name = "butMoveDate"
        Me.butMoveDate.Size = New System.Drawing.Size(126, 30)
        Me.butMoveDate.TabIndex = 5
        Me.butMoveDate.Text = "Move to New Date"
        Me.butMoveDate.UseVisualStyleBackColor = True
        '
        'butRemove
        '
        Me.butRemove.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.butRemove.Location = New System.Drawing.Point(8, 372)
        Me.butRemove.Name = "butRemove"
        Me.butRemove.Size = New System.Drawing.Size(126, 30)
        Me.butRemove.TabIndex = 3
        Me.butRemove.Text = "Remove Detention"
        Me.butRemove.UseVisualStyleBackColor = True
        '
        'butGive
        '
        Me.butGive.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butGive.Location = New System.Drawing.Point(584, 262)
        Me.butGive.Name = "butGive"
        Me.butGive.Size = New System.Drawing.Size(148, 39)
        Me.butGive.TabIndex = 3
        Me.butGive.Text = "Give Detention"
        Me.butGive.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(79, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Detention Date"
        '
        'dgvDetentions
        '
        Me.dgvDetentions.AllowUserToAddRows = False
        Me.dgvDetentions.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvDetentions.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvDetentions.Location = New System.Drawing.Point(146, 307)
        Me.dgvDetentions.Name = "dgvDetentions"
        Me.dgvDetentions.RowTemplate.Height = 24
        Me.dgvDetentions.Size = New System.Drawing.Size(586, 159)
        Me.dgvDetentions.TabIndex = 6
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label3.Font = New System.Drawing.Font("Verdana", 10.0!)
        Me.Label3.Location = New System.Drawing.Point(9, 332)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(125, 37)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Existing Detentions Given"
        '
        'dtpDetention
        '
        Me.dtpDetention.Location = New System.Drawing.Point(6, 38)
        Me.dtpDetention.Name = "dtpDetention"
        Me.dtpDetention.Size = New System.Drawing.Size(135, 20)
        Me.dtpDetention.TabIndex = 6
        '
        'gbWho
        '
        Me.gbWho.Controls.Add(Me.clstStudents)
        Me.gbWho.Location = New System.Drawing.Point(140, 3)
        Me.gbWho.Name = "gbWho"
        Me.gbWho.Size = New System.Drawing.Size(216, 298)
        Me.gbWho.TabIndex = 8
        Me.gbWho.TabStop = False
        Me.gbWho.Text = "Give Detentions to .."
        '
        'gbWhen
        '
        Me.gbWhen.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbWhen.Controls.Add(Me.dtpDetention)
        Me.gbWhen.Controls.Add(Me.Label1)
        Me.gbWhen.Location = New System.Drawing.Point(584, 4)
        Me.gbWhen.Name = "gbWhen"
        Me.gbWhen.Size = New System.Drawing.Size(148, 78)
        Me.gbWhen.TabIndex = 9
        Me.gbWhen.TabStop = False
        Me.gbWhen.Text = "When"
        '
        'gbWhat
        '
        Me.gbWhat.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbWhat.Controls.Add(Me.rbSchool)
        Me.gbWhat.Controls.Add(Me.rbFaculty)
        Me.gbWhat.Controls.Add(Me.rbDepartment)
        Me.gbWhat.Controls.Add(Me.rbLunch)
        Me.gbWhat.Controls.Add(Me.rbWarning)
        Me.gbWhat.Location = New System.Drawing.Point(584, 88)
        Me.gbWhat.Name = "gbWhat"
        Me.gbWhat.Size = New System.Drawing.Size(148, 168)
        Me.gbWhat.TabIndex = 10
        Me.gbWhat.TabStop = False
        Me.gbWhat.Text = "What Type"
        '
        'rbSchool
        '
        Me.rbSchool.AutoSize = True
        Me.rbSchool.Enabled = False
        Me.rbSchool.Location = New System.Drawing.Point(9, 111)
        Me.rbSchool.Name = "rbSchool"
        Me.rbSchool.Size = New System.Drawing.Size(107, 17)
        Me.rbSchool.TabIndex = 1
        Me.rbSchool.Text = "School Detention"
        Me.rbSchool.UseVisualStyleBackColor = True
        Me.rbSchool.Visible = False
        '
        'rbFaculty
        '
        Me.rbFaculty.AutoSize = True
        Me.rbFaculty.Enabled = False
        Me.rbFaculty.Location = New System.Drawing.Point(9, 88)
        Me.rbFaculty.Name = "rbFaculty"
        Me.rbFaculty.Size = New System.Drawing.Size(108, 17)
        Me.rbFaculty.TabIndex = 0
        Me.rbFaculty.Text = "Faculty Detention"
        Me.rbFaculty.UseVisualStyleBackColor = True
        Me.rbFaculty.Visible = False
        '
        'rbDepartment
        '
        Me.rbDepartment.AutoSize = True
        Me.rbDepartment.Enabled = False
        Me.rbDepartment.Location = New System.Drawing.Point(9, 65)
        Me.rbDepartment.Name = "rbDepartment"
        Me.rbDepartment.Size = New System.Drawing.Size(129, 17)
        Me.rbDepartment.TabIndex = 0
        Me.rbDepartment.Text = "Department Detention"
        Me.rbDepartment.UseVisualStyleBackColor = True
        Me.rbDepartment.Visible = False
        '
        'rbLunch
        '
        Me.rbLunch.AutoSize = True
        Me.rbLunch.Checked = True
        Me.rbLunch.Location = New System.Drawing.Point(9, 42)
        Me.rbLunch.Name = "rbLunch"
        Me.rbLunch.Size = New System.Drawing.Size(104, 17)
        Me.rbLunch.TabIndex = 0
        Me.rbLunch.TabStop = True
        Me.rbLunch.Text = "Lunch Detention"
        Me.rbLunch.UseVisualStyleBackColor = True
        '
        'rbWarning
        '
        Me.rbWarning.AutoSize = True
        Me.rbWarning.Enabled = False
        Me.rbWarning.Location = New System.Drawing.Point(9, 19)
        Me.rbWarning.Name = "rbWarning"
        Me.rbWarning.Size = New System.Drawing.Size(65, 17)
        Me.rbWarning.TabIndex = 0
        Me.rbWarning.Text = "Warning"
        Me.rbWarning.UseVisualStyleBackColor = True
        Me.rbWarning.Visible = False
        '
        'dtpMoveDate
        '
        Me.dtpMoveDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dtpMoveDate.Location = New System.Drawing.Point(6, 408)
        Me.dtpMoveDate.Name = "dtpMoveDate"
        Me.dtpMoveDate.Size = New System.Drawing.Size(131, 20)
        Me.dtpMoveDate.TabIndex = 11
        '
        'frmStaffDetentionsEnter
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(737, 471)
        Me.ControlBox = False
        Me.Controls.Add(Me.dtpMoveDate)
        Me.Controls.Add(Me.gbWhat)
        Me.Controls.Add(Me.butMoveDate)
        Me.Controls.Add(Me.gbWhen)
        Me.Controls.Add(Me.butRemove)
        Me.Controls.Add(Me.gbWho)
        Me.Controls.Add(Me.butGive)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.dgvDetentions)
        Me.Controls.Add(Me.gbWhy)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmStaffDetentionsEnter"
        Me.Text = "Fill In Detention"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.gbWhy.ResumeLayout(False)
        Me.gbWhy.PerformLayout()
        CType(Me.dgvDetentions, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbWho.ResumeLayout(False)
        Me.gbWhen.ResumeLayout(False)
        Me.gbWhen.PerformLayout()
        Me.gbWhat.ResumeLayout(False)
        Me.gbWhat.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents butClass As System.Windows.Forms.RadioButton
    Friend WithEvents butForm As System.Windows.Forms.RadioButton
    Friend WithEvents lstFilter1 As System.Windows.Forms.ListBox
    Friend WithEvents lstYear As System.Windows.Forms.ListBox
    Friend WithEvents lstFilter2 As System.Windows.Forms.ListBox
    Friend WithEvents clstStudents As System.Windows.Forms.CheckedListBox
    Friend WithEvents gbWhy As System.Windows.Forms.GroupBox
    Friend WithEvents txtReason As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents butGive As System.Windows.Forms.Button
    Friend WithEvents butRemove As System.Windows.Forms.Button
    Friend WithEvents butMoveDate As System.Windows.Forms.Button
    Friend WithEvents dgvDetentions As System.Windows.Forms.DataGridView
    Friend WithEvents dtpDetention As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents gbWho As System.Windows.Forms.GroupBox
    Friend WithEvents gbWhen As System.Windows.Forms.GroupBox
    Friend WithEvents gbWhat As System.Windows.Forms.GroupBox
    Friend WithEvents rbSchool As System.Windows.Forms.RadioButton
    Friend WithEvents rbFaculty As System.Windows.Forms.RadioButton
    Friend WithEvents rbDepartment As System.Windows.Forms.RadioButton
    Friend WithEvents rbLunch As System.Windows.Forms.RadioButton
    Friend WithEvents rbWarning As System.Windows.Forms.RadioButton
    Friend WithEvents dtpMoveDate As System.Windows.Forms.DateTimePicker

End Class
