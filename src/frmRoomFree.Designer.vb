<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRoomFree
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
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.chkLessons = New System.Windows.Forms.CheckBox()
        Me.dgvDates = New System.Windows.Forms.DataGridView()
        Me.dgvLessons = New System.Windows.Forms.DataGridView()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.dgvDates, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvLessons, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.chkLessons)
        Me.SplitContainer1.Panel1.Controls.Add(Me.dgvDates)
        Me.SplitContainer1.Panel1MinSize = 160
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.dgvLessons)
        Me.SplitContainer1.Size = New System.Drawing.Size(852, 483)
        Me.SplitContainer1.SplitterDistance = 160
        Me.SplitContainer1.TabIndex = 0
        '
        'chkLessons
        '
        Me.chkLessons.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkLessons.AutoSize = True
        Me.chkLessons.Checked = True
        Me.chkLessons.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkLessons.Location = New System.Drawing.Point(12, 455)
        Me.chkLessons.Name = "chkLessons"
        Me.chkLessons.Size = New System.Drawing.Size(122, 17)
        Me.chkLessons.TabIndex = 1
        Me.chkLessons.Text = "Only Lesson Periods"
        Me.chkLessons.UseVisualStyleBackColor = True
        '
        'dgvDates
        '
        Me.dgvDates.AllowUserToAddRows = False
        Me.dgvDates.AllowUserToDeleteRows = False
        Me.dgvDates.AllowUserToResizeColumns = False
        Me.dgvDates.AllowUserToResizeRows = False
        Me.dgvDates.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.dgvDates.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvDates.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvDates.Location = New System.Drawing.Point(0, 0)
        Me.dgvDates.Name = "dgvDates"
        Me.dgvDates.RowHeadersVisible = False
        Me.dgvDates.Size = New System.Drawing.Size(157, 449)
        Me.dgvDates.TabIndex = 0
        '
        'dgvLessons
        '
        Me.dgvLessons.AllowUserToAddRows = False
        Me.dgvLessons.AllowUserToDeleteRows = False
        Me.dgvLessons.AllowUserToResizeColumns = False
        Me.dgvLessons.AllowUserToResizeRows = False
        Me.dgvLessons.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvLessons.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.Silver
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvLessons.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvLessons.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvLessons.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvLessons.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvLessons.Location = New System.Drawing.Point(0, 0)
        Me.dgvLessons.MultiSelect = False
        Me.dgvLessons.Name = "dgvLessons"
        Me.dgvLessons.RowHeadersVisible = False
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.Silver
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvLessons.RowsDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvLessons.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvLessons.Size = New System.Drawing.Size(688, 483)
        Me.dgvLessons.TabIndex = 2
        '
        'frmRoomFree
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(852, 483)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Name = "frmRoomFree"
        Me.Text = "Rooms Free"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.dgvDates, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvLessons, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents dgvDates As System.Windows.Forms.DataGridView
    Friend WithEvents chkLessons As System.Windows.Forms.CheckBox
    Friend WithEvents dgvLessons As System.Windows.Forms.DataGridView
End Class
