<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStaffEmails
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
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.chkDates = New System.Windows.Forms.CheckBox()
        Me.calDate = New System.Windows.Forms.MonthCalendar()
        Me.lstEmails = New System.Windows.Forms.ListBox()
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.SplitContainer1.Panel1.Controls.Add(Me.chkDates)
        Me.SplitContainer1.Panel1.Controls.Add(Me.calDate)
        Me.SplitContainer1.Panel1.Controls.Add(Me.lstEmails)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.SplitContainer1.Panel2.Controls.Add(Me.WebBrowser1)
        Me.SplitContainer1.Size = New System.Drawing.Size(1331, 822)
        Me.SplitContainer1.SplitterDistance = 365
        Me.SplitContainer1.SplitterWidth = 5
        Me.SplitContainer1.TabIndex = 4
        '
        'chkDates
        '
        Me.chkDates.AutoSize = True
        Me.chkDates.Checked = True
        Me.chkDates.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDates.Location = New System.Drawing.Point(4, 4)
        Me.chkDates.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.chkDates.Name = "chkDates"
        Me.chkDates.Size = New System.Drawing.Size(171, 21)
        Me.chkDates.TabIndex = 3
        Me.chkDates.Text = "Limit to selected dates"
        Me.chkDates.UseVisualStyleBackColor = True
        '
        'calDate
        '
        Me.calDate.Location = New System.Drawing.Point(4, 23)
        Me.calDate.Margin = New System.Windows.Forms.Padding(12, 11, 12, 11)
        Me.calDate.Name = "calDate"
        Me.calDate.TabIndex = 0
        '
        'lstEmails
        '
        Me.lstEmails.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstEmails.FormattingEnabled = True
        Me.lstEmails.IntegralHeight = False
        Me.lstEmails.ItemHeight = 16
        Me.lstEmails.Location = New System.Drawing.Point(4, 245)
        Me.lstEmails.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.lstEmails.Name = "lstEmails"
        Me.lstEmails.Size = New System.Drawing.Size(356, 572)
        Me.lstEmails.TabIndex = 1
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowser1.Location = New System.Drawing.Point(0, 0)
        Me.WebBrowser1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(27, 25)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.Size = New System.Drawing.Size(961, 822)
        Me.WebBrowser1.TabIndex = 2
        '
        'frmStaffEmails
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1331, 822)
        Me.ControlBox = False
        Me.Controls.Add(Me.SplitContainer1)
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Name = "frmStaffEmails"
        Me.Text = "Staff Email Record"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents calDate As System.Windows.Forms.MonthCalendar
    Friend WithEvents lstEmails As System.Windows.Forms.ListBox
    Friend WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser
    Friend WithEvents chkDates As System.Windows.Forms.CheckBox
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
End Class
