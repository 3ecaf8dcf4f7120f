<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTimetablingChoices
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
        Me.Button1 = New System.Windows.Forms.Button
        Me.cmbChoices = New System.Windows.Forms.ComboBox
        Me.cmbYear = New System.Windows.Forms.ComboBox
        Me.lblChoices = New System.Windows.Forms.Label
        Me.lblYear = New System.Windows.Forms.Label
        Me.scMain = New System.Windows.Forms.SplitContainer
        Me.scSubjects = New System.Windows.Forms.SplitContainer
        Me.Label1 = New System.Windows.Forms.Label
        Me.dgvSubjectsChosen = New System.Windows.Forms.DataGridView
        Me.Label2 = New System.Windows.Forms.Label
        Me.dgvSubjectsAvailable = New System.Windows.Forms.DataGridView
        Me.Label3 = New System.Windows.Forms.Label
        Me.dgvChoices = New System.Windows.Forms.DataGridView
        Me.chkOrder = New System.Windows.Forms.CheckBox
        CType(Me.scMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.scMain.Panel1.SuspendLayout()
        Me.scMain.Panel2.SuspendLayout()
        Me.scMain.SuspendLayout()
        CType(Me.scSubjects, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.scSubjects.Panel1.SuspendLayout()
        Me.scSubjects.Panel2.SuspendLayout()
        Me.scSubjects.SuspendLayout()
        CType(Me.dgvSubjectsChosen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvSubjectsAvailable, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvChoices, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(419, 5)
        Me.Button1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(149, 28)
        Me.Button1.TabIndex = 4
        Me.Button1.Text = "Use Option Wizard"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'cmbChoices
        '
        Me.cmbChoices.FormattingEnabled = True
        Me.cmbChoices.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10"})
        Me.cmbChoices.Location = New System.Drawing.Point(284, 7)
        Me.cmbChoices.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmbChoices.Name = "cmbChoices"
        Me.cmbChoices.Size = New System.Drawing.Size(88, 24)
        Me.cmbChoices.TabIndex = 2
        '
        'cmbYear
        '
        Me.cmbYear.FormattingEnabled = True
        Me.cmbYear.Location = New System.Drawing.Point(57, 7)
        Me.cmbYear.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmbYear.Name = "cmbYear"
        Me.cmbYear.Size = New System.Drawing.Size(88, 24)
        Me.cmbYear.TabIndex = 2
        '
        'lblChoices
        '
        Me.lblChoices.AutoSize = True
        Me.lblChoices.Location = New System.Drawing.Point(177, 11)
        Me.lblChoices.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblChoices.Name = "lblChoices"
        Me.lblChoices.Size = New System.Drawing.Size(95, 17)
        Me.lblChoices.TabIndex = 1
        Me.lblChoices.Text = "No of Options"
        '
        'lblYear
        '
        Me.lblYear.AutoSize = True
        Me.lblYear.Location = New System.Drawing.Point(11, 11)
        Me.lblYear.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblYear.Name = "lblYear"
        Me.lblYear.Size = New System.Drawing.Size(38, 17)
        Me.lblYear.TabIndex = 1
        Me.lblYear.Text = "Year"
        '
        'scMain
        '
        Me.scMain.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.scMain.Location = New System.Drawing.Point(5, 41)
        Me.scMain.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.scMain.Name = "scMain"
        '
        'scMain.Panel1
        '
        Me.scMain.Panel1.Controls.Add(Me.scSubjects)
        '
        'scMain.Panel2
        '
        Me.scMain.Panel2.Controls.Add(Me.Label3)
        Me.scMain.Panel2.Controls.Add(Me.dgvChoices)
        Me.scMain.Panel2.Controls.Add(Me.chkOrder)
        Me.scMain.Size = New System.Drawing.Size(1092, 657)
        Me.scMain.SplitterDistance = 329
        Me.scMain.SplitterWidth = 5
        Me.scMain.TabIndex = 7
        '
        'scSubjects
        '
        Me.scSubjects.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.scSubjects.BackColor = System.Drawing.SystemColors.Control
        Me.scSubjects.ForeColor = System.Drawing.SystemColors.ControlText
        Me.scSubjects.Location = New System.Drawing.Point(4, 4)
        Me.scSubjects.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.scSubjects.Name = "scSubjects"
        Me.scSubjects.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'scSubjects.Panel1
        '
        Me.scSubjects.Panel1.Controls.Add(Me.Label1)
        Me.scSubjects.Panel1.Controls.Add(Me.dgvSubjectsChosen)
        '
        'scSubjects.Panel2
        '
        Me.scSubjects.Panel2.Controls.Add(Me.Label2)
        Me.scSubjects.Panel2.Controls.Add(Me.dgvSubjectsAvailable)
        Me.scSubjects.Size = New System.Drawing.Size(321, 650)
        Me.scSubjects.SplitterDistance = 318
        Me.scSubjects.SplitterWidth = 12
        Me.scSubjects.TabIndex = 6
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(4, 0)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(114, 17)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Chosen Subjects"
        '
        'dgvSubjectsChosen
        '
        Me.dgvSubjectsChosen.AllowUserToAddRows = False
        Me.dgvSubjectsChosen.AllowUserToDeleteRows = False
        Me.dgvSubjectsChosen.AllowUserToOrderColumns = True
        Me.dgvSubjectsChosen.AllowUserToResizeColumns = False
        Me.dgvSubjectsChosen.AllowUserToResizeRows = False
        Me.dgvSubjectsChosen.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvSubjectsChosen.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvSubjectsChosen.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvSubjectsChosen.Location = New System.Drawing.Point(8, 20)
        Me.dgvSubjectsChosen.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.dgvSubjectsChosen.MultiSelect = False
        Me.dgvSubjectsChosen.Name = "dgvSubjectsChosen"
        Me.dgvSubjectsChosen.RowHeadersVisible = False
        Me.dgvSubjectsChosen.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvSubjectsChosen.RowTemplate.Height = 25
        Me.dgvSubjectsChosen.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvSubjectsChosen.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dgvSubjectsChosen.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvSubjectsChosen.ShowEditingIcon = False
        Me.dgvSubjectsChosen.Size = New System.Drawing.Size(309, 294)
        Me.dgvSubjectsChosen.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(4, 0)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(123, 17)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Available Subjects"
        '
        'dgvSubjectsAvailable
        '
        Me.dgvSubjectsAvailable.AllowUserToAddRows = False
        Me.dgvSubjectsAvailable.AllowUserToDeleteRows = False
        Me.dgvSubjectsAvailable.AllowUserToResizeColumns = False
        Me.dgvSubjectsAvailable.AllowUserToResizeRows = False
        Me.dgvSubjectsAvailable.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvSubjectsAvailable.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvSubjectsAvailable.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvSubjectsAvailable.Location = New System.Drawing.Point(8, 22)
        Me.dgvSubjectsAvailable.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.dgvSubjectsAvailable.MultiSelect = False
        Me.dgvSubjectsAvailable.Name = "dgvSubjectsAvailable"
        Me.dgvSubjectsAvailable.RowHeadersVisible = False
        Me.dgvSubjectsAvailable.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvSubjectsAvailable.RowTemplate.Height = 25
        Me.dgvSubjectsAvailable.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvSubjectsAvailable.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dgvSubjectsAvailable.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvSubjectsAvailable.ShowEditingIcon = False
        Me.dgvSubjectsAvailable.Size = New System.Drawing.Size(309, 283)
        Me.dgvSubjectsAvailable.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(4, 4)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(111, 17)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Student Choices"
        '
        'dgvChoices
        '
        Me.dgvChoices.AllowUserToAddRows = False
        Me.dgvChoices.AllowUserToDeleteRows = False
        Me.dgvChoices.AllowUserToResizeColumns = False
        Me.dgvChoices.AllowUserToResizeRows = False
        Me.dgvChoices.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvChoices.Location = New System.Drawing.Point(4, 23)
        Me.dgvChoices.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.dgvChoices.Name = "dgvChoices"
        Me.dgvChoices.ReadOnly = True
        Me.dgvChoices.RowHeadersVisible = False
        Me.dgvChoices.Size = New System.Drawing.Size(750, 602)
        Me.dgvChoices.TabIndex = 1
        '
        'chkOrder
        '
        Me.chkOrder.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkOrder.AutoSize = True
        Me.chkOrder.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkOrder.Location = New System.Drawing.Point(4, 633)
        Me.chkOrder.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.chkOrder.Name = "chkOrder"
        Me.chkOrder.Size = New System.Drawing.Size(166, 21)
        Me.chkOrder.TabIndex = 1
        Me.chkOrder.Text = "Order by Form Group"
        Me.chkOrder.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.chkOrder.UseVisualStyleBackColor = True
        '
        'frmTimetableChoices
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1103, 702)
        Me.ControlBox = False
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.cmbChoices)
        Me.Controls.Add(Me.cmbYear)
        Me.Controls.Add(Me.lblChoices)
        Me.Controls.Add(Me.lblYear)
        Me.Controls.Add(Me.scMain)
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Name = "frmTimetableChoices"
        Me.Text = "Student Choices"
        Me.scMain.Panel1.ResumeLayout(False)
        Me.scMain.Panel2.ResumeLayout(False)
        Me.scMain.Panel2.PerformLayout()
        CType(Me.scMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.scMain.ResumeLayout(False)
        Me.scSubjects.Panel1.ResumeLayout(False)
        Me.scSubjects.Panel1.PerformLayout()
        Me.scSubjects.Panel2.ResumeLayout(False)
        Me.scSubjects.Panel2.PerformLayout()
        CType(Me.scSubjects, System.ComponentModel.ISupportInitialize).EndInit()
        Me.scSubjects.ResumeLayout(False)
        CType(Me.dgvSubjectsChosen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvSubjectsAvailable, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvChoices, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgvSubjectsChosen As System.Windows.Forms.DataGridView
    Friend WithEvents lblYear As System.Windows.Forms.Label
    Friend WithEvents cmbYear As System.Windows.Forms.ComboBox
    Friend WithEvents dgvChoices As System.Windows.Forms.DataGridView
    Friend WithEvents chkOrder As System.Windows.Forms.CheckBox
    Friend WithEvents cmbChoices As System.Windows.Forms.ComboBox
    Friend WithEvents lblChoices As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents scSubjects As System.Windows.Forms.SplitContainer
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dgvSubjectsAvailable As System.Windows.Forms.DataGridView
    Friend WithEvents scMain As System.Windows.Forms.SplitContainer
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class
