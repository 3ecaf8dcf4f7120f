<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAdmissionsSeatingPlans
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
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.gbSchool = New System.Windows.Forms.GroupBox()
        Me.rbSGS = New System.Windows.Forms.RadioButton()
        Me.rbGHS = New System.Windows.Forms.RadioButton()
        Me.rbWCGS = New System.Windows.Forms.RadioButton()
        Me.rbWS = New System.Windows.Forms.RadioButton()
        Me.gbSession = New System.Windows.Forms.GroupBox()
        Me.rbAM = New System.Windows.Forms.RadioButton()
        Me.rbPM = New System.Windows.Forms.RadioButton()
        Me.lblRoom = New System.Windows.Forms.Label()
        Me.lstRooms = New System.Windows.Forms.ListBox()
        Me.dgvSeats = New System.Windows.Forms.DataGridView()
        Me.pnlTop.SuspendLayout()
        Me.gbSchool.SuspendLayout()
        Me.gbSession.SuspendLayout()
        CType(Me.dgvSeats, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlTop
        '
        Me.pnlTop.Controls.Add(Me.gbSchool)
        Me.pnlTop.Controls.Add(Me.gbSession)
        Me.pnlTop.Controls.Add(Me.lblRoom)
        Me.pnlTop.BackColor = System.Drawing.Color.LightSteelBlue
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Size = New System.Drawing.Size(1200, 56)
        Me.pnlTop.TabIndex = 0
        Me.pnlTop.Name = "pnlTop"
        '
        'gbSchool
        '
        Me.gbSchool.Controls.Add(Me.rbSGS)
        Me.gbSchool.Controls.Add(Me.rbGHS)
        Me.gbSchool.Controls.Add(Me.rbWCGS)
        Me.gbSchool.Controls.Add(Me.rbWS)
        Me.gbSchool.Location = New System.Drawing.Point(4, 2)
        Me.gbSchool.Size = New System.Drawing.Size(330, 50)
        Me.gbSchool.TabIndex = 0
        Me.gbSchool.Text = "School"
        Me.gbSchool.Name = "gbSchool"
        '
        'rbSGS
        '
        Me.rbSGS.AutoSize = True
        Me.rbSGS.UseVisualStyleBackColor = True
        Me.rbSGS.Checked = True
        Me.rbSGS.Location = New System.Drawing.Point(10, 20)
        Me.rbSGS.Size = New System.Drawing.Size(55, 21)
        Me.rbSGS.TabIndex = 0
        Me.rbSGS.Text = "SGS"
        Me.rbSGS.Name = "rbSGS"
        '
        'rbGHS
        '
        Me.rbGHS.AutoSize = True
        Me.rbGHS.UseVisualStyleBackColor = True
        Me.rbGHS.Location = New System.Drawing.Point(85, 20)
        Me.rbGHS.Size = New System.Drawing.Size(57, 21)
        Me.rbGHS.TabIndex = 1
        Me.rbGHS.Text = "GHS"
        Me.rbGHS.Name = "rbGHS"
        '
        'rbWCGS
        '
        Me.rbWCGS.AutoSize = True
        Me.rbWCGS.UseVisualStyleBackColor = True
        Me.rbWCGS.Location = New System.Drawing.Point(160, 20)
        Me.rbWCGS.Size = New System.Drawing.Size(66, 21)
        Me.rbWCGS.TabIndex = 2
        Me.rbWCGS.Text = "WCGS"
        Me.rbWCGS.Name = "rbWCGS"
        '
        'rbWS
        '
        Me.rbWS.AutoSize = True
        Me.rbWS.UseVisualStyleBackColor = True
        Me.rbWS.Location = New System.Drawing.Point(250, 20)
        Me.rbWS.Size = New System.Drawing.Size(48, 21)
        Me.rbWS.TabIndex = 3
        Me.rbWS.Text = "WS"
        Me.rbWS.Name = "rbWS"
        '
        'gbSession
        '
        Me.gbSession.Controls.Add(Me.rbAM)
        Me.gbSession.Controls.Add(Me.rbPM)
        Me.gbSession.Location = New System.Drawing.Point(340, 2)
        Me.gbSession.Size = New System.Drawing.Size(150, 50)
        Me.gbSession.TabIndex = 1
        Me.gbSession.Text = "Session"
        Me.gbSession.Name = "gbSession"
        '
        'rbAM
        '
        Me.rbAM.AutoSize = True
        Me.rbAM.UseVisualStyleBackColor = True
        Me.rbAM.Checked = True
        Me.rbAM.Location = New System.Drawing.Point(10, 20)
        Me.rbAM.Size = New System.Drawing.Size(48, 21)
        Me.rbAM.TabIndex = 0
        Me.rbAM.Text = "AM"
        Me.rbAM.Name = "rbAM"
        '
        'rbPM
        '
        Me.rbPM.AutoSize = True
        Me.rbPM.UseVisualStyleBackColor = True
        Me.rbPM.Location = New System.Drawing.Point(80, 20)
        Me.rbPM.Size = New System.Drawing.Size(48, 21)
        Me.rbPM.TabIndex = 1
        Me.rbPM.Text = "PM"
        Me.rbPM.Name = "rbPM"
        '
        'lblRoom
        '
        Me.lblRoom.AutoSize = True
        Me.lblRoom.Location = New System.Drawing.Point(510, 20)
        Me.lblRoom.Size = New System.Drawing.Size(0, 17)
        Me.lblRoom.TabIndex = 2
        Me.lblRoom.Name = "lblRoom"
        '
        'lstRooms
        '
        Me.lstRooms.FormattingEnabled = True
        Me.lstRooms.IntegralHeight = False
        Me.lstRooms.ItemHeight = 16
        Me.lstRooms.Dock = System.Windows.Forms.DockStyle.Left
        Me.lstRooms.Location = New System.Drawing.Point(0, 56)
        Me.lstRooms.Size = New System.Drawing.Size(250, 644)
        Me.lstRooms.TabIndex = 1
        Me.lstRooms.Name = "lstRooms"
        '
        'dgvSeats
        '
        Me.dgvSeats.AllowUserToAddRows = False
        Me.dgvSeats.AllowUserToDeleteRows = False
        Me.dgvSeats.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.dgvSeats.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvSeats.RowHeadersVisible = False
        Me.dgvSeats.ReadOnly = True
        Me.dgvSeats.ColumnHeadersVisible = False
        Me.dgvSeats.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvSeats.Location = New System.Drawing.Point(250, 56)
        Me.dgvSeats.Size = New System.Drawing.Size(950, 644)
        Me.dgvSeats.TabIndex = 2
        Me.dgvSeats.Name = "dgvSeats"
        '
        'frmAdmissionsSeatingPlans
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1200, 700)
        Me.ControlBox = False
        Me.Controls.Add(Me.dgvSeats)
        Me.Controls.Add(Me.lstRooms)
        Me.Controls.Add(Me.pnlTop)
        Me.Name = "frmAdmissionsSeatingPlans"
        Me.Text = "Seating Plans"
        Me.pnlTop.ResumeLayout(False)
        Me.pnlTop.PerformLayout()
        Me.gbSchool.ResumeLayout(False)
        Me.gbSchool.PerformLayout()
        Me.gbSession.ResumeLayout(False)
        Me.gbSession.PerformLayout()
        CType(Me.dgvSeats, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents gbSchool As System.Windows.Forms.GroupBox
    Friend WithEvents rbSGS As System.Windows.Forms.RadioButton
    Friend WithEvents rbGHS As System.Windows.Forms.RadioButton
    Friend WithEvents rbWCGS As System.Windows.Forms.RadioButton
    Friend WithEvents rbWS As System.Windows.Forms.RadioButton
    Friend WithEvents gbSession As System.Windows.Forms.GroupBox
    Friend WithEvents rbAM As System.Windows.Forms.RadioButton
    Friend WithEvents rbPM As System.Windows.Forms.RadioButton
    Friend WithEvents lblRoom As System.Windows.Forms.Label
    Friend WithEvents lstRooms As System.Windows.Forms.ListBox
    Friend WithEvents dgvSeats As System.Windows.Forms.DataGridView
End Class
