<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStaffFTReviews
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
        Me.components = New System.ComponentModel.Container
        Me.dgvReviews = New System.Windows.Forms.DataGridView
        Me.lblReview = New System.Windows.Forms.Label
        Me.lstStudent = New System.Windows.Forms.ListBox
        Me.lstRounds = New System.Windows.Forms.ListBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.chkLock = New System.Windows.Forms.CheckBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.cmbForm = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.lblDescription = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.lblNext = New System.Windows.Forms.Label
        Me.lblPrevious = New System.Windows.Forms.Label
        Me.lblMessage = New System.Windows.Forms.Label
        Me.cmsEntry = New System.Windows.Forms.ContextMenuStrip(Me.components)
        CType(Me.dgvReviews, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgvReviews
        '
        Me.dgvReviews.AllowUserToAddRows = False
        Me.dgvReviews.AllowUserToDeleteRows = False
        Me.dgvReviews.AllowUserToResizeColumns = False
        Me.dgvReviews.AllowUserToResizeRows = False
        Me.dgvReviews.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvReviews.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCellsExceptHeaders
        Me.dgvReviews.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvReviews.Location = New System.Drawing.Point(4, 30)
        Me.dgvReviews.Margin = New System.Windows.Forms.Padding(4)
        Me.dgvReviews.Name = "dgvReviews"
        Me.dgvReviews.RowHeadersWidth = 5
        Me.dgvReviews.Size = New System.Drawing.Size(1098, 693)
        Me.dgvReviews.TabIndex = 0
        '
        'lblReview
        '
        Me.lblReview.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblReview.BackColor = System.Drawing.Color.LightYellow
        Me.lblReview.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReview.Location = New System.Drawing.Point(8, 416)
        Me.lblReview.Margin = New System.Windows.Forms.Padding(4)
        Me.lblReview.Name = "lblReview"
        Me.lblReview.Size = New System.Drawing.Size(207, 80)
        Me.lblReview.TabIndex = 2
        Me.lblReview.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lstStudent
        '
        Me.lstStudent.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstStudent.FormattingEnabled = True
        Me.lstStudent.ItemHeight = 16
        Me.lstStudent.Location = New System.Drawing.Point(8, 78)
        Me.lstStudent.Margin = New System.Windows.Forms.Padding(4)
        Me.lstStudent.Name = "lstStudent"
        Me.lstStudent.Size = New System.Drawing.Size(205, 276)
        Me.lstStudent.TabIndex = 3
        '
        'lstRounds
        '
        Me.lstRounds.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstRounds.Enabled = False
        Me.lstRounds.FormattingEnabled = True
        Me.lstRounds.ItemHeight = 16
        Me.lstRounds.Location = New System.Drawing.Point(8, 519)
        Me.lstRounds.Margin = New System.Windows.Forms.Padding(4)
        Me.lstRounds.Name = "lstRounds"
        Me.lstRounds.Size = New System.Drawing.Size(205, 68)
        Me.lstRounds.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(8, 500)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(139, 17)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Previous Rounds"
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(8, 396)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(124, 17)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Current Round"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.BackColor = System.Drawing.SystemColors.Control
        Me.SplitContainer1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SplitContainer1.Location = New System.Drawing.Point(3, 4)
        Me.SplitContainer1.Margin = New System.Windows.Forms.Padding(4)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.chkLock)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label5)
        Me.SplitContainer1.Panel1.Controls.Add(Me.cmbForm)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label4)
        Me.SplitContainer1.Panel1.Controls.Add(Me.lblDescription)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label3)
        Me.SplitContainer1.Panel1.Controls.Add(Me.lstStudent)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label2)
        Me.SplitContainer1.Panel1.Controls.Add(Me.lblReview)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.lstRounds)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.lblNext)
        Me.SplitContainer1.Panel2.Controls.Add(Me.lblPrevious)
        Me.SplitContainer1.Panel2.Controls.Add(Me.dgvReviews)
        Me.SplitContainer1.Panel2.Controls.Add(Me.lblMessage)
        Me.SplitContainer1.Size = New System.Drawing.Size(1352, 726)
        Me.SplitContainer1.SplitterDistance = 225
        Me.SplitContainer1.SplitterWidth = 7
        Me.SplitContainer1.TabIndex = 7
        '
        'chkLock
        '
        Me.chkLock.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkLock.AutoSize = True
        Me.chkLock.Checked = True
        Me.chkLock.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkLock.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkLock.Location = New System.Drawing.Point(12, 362)
        Me.chkLock.Margin = New System.Windows.Forms.Padding(4)
        Me.chkLock.Name = "chkLock"
        Me.chkLock.Size = New System.Drawing.Size(154, 21)
        Me.chkLock.TabIndex = 12
        Me.chkLock.Text = "Reviews Locked"
        Me.chkLock.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label5.Location = New System.Drawing.Point(13, 10)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(163, 17)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "Registration Groups"
        Me.Label5.Visible = False
        '
        'cmbForm
        '
        Me.cmbForm.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbForm.FormattingEnabled = True
        Me.cmbForm.Location = New System.Drawing.Point(8, 30)
        Me.cmbForm.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbForm.Name = "cmbForm"
        Me.cmbForm.Size = New System.Drawing.Size(205, 24)
        Me.cmbForm.TabIndex = 10
        Me.cmbForm.Visible = False
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(8, 590)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(95, 17)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Description"
        '
        'lblDescription
        '
        Me.lblDescription.Anchor = (CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles))
        Me.lblDescription.BackColor = System.Drawing.Color.LightYellow
        Me.lblDescription.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDescription.Location = New System.Drawing.Point(8, 609)
        Me.lblDescription.Margin = New System.Windows.Forms.Padding(4)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(207, 110)
        Me.lblDescription.TabIndex = 8
        Me.lblDescription.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(8, 59)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(77, 17)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Students"
        '
        'lblNext
        '
        Me.lblNext.AutoSize = True
        Me.lblNext.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNext.Location = New System.Drawing.Point(632, 10)
        Me.lblNext.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblNext.Name = "lblNext"
        Me.lblNext.Size = New System.Drawing.Size(92, 17)
        Me.lblNext.TabIndex = 2
        Me.lblNext.Text = "Latest HTR"
        '
        'lblPrevious
        '
        Me.lblPrevious.AutoSize = True
        Me.lblPrevious.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrevious.Location = New System.Drawing.Point(4, 10)
        Me.lblPrevious.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblPrevious.Name = "lblPrevious"
        Me.lblPrevious.Size = New System.Drawing.Size(112, 17)
        Me.lblPrevious.TabIndex = 1
        Me.lblPrevious.Text = "Previous HTR"
        '
        'lblMessage
        '
        Me.lblMessage.AutoSize = True
        Me.lblMessage.BackColor = System.Drawing.SystemColors.Control
        Me.lblMessage.Font = New System.Drawing.Font("Verdana", 15.0!)
        Me.lblMessage.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblMessage.Location = New System.Drawing.Point(325, 0)
        Me.lblMessage.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(248, 31)
        Me.lblMessage.TabIndex = 3
        Me.lblMessage.Text = "Wait. Loading ......"
        Me.lblMessage.Visible = False
        '
        'cmsEntry
        '
        Me.cmsEntry.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.cmsEntry.Name = "cmsEntry"
        Me.cmsEntry.Size = New System.Drawing.Size(67, 4)
        '
        'frmStaffFTReviews
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1356, 731)
        Me.ControlBox = False
        Me.Controls.Add(Me.SplitContainer1)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmStaffFTReviews"
        Me.Text = "Reviews"
        CType(Me.dgvReviews, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgvReviews As System.Windows.Forms.DataGridView
    Friend WithEvents lblReview As System.Windows.Forms.Label
    Friend WithEvents lstStudent As System.Windows.Forms.ListBox
    Friend WithEvents lstRounds As System.Windows.Forms.ListBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblNext As System.Windows.Forms.Label
    Friend WithEvents lblPrevious As System.Windows.Forms.Label
    Friend WithEvents cmsEntry As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents lblMessage As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmbForm As System.Windows.Forms.ComboBox
    Friend WithEvents chkLock As System.Windows.Forms.CheckBox
End Class
