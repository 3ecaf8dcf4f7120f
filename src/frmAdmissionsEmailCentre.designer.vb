<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAdmissionsEmailCentre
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
        Me.gbEmails = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblRecipient = New System.Windows.Forms.Label()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtMessage = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtSample = New System.Windows.Forms.TextBox()
        Me.txtSelected = New System.Windows.Forms.TextBox()
        Me.chkFilterFields = New System.Windows.Forms.CheckedListBox()
        Me.chkEmailFields = New System.Windows.Forms.CheckedListBox()
        Me.lstOptions = New System.Windows.Forms.ListBox()
        Me.butSendUnsent = New System.Windows.Forms.Button()
        Me.butSendAll = New System.Windows.Forms.Button()
        Me.txtFilter = New System.Windows.Forms.TextBox()
        Me.gbList = New System.Windows.Forms.GroupBox()
        Me.butAll = New System.Windows.Forms.Button()
        Me.butInvert = New System.Windows.Forms.Button()
        Me.butNone = New System.Windows.Forms.Button()
        Me.lstApplicants = New System.Windows.Forms.CheckedListBox()
        Me.lblCount = New System.Windows.Forms.Label()
        Me.chkNonActive = New System.Windows.Forms.CheckBox()
        Me.chkActive = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbDisplay = New System.Windows.Forms.ComboBox()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.gbEmails.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.gbList.SuspendLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbEmails
        '
        Me.gbEmails.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbEmails.Controls.Add(Me.Label3)
        Me.gbEmails.Controls.Add(Me.lblRecipient)
        Me.gbEmails.Controls.Add(Me.ProgressBar1)
        Me.gbEmails.Controls.Add(Me.SplitContainer1)
        Me.gbEmails.Controls.Add(Me.txtSelected)
        Me.gbEmails.Controls.Add(Me.chkFilterFields)
        Me.gbEmails.Controls.Add(Me.chkEmailFields)
        Me.gbEmails.Controls.Add(Me.lstOptions)
        Me.gbEmails.Controls.Add(Me.butSendUnsent)
        Me.gbEmails.Controls.Add(Me.butSendAll)
        Me.gbEmails.Controls.Add(Me.txtFilter)
        Me.gbEmails.Location = New System.Drawing.Point(0, 8)
        Me.gbEmails.Margin = New System.Windows.Forms.Padding(4)
        Me.gbEmails.Name = "gbEmails"
        Me.gbEmails.Padding = New System.Windows.Forms.Padding(4)
        Me.gbEmails.Size = New System.Drawing.Size(861, 682)
        Me.gbEmails.TabIndex = 13
        Me.gbEmails.TabStop = False
        Me.gbEmails.Text = "Emails"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(11, 183)
        Me.Label3.Margin = New System.Windows.Forms.Padding(3)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(39, 17)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Filter"
        '
        'lblRecipient
        '
        Me.lblRecipient.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblRecipient.BackColor = System.Drawing.Color.LightSteelBlue
        Me.lblRecipient.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRecipient.Location = New System.Drawing.Point(0, 611)
        Me.lblRecipient.Margin = New System.Windows.Forms.Padding(0)
        Me.lblRecipient.Name = "lblRecipient"
        Me.lblRecipient.Size = New System.Drawing.Size(652, 31)
        Me.lblRecipient.TabIndex = 8
        Me.lblRecipient.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProgressBar1.Location = New System.Drawing.Point(5, 648)
        Me.ProgressBar1.Margin = New System.Windows.Forms.Padding(4)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(647, 31)
        Me.ProgressBar1.TabIndex = 7
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.Location = New System.Drawing.Point(8, 281)
        Me.SplitContainer1.Margin = New System.Windows.Forms.Padding(4)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label4)
        Me.SplitContainer1.Panel1.Controls.Add(Me.txtMessage)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label2)
        Me.SplitContainer1.Panel2.Controls.Add(Me.txtSample)
        Me.SplitContainer1.Size = New System.Drawing.Size(644, 326)
        Me.SplitContainer1.SplitterDistance = 170
        Me.SplitContainer1.SplitterWidth = 5
        Me.SplitContainer1.TabIndex = 6
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(3, 0)
        Me.Label4.Margin = New System.Windows.Forms.Padding(3)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(148, 17)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Message Construction"
        '
        'txtMessage
        '
        Me.txtMessage.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMessage.Location = New System.Drawing.Point(4, 22)
        Me.txtMessage.Margin = New System.Windows.Forms.Padding(4)
        Me.txtMessage.Multiline = True
        Me.txtMessage.Name = "txtMessage"
        Me.txtMessage.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtMessage.Size = New System.Drawing.Size(635, 143)
        Me.txtMessage.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 3)
        Me.Label2.Margin = New System.Windows.Forms.Padding(3)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(118, 17)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Message Preview"
        '
        'txtSample
        '
        Me.txtSample.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSample.Location = New System.Drawing.Point(5, 27)
        Me.txtSample.Margin = New System.Windows.Forms.Padding(4)
        Me.txtSample.Multiline = True
        Me.txtSample.Name = "txtSample"
        Me.txtSample.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtSample.Size = New System.Drawing.Size(635, 117)
        Me.txtSample.TabIndex = 1
        '
        'txtSelected
        '
        Me.txtSelected.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSelected.Location = New System.Drawing.Point(381, 23)
        Me.txtSelected.Margin = New System.Windows.Forms.Padding(4)
        Me.txtSelected.Multiline = True
        Me.txtSelected.Name = "txtSelected"
        Me.txtSelected.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtSelected.Size = New System.Drawing.Size(467, 90)
        Me.txtSelected.TabIndex = 5
        '
        'chkFilterFields
        '
        Me.chkFilterFields.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkFilterFields.CheckOnClick = True
        Me.chkFilterFields.FormattingEnabled = True
        Me.chkFilterFields.IntegralHeight = False
        Me.chkFilterFields.Location = New System.Drawing.Point(660, 122)
        Me.chkFilterFields.Margin = New System.Windows.Forms.Padding(4)
        Me.chkFilterFields.Name = "chkFilterFields"
        Me.chkFilterFields.Size = New System.Drawing.Size(188, 211)
        Me.chkFilterFields.TabIndex = 4
        '
        'chkEmailFields
        '
        Me.chkEmailFields.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkEmailFields.CheckOnClick = True
        Me.chkEmailFields.FormattingEnabled = True
        Me.chkEmailFields.IntegralHeight = False
        Me.chkEmailFields.Location = New System.Drawing.Point(660, 341)
        Me.chkEmailFields.Margin = New System.Windows.Forms.Padding(4)
        Me.chkEmailFields.Name = "chkEmailFields"
        Me.chkEmailFields.Size = New System.Drawing.Size(188, 328)
        Me.chkEmailFields.TabIndex = 4
        '
        'lstOptions
        '
        Me.lstOptions.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstOptions.FormattingEnabled = True
        Me.lstOptions.IntegralHeight = False
        Me.lstOptions.ItemHeight = 16
        Me.lstOptions.Items.AddRange(New Object() {"Incomplete Application", "Missing Picture", "Test Instructions", "Test Results & Invitation to Apply", "Instructions for Stage 2", "Results for Stage 2"})
        Me.lstOptions.Location = New System.Drawing.Point(12, 23)
        Me.lstOptions.Margin = New System.Windows.Forms.Padding(4)
        Me.lstOptions.Name = "lstOptions"
        Me.lstOptions.Size = New System.Drawing.Size(360, 149)
        Me.lstOptions.TabIndex = 3
        '
        'butSendUnsent
        '
        Me.butSendUnsent.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butSendUnsent.Location = New System.Drawing.Point(381, 159)
        Me.butSendUnsent.Margin = New System.Windows.Forms.Padding(4)
        Me.butSendUnsent.Name = "butSendUnsent"
        Me.butSendUnsent.Size = New System.Drawing.Size(173, 30)
        Me.butSendUnsent.TabIndex = 2
        Me.butSendUnsent.Text = "Send any Unsent"
        Me.butSendUnsent.UseVisualStyleBackColor = True
        '
        'butSendAll
        '
        Me.butSendAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butSendAll.Location = New System.Drawing.Point(381, 122)
        Me.butSendAll.Margin = New System.Windows.Forms.Padding(4)
        Me.butSendAll.Name = "butSendAll"
        Me.butSendAll.Size = New System.Drawing.Size(173, 30)
        Me.butSendAll.TabIndex = 2
        Me.butSendAll.Text = "Send all Selected"
        Me.butSendAll.UseVisualStyleBackColor = True
        '
        'txtFilter
        '
        Me.txtFilter.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFilter.Location = New System.Drawing.Point(12, 207)
        Me.txtFilter.Margin = New System.Windows.Forms.Padding(4)
        Me.txtFilter.Multiline = True
        Me.txtFilter.Name = "txtFilter"
        Me.txtFilter.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtFilter.Size = New System.Drawing.Size(639, 66)
        Me.txtFilter.TabIndex = 1
        '
        'gbList
        '
        Me.gbList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbList.Controls.Add(Me.butAll)
        Me.gbList.Controls.Add(Me.butInvert)
        Me.gbList.Controls.Add(Me.butNone)
        Me.gbList.Controls.Add(Me.lstApplicants)
        Me.gbList.Controls.Add(Me.lblCount)
        Me.gbList.Controls.Add(Me.chkNonActive)
        Me.gbList.Controls.Add(Me.chkActive)
        Me.gbList.Controls.Add(Me.Label1)
        Me.gbList.Controls.Add(Me.cmbDisplay)
        Me.gbList.Location = New System.Drawing.Point(4, 8)
        Me.gbList.Margin = New System.Windows.Forms.Padding(4)
        Me.gbList.Name = "gbList"
        Me.gbList.Padding = New System.Windows.Forms.Padding(4)
        Me.gbList.Size = New System.Drawing.Size(270, 682)
        Me.gbList.TabIndex = 12
        Me.gbList.TabStop = False
        Me.gbList.Text = "Applicants"
        '
        'butAll
        '
        Me.butAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butAll.Location = New System.Drawing.Point(166, 23)
        Me.butAll.Margin = New System.Windows.Forms.Padding(4)
        Me.butAll.Name = "butAll"
        Me.butAll.Size = New System.Drawing.Size(96, 30)
        Me.butAll.TabIndex = 13
        Me.butAll.Text = "Select All"
        Me.butAll.UseVisualStyleBackColor = True
        '
        'butInvert
        '
        Me.butInvert.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butInvert.Location = New System.Drawing.Point(116, 23)
        Me.butInvert.Margin = New System.Windows.Forms.Padding(4)
        Me.butInvert.Name = "butInvert"
        Me.butInvert.Size = New System.Drawing.Size(42, 30)
        Me.butInvert.TabIndex = 13
        Me.butInvert.Text = "Invert"
        Me.butInvert.UseVisualStyleBackColor = True
        '
        'butNone
        '
        Me.butNone.Location = New System.Drawing.Point(8, 23)
        Me.butNone.Margin = New System.Windows.Forms.Padding(4)
        Me.butNone.Name = "butNone"
        Me.butNone.Size = New System.Drawing.Size(100, 30)
        Me.butNone.TabIndex = 13
        Me.butNone.Text = "Select None"
        Me.butNone.UseVisualStyleBackColor = True
        '
        'lstApplicants
        '
        Me.lstApplicants.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstApplicants.CheckOnClick = True
        Me.lstApplicants.FormattingEnabled = True
        Me.lstApplicants.IntegralHeight = False
        Me.lstApplicants.Location = New System.Drawing.Point(11, 61)
        Me.lstApplicants.Margin = New System.Windows.Forms.Padding(4)
        Me.lstApplicants.Name = "lstApplicants"
        Me.lstApplicants.Size = New System.Drawing.Size(251, 527)
        Me.lstApplicants.TabIndex = 12
        '
        'lblCount
        '
        Me.lblCount.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblCount.AutoSize = True
        Me.lblCount.Location = New System.Drawing.Point(8, 592)
        Me.lblCount.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblCount.Name = "lblCount"
        Me.lblCount.Size = New System.Drawing.Size(24, 17)
        Me.lblCount.TabIndex = 1
        Me.lblCount.Text = "??"
        '
        'chkNonActive
        '
        Me.chkNonActive.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkNonActive.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkNonActive.Location = New System.Drawing.Point(109, 611)
        Me.chkNonActive.Margin = New System.Windows.Forms.Padding(4)
        Me.chkNonActive.Name = "chkNonActive"
        Me.chkNonActive.Size = New System.Drawing.Size(95, 30)
        Me.chkNonActive.TabIndex = 11
        Me.chkNonActive.Text = "Non Active"
        Me.chkNonActive.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkNonActive.UseVisualStyleBackColor = True
        '
        'chkActive
        '
        Me.chkActive.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkActive.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkActive.Checked = True
        Me.chkActive.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkActive.Location = New System.Drawing.Point(8, 611)
        Me.chkActive.Margin = New System.Windows.Forms.Padding(4)
        Me.chkActive.Name = "chkActive"
        Me.chkActive.Size = New System.Drawing.Size(93, 30)
        Me.chkActive.TabIndex = 10
        Me.chkActive.Text = "Active"
        Me.chkActive.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkActive.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(4, 652)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(89, 17)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Display as ..."
        '
        'cmbDisplay
        '
        Me.cmbDisplay.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmbDisplay.FormattingEnabled = True
        Me.cmbDisplay.Items.AddRange(New Object() {"Children", "Parents"})
        Me.cmbDisplay.Location = New System.Drawing.Point(109, 648)
        Me.cmbDisplay.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbDisplay.Name = "cmbDisplay"
        Me.cmbDisplay.Size = New System.Drawing.Size(93, 24)
        Me.cmbDisplay.TabIndex = 4
        Me.cmbDisplay.Text = "Children"
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer2.BackColor = System.Drawing.Color.LightSteelBlue
        Me.SplitContainer2.Location = New System.Drawing.Point(12, 12)
        Me.SplitContainer2.Name = "SplitContainer2"
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.SplitContainer2.Panel1.Controls.Add(Me.gbList)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.BackColor = System.Drawing.SystemColors.Control
        Me.SplitContainer2.Panel2.Controls.Add(Me.gbEmails)
        Me.SplitContainer2.Size = New System.Drawing.Size(1147, 694)
        Me.SplitContainer2.SplitterDistance = 278
        Me.SplitContainer2.TabIndex = 14
        '
        'frmAdmissionsEmailCentre
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1171, 708)
        Me.ControlBox = False
        Me.Controls.Add(Me.SplitContainer2)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmAdmissionsEmailCentre"
        Me.Text = "Admissions Email Centre"
        Me.gbEmails.ResumeLayout(False)
        Me.gbEmails.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.gbList.ResumeLayout(False)
        Me.gbList.PerformLayout()
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gbList As System.Windows.Forms.GroupBox
    Friend WithEvents lblCount As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbDisplay As System.Windows.Forms.ComboBox
    Friend WithEvents chkNonActive As System.Windows.Forms.CheckBox
    Friend WithEvents chkActive As System.Windows.Forms.CheckBox
    Friend WithEvents gbEmails As System.Windows.Forms.GroupBox
    Friend WithEvents butAll As System.Windows.Forms.Button
    Friend WithEvents butInvert As System.Windows.Forms.Button
    Friend WithEvents butNone As System.Windows.Forms.Button
    Friend WithEvents lstApplicants As System.Windows.Forms.CheckedListBox
    Friend WithEvents txtMessage As System.Windows.Forms.TextBox
    Friend WithEvents butSendAll As System.Windows.Forms.Button
    Friend WithEvents lstOptions As System.Windows.Forms.ListBox
    Friend WithEvents txtSample As System.Windows.Forms.TextBox
    Friend WithEvents butSendUnsent As System.Windows.Forms.Button
    Friend WithEvents chkFilterFields As System.Windows.Forms.CheckedListBox
    Friend WithEvents chkEmailFields As System.Windows.Forms.CheckedListBox
    Friend WithEvents txtFilter As System.Windows.Forms.TextBox
    Friend WithEvents txtSelected As System.Windows.Forms.TextBox
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents lblRecipient As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
End Class
