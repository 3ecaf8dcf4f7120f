<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmVirtual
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
        Me.components = New System.ComponentModel.Container()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmbMaps = New System.Windows.Forms.ComboBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.newroom = New System.Windows.Forms.Label()
        Me.pbMap = New System.Windows.Forms.PictureBox()
        Me.butMapAdd = New System.Windows.Forms.Button()
        Me.butMapRemove = New System.Windows.Forms.Button()
        Me.mnuLocateRooms = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Panel1.SuspendLayout()
        CType(Me.pbMap, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(2, 9)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(28, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Map"
        '
        'cmbMaps
        '
        Me.cmbMaps.FormattingEnabled = True
        Me.cmbMaps.Location = New System.Drawing.Point(36, 6)
        Me.cmbMaps.Name = "cmbMaps"
        Me.cmbMaps.Size = New System.Drawing.Size(332, 21)
        Me.cmbMaps.TabIndex = 5
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.AutoScroll = True
        Me.Panel1.Controls.Add(Me.newroom)
        Me.Panel1.Controls.Add(Me.pbMap)
        Me.Panel1.Location = New System.Drawing.Point(5, 33)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(635, 498)
        Me.Panel1.TabIndex = 4
        '
        'newroom
        '
        Me.newroom.AutoSize = True
        Me.newroom.BackColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(200, Byte), Integer), CType(CType(10, Byte), Integer), CType(CType(10, Byte), Integer))
        Me.newroom.Font = New System.Drawing.Font("Verdana", 10.0!)
        Me.newroom.Location = New System.Drawing.Point(280, 212)
        Me.newroom.Name = "newroom"
        Me.newroom.Size = New System.Drawing.Size(83, 17)
        Me.newroom.TabIndex = 1
        Me.newroom.Text = "New Room"
        Me.newroom.Visible = False
        '
        'pbMap
        '
        Me.pbMap.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbMap.Location = New System.Drawing.Point(3, 3)
        Me.pbMap.Name = "pbMap"
        Me.pbMap.Size = New System.Drawing.Size(629, 492)
        Me.pbMap.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pbMap.TabIndex = 0
        Me.pbMap.TabStop = False
        '
        'butMapAdd
        '
        Me.butMapAdd.Location = New System.Drawing.Point(377, 4)
        Me.butMapAdd.Name = "butMapAdd"
        Me.butMapAdd.Size = New System.Drawing.Size(95, 23)
        Me.butMapAdd.TabIndex = 6
        Me.butMapAdd.Text = "Add Map"
        Me.butMapAdd.UseVisualStyleBackColor = True
        '
        'butMapRemove
        '
        Me.butMapRemove.Location = New System.Drawing.Point(478, 4)
        Me.butMapRemove.Name = "butMapRemove"
        Me.butMapRemove.Size = New System.Drawing.Size(95, 23)
        Me.butMapRemove.TabIndex = 6
        Me.butMapRemove.Text = "Remove Map"
        Me.butMapRemove.UseVisualStyleBackColor = True
        '
        'mnuLocateRooms
        '
        Me.mnuLocateRooms.Name = "mnuLocateRooms"
        Me.mnuLocateRooms.Size = New System.Drawing.Size(61, 4)
        '
        'frmVirtual
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.AutoScrollMargin = New System.Drawing.Size(3, 3)
        Me.ClientSize = New System.Drawing.Size(642, 533)
        Me.ControlBox = False
        Me.Controls.Add(Me.butMapRemove)
        Me.Controls.Add(Me.butMapAdd)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmbMaps)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "frmVirtual"
        Me.Text = "Virtual School Maps"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.pbMap, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pbMap As System.Windows.Forms.PictureBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents cmbMaps As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents butMapAdd As System.Windows.Forms.Button
    Friend WithEvents butMapRemove As System.Windows.Forms.Button
    Friend WithEvents mnuLocateRooms As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents newroom As System.Windows.Forms.Label
End Class
