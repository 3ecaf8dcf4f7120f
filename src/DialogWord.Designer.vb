<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DialogWord
    Inherits EvbeTo.SADialog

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
        Me.pdPrint = New System.Windows.Forms.PrintDialog()
        Me.gbPrinter = New System.Windows.Forms.GroupBox()
        Me.lblPrinter = New System.Windows.Forms.Label()
        Me.butPrinter = New System.Windows.Forms.Button()
        Me.gbOrientation = New System.Windows.Forms.GroupBox()
        Me.rbLandscape = New System.Windows.Forms.RadioButton()
        Me.rbPortrait = New System.Windows.Forms.RadioButton()
        Me.chkRevealList = New System.Windows.Forms.CheckBox()
        Me.gbWhat = New System.Windows.Forms.GroupBox()
        Me.cmbWhat = New System.Windows.Forms.ComboBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.lblDescription = New System.Windows.Forms.Label()
        Me.lblChoice = New System.Windows.Forms.Label()
        Me.lblPages = New System.Windows.Forms.Label()
        Me.pbPages = New System.Windows.Forms.ProgressBar()
        Me.gbItems = New System.Windows.Forms.GroupBox()
        Me.butAll = New System.Windows.Forms.Button()
        Me.butInvert = New System.Windows.Forms.Button()
        Me.butNone = New System.Windows.Forms.Button()
        Me.clbItems = New System.Windows.Forms.CheckedListBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkColour = New System.Windows.Forms.CheckBox()
        Me.gbDates = New System.Windows.Forms.GroupBox()
        Me.cmbDateTo = New System.Windows.Forms.ComboBox()
        Me.cmbDateFrom = New System.Windows.Forms.ComboBox()
        Me.lblDateTo = New System.Windows.Forms.Label()
        Me.lblDateFrom = New System.Windows.Forms.Label()
        Me.chkGrids = New System.Windows.Forms.CheckBox()
        Me.gbPrinter.SuspendLayout()
        Me.gbOrientation.SuspendLayout()
        Me.gbWhat.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.gbItems.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.gbDates.SuspendLayout()
        Me.SuspendLayout()
        '
        'pdPrint
        '
        Me.pdPrint.UseEXDialog = True
        '
        'gbPrinter
        '
        Me.gbPrinter.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbPrinter.Controls.Add(Me.lblPrinter)
        Me.gbPrinter.Controls.Add(Me.butPrinter)
        Me.gbPrinter.Location = New System.Drawing.Point(329, 437)
        Me.gbPrinter.Margin = New System.Windows.Forms.Padding(4)
        Me.gbPrinter.Name = "gbPrinter"
        Me.gbPrinter.Padding = New System.Windows.Forms.Padding(4)
        Me.gbPrinter.Size = New System.Drawing.Size(276, 89)
        Me.gbPrinter.TabIndex = 13
        Me.gbPrinter.TabStop = False
        Me.gbPrinter.Text = "Which Printer..."
        Me.gbPrinter.Visible = False
        '
        'lblPrinter
        '
        Me.lblPrinter.Location = New System.Drawing.Point(12, 20)
        Me.lblPrinter.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblPrinter.Name = "lblPrinter"
        Me.lblPrinter.Size = New System.Drawing.Size(251, 28)
        Me.lblPrinter.TabIndex = 10
        '
        'butPrinter
        '
        Me.butPrinter.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butPrinter.Location = New System.Drawing.Point(65, 52)
        Me.butPrinter.Margin = New System.Windows.Forms.Padding(4)
        Me.butPrinter.Name = "butPrinter"
        Me.butPrinter.Size = New System.Drawing.Size(199, 30)
        Me.butPrinter.TabIndex = 2
        Me.butPrinter.Text = "Change Printer"
        Me.butPrinter.UseVisualStyleBackColor = True
        '
        'gbOrientation
        '
        Me.gbOrientation.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbOrientation.Controls.Add(Me.rbLandscape)
        Me.gbOrientation.Controls.Add(Me.rbPortrait)
        Me.gbOrientation.Location = New System.Drawing.Point(329, 532)
        Me.gbOrientation.Margin = New System.Windows.Forms.Padding(4)
        Me.gbOrientation.Name = "gbOrientation"
        Me.gbOrientation.Padding = New System.Windows.Forms.Padding(4)
        Me.gbOrientation.Size = New System.Drawing.Size(276, 82)
        Me.gbOrientation.TabIndex = 9
        Me.gbOrientation.TabStop = False
        Me.gbOrientation.Text = "Orientation"
        '
        'rbLandscape
        '
        Me.rbLandscape.AutoSize = True
        Me.rbLandscape.Location = New System.Drawing.Point(8, 52)
        Me.rbLandscape.Margin = New System.Windows.Forms.Padding(4)
        Me.rbLandscape.Name = "rbLandscape"
        Me.rbLandscape.Size = New System.Drawing.Size(99, 21)
        Me.rbLandscape.TabIndex = 0
        Me.rbLandscape.Text = "Landscape"
        Me.rbLandscape.UseVisualStyleBackColor = True
        '
        'rbPortrait
        '
        Me.rbPortrait.AutoSize = True
        Me.rbPortrait.Checked = True
        Me.rbPortrait.Location = New System.Drawing.Point(8, 23)
        Me.rbPortrait.Margin = New System.Windows.Forms.Padding(4)
        Me.rbPortrait.Name = "rbPortrait"
        Me.rbPortrait.Size = New System.Drawing.Size(75, 21)
        Me.rbPortrait.TabIndex = 0
        Me.rbPortrait.TabStop = True
        Me.rbPortrait.Text = "Portrait"
        Me.rbPortrait.UseVisualStyleBackColor = True
        '
        'chkRevealList
        '
        Me.chkRevealList.Location = New System.Drawing.Point(507, 90)
        Me.chkRevealList.Margin = New System.Windows.Forms.Padding(4)
        Me.chkRevealList.Name = "chkRevealList"
        Me.chkRevealList.Size = New System.Drawing.Size(99, 23)
        Me.chkRevealList.TabIndex = 8
        Me.chkRevealList.Text = "Show All"
        Me.chkRevealList.UseVisualStyleBackColor = True
        '
        'gbWhat
        '
        Me.gbWhat.Controls.Add(Me.cmbWhat)
        Me.gbWhat.Location = New System.Drawing.Point(16, 15)
        Me.gbWhat.Margin = New System.Windows.Forms.Padding(4)
        Me.gbWhat.Name = "gbWhat"
        Me.gbWhat.Padding = New System.Windows.Forms.Padding(4)
        Me.gbWhat.Size = New System.Drawing.Size(576, 55)
        Me.gbWhat.TabIndex = 15
        Me.gbWhat.TabStop = False
        Me.gbWhat.Text = "What..."
        Me.gbWhat.Visible = False
        '
        'cmbWhat
        '
        Me.cmbWhat.FormattingEnabled = True
        Me.cmbWhat.Location = New System.Drawing.Point(12, 20)
        Me.cmbWhat.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbWhat.Name = "cmbWhat"
        Me.cmbWhat.Size = New System.Drawing.Size(551, 24)
        Me.cmbWhat.TabIndex = 11
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox3.Controls.Add(Me.lblDescription)
        Me.GroupBox3.Controls.Add(Me.lblChoice)
        Me.GroupBox3.Location = New System.Drawing.Point(16, 68)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox3.Size = New System.Drawing.Size(483, 82)
        Me.GroupBox3.TabIndex = 14
        Me.GroupBox3.TabStop = False
        '
        'lblDescription
        '
        Me.lblDescription.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDescription.AutoEllipsis = True
        Me.lblDescription.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDescription.Location = New System.Drawing.Point(8, 12)
        Me.lblDescription.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(467, 64)
        Me.lblDescription.TabIndex = 13
        Me.lblDescription.Text = "Item"
        '
        'lblChoice
        '
        Me.lblChoice.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblChoice.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblChoice.Location = New System.Drawing.Point(141, 12)
        Me.lblChoice.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblChoice.Name = "lblChoice"
        Me.lblChoice.Size = New System.Drawing.Size(333, 22)
        Me.lblChoice.TabIndex = 13
        Me.lblChoice.Text = " "
        '
        'lblPages
        '
        Me.lblPages.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPages.AutoEllipsis = True
        Me.lblPages.Location = New System.Drawing.Point(329, 620)
        Me.lblPages.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblPages.Name = "lblPages"
        Me.lblPages.Size = New System.Drawing.Size(276, 81)
        Me.lblPages.TabIndex = 12
        Me.lblPages.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pbPages
        '
        Me.pbPages.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbPages.Location = New System.Drawing.Point(16, 620)
        Me.pbPages.Margin = New System.Windows.Forms.Padding(4)
        Me.pbPages.Name = "pbPages"
        Me.pbPages.Size = New System.Drawing.Size(283, 22)
        Me.pbPages.TabIndex = 10
        '
        'gbItems
        '
        Me.gbItems.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbItems.Controls.Add(Me.butAll)
        Me.gbItems.Controls.Add(Me.butInvert)
        Me.gbItems.Controls.Add(Me.butNone)
        Me.gbItems.Controls.Add(Me.clbItems)
        Me.gbItems.Location = New System.Drawing.Point(16, 158)
        Me.gbItems.Margin = New System.Windows.Forms.Padding(4)
        Me.gbItems.Name = "gbItems"
        Me.gbItems.Padding = New System.Windows.Forms.Padding(4)
        Me.gbItems.Size = New System.Drawing.Size(589, 272)
        Me.gbItems.TabIndex = 11
        Me.gbItems.TabStop = False
        Me.gbItems.Text = "Items"
        Me.gbItems.Visible = False
        '
        'butAll
        '
        Me.butAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.butAll.Location = New System.Drawing.Point(193, 235)
        Me.butAll.Margin = New System.Windows.Forms.Padding(4)
        Me.butAll.Name = "butAll"
        Me.butAll.Size = New System.Drawing.Size(72, 30)
        Me.butAll.TabIndex = 7
        Me.butAll.Text = "All"
        Me.butAll.UseVisualStyleBackColor = True
        '
        'butInvert
        '
        Me.butInvert.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.butInvert.Location = New System.Drawing.Point(100, 235)
        Me.butInvert.Margin = New System.Windows.Forms.Padding(4)
        Me.butInvert.Name = "butInvert"
        Me.butInvert.Size = New System.Drawing.Size(72, 30)
        Me.butInvert.TabIndex = 7
        Me.butInvert.Text = "Invert"
        Me.butInvert.UseVisualStyleBackColor = True
        '
        'butNone
        '
        Me.butNone.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.butNone.Location = New System.Drawing.Point(8, 235)
        Me.butNone.Margin = New System.Windows.Forms.Padding(4)
        Me.butNone.Name = "butNone"
        Me.butNone.Size = New System.Drawing.Size(72, 30)
        Me.butNone.TabIndex = 7
        Me.butNone.Text = "None"
        Me.butNone.UseVisualStyleBackColor = True
        '
        'clbItems
        '
        Me.clbItems.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.clbItems.CheckOnClick = True
        Me.clbItems.IntegralHeight = False
        Me.clbItems.Location = New System.Drawing.Point(8, 23)
        Me.clbItems.Margin = New System.Windows.Forms.Padding(4)
        Me.clbItems.Name = "clbItems"
        Me.clbItems.Size = New System.Drawing.Size(569, 203)
        Me.clbItems.TabIndex = 6
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 60.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(7, 650)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(4)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 52.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(305, 52)
        Me.TableLayoutPanel1.TabIndex = 8
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(9, 10)
        Me.OK_Button.Margin = New System.Windows.Forms.Padding(4)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(165, 32)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "Export to Word"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(195, 10)
        Me.Cancel_Button.Margin = New System.Windows.Forms.Padding(4)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(97, 32)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.chkColour)
        Me.GroupBox1.Controls.Add(Me.gbDates)
        Me.GroupBox1.Controls.Add(Me.chkGrids)
        Me.GroupBox1.Location = New System.Drawing.Point(16, 437)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Size = New System.Drawing.Size(305, 167)
        Me.GroupBox1.TabIndex = 9
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Options"
        '
        'chkColour
        '
        Me.chkColour.AutoSize = True
        Me.chkColour.Location = New System.Drawing.Point(205, 22)
        Me.chkColour.Margin = New System.Windows.Forms.Padding(4)
        Me.chkColour.Name = "chkColour"
        Me.chkColour.Size = New System.Drawing.Size(86, 21)
        Me.chkColour.TabIndex = 11
        Me.chkColour.Text = "In Colour"
        Me.chkColour.UseVisualStyleBackColor = True
        '
        'gbDates
        '
        Me.gbDates.Controls.Add(Me.cmbDateTo)
        Me.gbDates.Controls.Add(Me.cmbDateFrom)
        Me.gbDates.Controls.Add(Me.lblDateTo)
        Me.gbDates.Controls.Add(Me.lblDateFrom)
        Me.gbDates.Location = New System.Drawing.Point(12, 50)
        Me.gbDates.Margin = New System.Windows.Forms.Padding(4)
        Me.gbDates.Name = "gbDates"
        Me.gbDates.Padding = New System.Windows.Forms.Padding(4)
        Me.gbDates.Size = New System.Drawing.Size(284, 86)
        Me.gbDates.TabIndex = 10
        Me.gbDates.TabStop = False
        Me.gbDates.Text = "Date Range"
        Me.gbDates.Visible = False
        '
        'cmbDateTo
        '
        Me.cmbDateTo.FormattingEnabled = True
        Me.cmbDateTo.Location = New System.Drawing.Point(56, 49)
        Me.cmbDateTo.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbDateTo.Name = "cmbDateTo"
        Me.cmbDateTo.Size = New System.Drawing.Size(196, 24)
        Me.cmbDateTo.TabIndex = 1
        '
        'cmbDateFrom
        '
        Me.cmbDateFrom.FormattingEnabled = True
        Me.cmbDateFrom.Location = New System.Drawing.Point(56, 20)
        Me.cmbDateFrom.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbDateFrom.Name = "cmbDateFrom"
        Me.cmbDateFrom.Size = New System.Drawing.Size(196, 24)
        Me.cmbDateFrom.TabIndex = 1
        '
        'lblDateTo
        '
        Me.lblDateTo.AutoSize = True
        Me.lblDateTo.Location = New System.Drawing.Point(8, 53)
        Me.lblDateTo.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblDateTo.Name = "lblDateTo"
        Me.lblDateTo.Size = New System.Drawing.Size(25, 17)
        Me.lblDateTo.TabIndex = 0
        Me.lblDateTo.Text = "To"
        '
        'lblDateFrom
        '
        Me.lblDateFrom.AutoSize = True
        Me.lblDateFrom.Location = New System.Drawing.Point(8, 23)
        Me.lblDateFrom.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblDateFrom.Name = "lblDateFrom"
        Me.lblDateFrom.Size = New System.Drawing.Size(40, 17)
        Me.lblDateFrom.TabIndex = 0
        Me.lblDateFrom.Text = "From"
        '
        'chkGrids
        '
        Me.chkGrids.AutoSize = True
        Me.chkGrids.Checked = True
        Me.chkGrids.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkGrids.Location = New System.Drawing.Point(12, 22)
        Me.chkGrids.Margin = New System.Windows.Forms.Padding(4)
        Me.chkGrids.Name = "chkGrids"
        Me.chkGrids.Size = New System.Drawing.Size(95, 21)
        Me.chkGrids.TabIndex = 8
        Me.chkGrids.Text = "Grid Lines"
        Me.chkGrids.UseVisualStyleBackColor = True
        '
        'DialogWord
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(621, 716)
        Me.Controls.Add(Me.gbPrinter)
        Me.Controls.Add(Me.gbOrientation)
        Me.Controls.Add(Me.chkRevealList)
        Me.Controls.Add(Me.gbWhat)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.lblPages)
        Me.Controls.Add(Me.pbPages)
        Me.Controls.Add(Me.gbItems)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Margin = New System.Windows.Forms.Padding(5)
        Me.Name = "DialogWord"
        Me.Text = "Printing"
        Me.gbPrinter.ResumeLayout(False)
        Me.gbOrientation.ResumeLayout(False)
        Me.gbOrientation.PerformLayout()
        Me.gbWhat.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.gbItems.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.gbDates.ResumeLayout(False)
        Me.gbDates.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gbItems As System.Windows.Forms.GroupBox
    Friend WithEvents clbItems As System.Windows.Forms.CheckedListBox
    Friend WithEvents chkGrids As System.Windows.Forms.CheckBox
    Friend WithEvents cmbDateTo As System.Windows.Forms.ComboBox
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents cmbDateFrom As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblDateTo As System.Windows.Forms.Label
    Friend WithEvents lblDateFrom As System.Windows.Forms.Label
    Friend WithEvents gbDates As System.Windows.Forms.GroupBox
    Friend WithEvents gbOrientation As System.Windows.Forms.GroupBox
    Friend WithEvents rbLandscape As System.Windows.Forms.RadioButton
    Friend WithEvents rbPortrait As System.Windows.Forms.RadioButton
    Friend WithEvents pbPages As System.Windows.Forms.ProgressBar
    Friend WithEvents lblPages As System.Windows.Forms.Label
    Friend WithEvents butAll As System.Windows.Forms.Button
    Friend WithEvents butInvert As System.Windows.Forms.Button
    Friend WithEvents butNone As System.Windows.Forms.Button
    Friend WithEvents pdPrint As System.Windows.Forms.PrintDialog
    Friend WithEvents lblPrinter As System.Windows.Forms.Label
    Friend WithEvents butPrinter As System.Windows.Forms.Button
    Friend WithEvents chkRevealList As System.Windows.Forms.CheckBox
    Friend WithEvents lblChoice As System.Windows.Forms.Label
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents gbPrinter As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents gbWhat As System.Windows.Forms.GroupBox
    Friend WithEvents cmbWhat As System.Windows.Forms.ComboBox
    Friend WithEvents chkColour As System.Windows.Forms.CheckBox

End Class
