<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSplash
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSplash))
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.lbldate = New System.Windows.Forms.Label()
        Me.butLicence = New System.Windows.Forms.Button()
        Me.txtLicence = New System.Windows.Forms.TextBox()
        Me.lblLicence = New System.Windows.Forms.Label()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.lblLoad = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.pbUsers = New System.Windows.Forms.PictureBox()
        Me.lstUsers = New System.Windows.Forms.ListBox()
        Me.lblUser2 = New System.Windows.Forms.Label()
        Me.lblUser1 = New System.Windows.Forms.Label()
        Me.lblVer = New System.Windows.Forms.Label()
        Me.lblCopyright = New System.Windows.Forms.Label()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.wbRegister = New System.Windows.Forms.WebBrowser()
        CType(Me.pbUsers, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 5000
        '
        'Timer2
        '
        Me.Timer2.Interval = 1000
        '
        'lbldate
        '
        Me.lbldate.AutoSize = True
        Me.lbldate.Location = New System.Drawing.Point(524, 513)
        Me.lbldate.Name = "lbldate"
        Me.lbldate.Size = New System.Drawing.Size(51, 17)
        Me.lbldate.TabIndex = 101
        Me.lbldate.Text = "Label1"
        Me.lbldate.Visible = False
        '
        'butLicence
        '
        Me.butLicence.Enabled = False
        Me.butLicence.Location = New System.Drawing.Point(647, 510)
        Me.butLicence.Name = "butLicence"
        Me.butLicence.Size = New System.Drawing.Size(131, 23)
        Me.butLicence.TabIndex = 15
        Me.butLicence.Text = "Save Licence"
        Me.butLicence.UseVisualStyleBackColor = True
        Me.butLicence.Visible = False
        '
        'txtLicence
        '
        Me.txtLicence.Location = New System.Drawing.Point(75, 510)
        Me.txtLicence.Name = "txtLicence"
        Me.txtLicence.Size = New System.Drawing.Size(566, 23)
        Me.txtLicence.TabIndex = 14
        Me.txtLicence.Visible = False
        '
        'lblLicence
        '
        Me.lblLicence.AutoSize = True
        Me.lblLicence.Location = New System.Drawing.Point(12, 513)
        Me.lblLicence.Name = "lblLicence"
        Me.lblLicence.Size = New System.Drawing.Size(57, 17)
        Me.lblLicence.TabIndex = 13
        Me.lblLicence.Text = "Licence"
        Me.lblLicence.Visible = False
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold)
        Me.LinkLabel1.LinkColor = System.Drawing.Color.DodgerBlue
        Me.LinkLabel1.Location = New System.Drawing.Point(499, 392)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(197, 18)
        Me.LinkLabel1.TabIndex = 11
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Contact EvbeTo"
        '
        'lblLoad
        '
        Me.lblLoad.AutoSize = True
        Me.lblLoad.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoad.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblLoad.Location = New System.Drawing.Point(296, 468)
        Me.lblLoad.Name = "lblLoad"
        Me.lblLoad.Size = New System.Drawing.Size(100, 18)
        Me.lblLoad.TabIndex = 10
        Me.lblLoad.Text = "Loading ..."
        Me.lblLoad.Visible = False
        '
        'TextBox1
        '
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(29, 426)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(165, 101)
        Me.TextBox1.TabIndex = 100
        Me.TextBox1.Text = "Windows XP" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Windows 7" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Windows 8" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Windows 10"
        '
        'pbUsers
        '
        Me.pbUsers.Image = CType(resources.GetObject("pbUsers.Image"), System.Drawing.Image)
        Me.pbUsers.Location = New System.Drawing.Point(594, 249)
        Me.pbUsers.Name = "pbUsers"
        Me.pbUsers.Size = New System.Drawing.Size(64, 64)
        Me.pbUsers.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pbUsers.TabIndex = 8
        Me.pbUsers.TabStop = False
        Me.pbUsers.Visible = False
        '
        'lstUsers
        '
        Me.lstUsers.FormattingEnabled = True
        Me.lstUsers.IntegralHeight = False
        Me.lstUsers.ItemHeight = 17
        Me.lstUsers.Location = New System.Drawing.Point(180, 346)
        Me.lstUsers.Name = "lstUsers"
        Me.lstUsers.Size = New System.Drawing.Size(86, 52)
        Me.lstUsers.TabIndex = 7
        Me.lstUsers.Visible = False
        '
        'lblUser2
        '
        Me.lblUser2.Font = New System.Drawing.Font("Verdana", 12.0!)
        Me.lblUser2.Location = New System.Drawing.Point(41, 276)
        Me.lblUser2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblUser2.Name = "lblUser2"
        Me.lblUser2.Size = New System.Drawing.Size(682, 67)
        Me.lblUser2.TabIndex = 6
        Me.lblUser2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblUser2.Visible = False
        '
        'lblUser1
        '
        Me.lblUser1.Font = New System.Drawing.Font("Verdana", 14.0!)
        Me.lblUser1.Location = New System.Drawing.Point(40, 216)
        Me.lblUser1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblUser1.Name = "lblUser1"
        Me.lblUser1.Size = New System.Drawing.Size(683, 43)
        Me.lblUser1.TabIndex = 6
        Me.lblUser1.Text = " "
        Me.lblUser1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblUser1.Visible = False
        '
        'lblVer
        '
        Me.lblVer.AutoSize = True
        Me.lblVer.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVer.Location = New System.Drawing.Point(637, 183)
        Me.lblVer.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lblVer.Name = "lblVer"
        Me.lblVer.Size = New System.Drawing.Size(86, 18)
        Me.lblVer.TabIndex = 4
        Me.lblVer.Text = "Ver 1.001"
        '
        'lblCopyright
        '
        Me.lblCopyright.AutoSize = True
        Me.lblCopyright.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCopyright.Location = New System.Drawing.Point(539, 486)
        Me.lblCopyright.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lblCopyright.Name = "lblCopyright"
        Me.lblCopyright.Size = New System.Drawing.Size(174, 18)
        Me.lblCopyright.TabIndex = 4
        Me.lblCopyright.Text = "© J Doe 2016"
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Verdana", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(38, 177)
        Me.lblTitle.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(287, 25)
        Me.lblTitle.TabIndex = 4
        Me.lblTitle.Text = "School Management Suite"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(44, 16)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(5)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(679, 156)
        Me.PictureBox1.TabIndex = 3
        Me.PictureBox1.TabStop = False
        '
        'wbRegister
        '
        Me.wbRegister.Dock = System.Windows.Forms.DockStyle.Top
        Me.wbRegister.Location = New System.Drawing.Point(0, 0)
        Me.wbRegister.MinimumSize = New System.Drawing.Size(20, 20)
        Me.wbRegister.Name = "wbRegister"
        Me.wbRegister.ScrollBarsEnabled = False
        Me.wbRegister.Size = New System.Drawing.Size(790, 504)
        Me.wbRegister.TabIndex = 12
        Me.wbRegister.Visible = False
        '
        'frmSplash
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(790, 539)
        Me.ControlBox = False
        Me.Controls.Add(Me.lbldate)
        Me.Controls.Add(Me.butLicence)
        Me.Controls.Add(Me.txtLicence)
        Me.Controls.Add(Me.lblLicence)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.lblLoad)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.pbUsers)
        Me.Controls.Add(Me.lstUsers)
        Me.Controls.Add(Me.lblUser2)
        Me.Controls.Add(Me.lblUser1)
        Me.Controls.Add(Me.lblVer)
        Me.Controls.Add(Me.lblCopyright)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.wbRegister)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(5)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSplash"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        CType(Me.pbUsers, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents lblCopyright As System.Windows.Forms.Label
    Friend WithEvents lblVer As System.Windows.Forms.Label
    Friend WithEvents lblUser1 As System.Windows.Forms.Label
    Friend WithEvents lstUsers As System.Windows.Forms.ListBox
    Friend WithEvents pbUsers As System.Windows.Forms.PictureBox
    Friend WithEvents lblUser2 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents lblLoad As System.Windows.Forms.Label
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents wbRegister As System.Windows.Forms.WebBrowser
    Friend WithEvents lblLicence As System.Windows.Forms.Label
    Friend WithEvents txtLicence As System.Windows.Forms.TextBox
    Friend WithEvents butLicence As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents lbldate As System.Windows.Forms.Label
    Friend WithEvents Timer2 As System.Windows.Forms.Timer

End Class
