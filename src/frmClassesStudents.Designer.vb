<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmClassesStudents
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
        Me.cmbYear = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbSubject = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbClass = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.dgvList = New System.Windows.Forms.DataGridView()
        Me.tbClasses = New System.Windows.Forms.TabControl()
        Me.tbList = New System.Windows.Forms.TabPage()
        Me.lblCount = New System.Windows.Forms.Label()
        Me.butAddFields = New System.Windows.Forms.Button()
        Me.chkFields = New System.Windows.Forms.CheckedListBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.vsbPhoto = New System.Windows.Forms.VScrollBar()
        Me.tlpPhotos = New System.Windows.Forms.TableLayoutPanel()
        Me.pbphoto0 = New System.Windows.Forms.PictureBox()
        Me.pbphoto1 = New System.Windows.Forms.PictureBox()
        Me.pbphoto2 = New System.Windows.Forms.PictureBox()
        Me.pbphoto3 = New System.Windows.Forms.PictureBox()
        Me.pbphoto4 = New System.Windows.Forms.PictureBox()
        Me.pbphoto5 = New System.Windows.Forms.PictureBox()
        Me.pbphoto6 = New System.Windows.Forms.PictureBox()
        Me.pbphoto7 = New System.Windows.Forms.PictureBox()
        Me.pbphoto8 = New System.Windows.Forms.PictureBox()
        Me.pbphoto9 = New System.Windows.Forms.PictureBox()
        Me.lblName0 = New System.Windows.Forms.Label()
        Me.lblName1 = New System.Windows.Forms.Label()
        Me.lblName2 = New System.Windows.Forms.Label()
        Me.lblName3 = New System.Windows.Forms.Label()
        Me.lblName4 = New System.Windows.Forms.Label()
        Me.lblName5 = New System.Windows.Forms.Label()
        Me.lblName6 = New System.Windows.Forms.Label()
        Me.lblName7 = New System.Windows.Forms.Label()
        Me.lblName8 = New System.Windows.Forms.Label()
        Me.lblName9 = New System.Windows.Forms.Label()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbClasses.SuspendLayout()
        Me.tbList.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.tlpPhotos.SuspendLayout()
        CType(Me.pbphoto0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbphoto1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbphoto2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbphoto3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbphoto4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbphoto5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbphoto6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbphoto7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbphoto8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbphoto9, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmbYear
        '
        Me.cmbYear.FormattingEnabled = True
        Me.cmbYear.Location = New System.Drawing.Point(105, 15)
        Me.cmbYear.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbYear.Name = "cmbYear"
        Me.cmbYear.Size = New System.Drawing.Size(80, 24)
        Me.cmbYear.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 18)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(37, 16)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Year"
        '
        'cmbSubject
        '
        Me.cmbSubject.FormattingEnabled = True
        Me.cmbSubject.Location = New System.Drawing.Point(105, 48)
        Me.cmbSubject.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbSubject.Name = "cmbSubject"
        Me.cmbSubject.Size = New System.Drawing.Size(176, 24)
        Me.cmbSubject.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(16, 52)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 16)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Subject"
        '
        'cmbClass
        '
        Me.cmbClass.FormattingEnabled = True
        Me.cmbClass.Location = New System.Drawing.Point(105, 81)
        Me.cmbClass.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbClass.Name = "cmbClass"
        Me.cmbClass.Size = New System.Drawing.Size(285, 24)
        Me.cmbClass.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(16, 85)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(42, 16)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Class"
        '
        'dgvList
        '
        Me.dgvList.AllowUserToAddRows = False
        Me.dgvList.AllowUserToDeleteRows = False
        Me.dgvList.AllowUserToResizeColumns = False
        Me.dgvList.AllowUserToResizeRows = False
        Me.dgvList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvList.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvList.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvList.Location = New System.Drawing.Point(172, 7)
        Me.dgvList.Margin = New System.Windows.Forms.Padding(4)
        Me.dgvList.Name = "dgvList"
        Me.dgvList.RowHeadersVisible = False
        Me.dgvList.Size = New System.Drawing.Size(828, 598)
        Me.dgvList.TabIndex = 2
        '
        'tbClasses
        '
        Me.tbClasses.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbClasses.Controls.Add(Me.tbList)
        Me.tbClasses.Controls.Add(Me.TabPage2)
        Me.tbClasses.Location = New System.Drawing.Point(20, 114)
        Me.tbClasses.Margin = New System.Windows.Forms.Padding(4)
        Me.tbClasses.Name = "tbClasses"
        Me.tbClasses.SelectedIndex = 0
        Me.tbClasses.Size = New System.Drawing.Size(1019, 645)
        Me.tbClasses.TabIndex = 3
        '
        'tbList
        '
        Me.tbList.AutoScroll = True
        Me.tbList.Controls.Add(Me.lblCount)
        Me.tbList.Controls.Add(Me.butAddFields)
        Me.tbList.Controls.Add(Me.chkFields)
        Me.tbList.Controls.Add(Me.dgvList)
        Me.tbList.Location = New System.Drawing.Point(4, 25)
        Me.tbList.Margin = New System.Windows.Forms.Padding(4)
        Me.tbList.Name = "tbList"
        Me.tbList.Padding = New System.Windows.Forms.Padding(4)
        Me.tbList.Size = New System.Drawing.Size(1011, 616)
        Me.tbList.TabIndex = 0
        Me.tbList.Text = "Student List"
        Me.tbList.UseVisualStyleBackColor = True
        '
        'lblCount
        '
        Me.lblCount.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblCount.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCount.ForeColor = System.Drawing.Color.Red
        Me.lblCount.Location = New System.Drawing.Point(4, 575)
        Me.lblCount.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblCount.Name = "lblCount"
        Me.lblCount.Size = New System.Drawing.Size(160, 31)
        Me.lblCount.TabIndex = 3
        '
        'butAddFields
        '
        Me.butAddFields.Location = New System.Drawing.Point(4, 7)
        Me.butAddFields.Margin = New System.Windows.Forms.Padding(4)
        Me.butAddFields.Name = "butAddFields"
        Me.butAddFields.Size = New System.Drawing.Size(160, 28)
        Me.butAddFields.TabIndex = 0
        Me.butAddFields.Text = "Add Columns"
        Me.butAddFields.UseVisualStyleBackColor = True
        '
        'chkFields
        '
        Me.chkFields.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkFields.CheckOnClick = True
        Me.chkFields.FormattingEnabled = True
        Me.chkFields.IntegralHeight = False
        Me.chkFields.Location = New System.Drawing.Point(4, 47)
        Me.chkFields.Margin = New System.Windows.Forms.Padding(4)
        Me.chkFields.Name = "chkFields"
        Me.chkFields.Size = New System.Drawing.Size(159, 523)
        Me.chkFields.TabIndex = 1
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.vsbPhoto)
        Me.TabPage2.Controls.Add(Me.tlpPhotos)
        Me.TabPage2.Location = New System.Drawing.Point(4, 25)
        Me.TabPage2.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(4)
        Me.TabPage2.Size = New System.Drawing.Size(1011, 616)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Picture Gallery"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'vsbPhoto
        '
        Me.vsbPhoto.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.vsbPhoto.Location = New System.Drawing.Point(981, 7)
        Me.vsbPhoto.Name = "vsbPhoto"
        Me.vsbPhoto.Size = New System.Drawing.Size(17, 598)
        Me.vsbPhoto.SmallChange = 5
        Me.vsbPhoto.TabIndex = 0
        '
        'tlpPhotos
        '
        Me.tlpPhotos.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tlpPhotos.ColumnCount = 5
        Me.tlpPhotos.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.tlpPhotos.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.tlpPhotos.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.tlpPhotos.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.tlpPhotos.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.tlpPhotos.Controls.Add(Me.pbphoto0, 0, 0)
        Me.tlpPhotos.Controls.Add(Me.pbphoto1, 1, 0)
        Me.tlpPhotos.Controls.Add(Me.pbphoto2, 2, 0)
        Me.tlpPhotos.Controls.Add(Me.pbphoto3, 3, 0)
        Me.tlpPhotos.Controls.Add(Me.pbphoto4, 4, 0)
        Me.tlpPhotos.Controls.Add(Me.pbphoto5, 0, 2)
        Me.tlpPhotos.Controls.Add(Me.pbphoto6, 1, 2)
        Me.tlpPhotos.Controls.Add(Me.pbphoto7, 2, 2)
        Me.tlpPhotos.Controls.Add(Me.pbphoto8, 3, 2)
        Me.tlpPhotos.Controls.Add(Me.pbphoto9, 4, 2)
        Me.tlpPhotos.Controls.Add(Me.lblName0, 0, 1)
        Me.tlpPhotos.Controls.Add(Me.lblName1, 1, 1)
        Me.tlpPhotos.Controls.Add(Me.lblName2, 2, 1)
        Me.tlpPhotos.Controls.Add(Me.lblName3, 3, 1)
        Me.tlpPhotos.Controls.Add(Me.lblName4, 4, 1)
        Me.tlpPhotos.Controls.Add(Me.lblName5, 0, 3)
        Me.tlpPhotos.Controls.Add(Me.lblName6, 1, 3)
        Me.tlpPhotos.Controls.Add(Me.lblName7, 2, 3)
        Me.tlpPhotos.Controls.Add(Me.lblName8, 3, 3)
        Me.tlpPhotos.Controls.Add(Me.lblName9, 4, 3)
        Me.tlpPhotos.Location = New System.Drawing.Point(8, 7)
        Me.tlpPhotos.Margin = New System.Windows.Forms.Padding(4)
        Me.tlpPhotos.Name = "tlpPhotos"
        Me.tlpPhotos.RowCount = 4
        Me.tlpPhotos.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 45.0!))
        Me.tlpPhotos.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
        Me.tlpPhotos.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 45.0!))
        Me.tlpPhotos.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
        Me.tlpPhotos.Size = New System.Drawing.Size(964, 598)
        Me.tlpPhotos.TabIndex = 0
        '
        'pbphoto0
        '
        Me.pbphoto0.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbphoto0.Location = New System.Drawing.Point(4, 4)
        Me.pbphoto0.Margin = New System.Windows.Forms.Padding(4)
        Me.pbphoto0.Name = "pbphoto0"
        Me.pbphoto0.Size = New System.Drawing.Size(184, 261)
        Me.pbphoto0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pbphoto0.TabIndex = 0
        Me.pbphoto0.TabStop = False
        '
        'pbphoto1
        '
        Me.pbphoto1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbphoto1.Location = New System.Drawing.Point(196, 4)
        Me.pbphoto1.Margin = New System.Windows.Forms.Padding(4)
        Me.pbphoto1.Name = "pbphoto1"
        Me.pbphoto1.Size = New System.Drawing.Size(184, 261)
        Me.pbphoto1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pbphoto1.TabIndex = 0
        Me.pbphoto1.TabStop = False
        '
        'pbphoto2
        '
        Me.pbphoto2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbphoto2.Location = New System.Drawing.Point(388, 4)
        Me.pbphoto2.Margin = New System.Windows.Forms.Padding(4)
        Me.pbphoto2.Name = "pbphoto2"
        Me.pbphoto2.Size = New System.Drawing.Size(184, 261)
        Me.pbphoto2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pbphoto2.TabIndex = 0
        Me.pbphoto2.TabStop = False
        '
        'pbphoto3
        '
        Me.pbphoto3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbphoto3.Location = New System.Drawing.Point(580, 4)
        Me.pbphoto3.Margin = New System.Windows.Forms.Padding(4)
        Me.pbphoto3.Name = "pbphoto3"
        Me.pbphoto3.Size = New System.Drawing.Size(184, 261)
        Me.pbphoto3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pbphoto3.TabIndex = 0
        Me.pbphoto3.TabStop = False
        '
        'pbphoto4
        '
        Me.pbphoto4.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbphoto4.Location = New System.Drawing.Point(772, 4)
        Me.pbphoto4.Margin = New System.Windows.Forms.Padding(4)
        Me.pbphoto4.Name = "pbphoto4"
        Me.pbphoto4.Size = New System.Drawing.Size(188, 261)
        Me.pbphoto4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pbphoto4.TabIndex = 0
        Me.pbphoto4.TabStop = False
        '
        'pbphoto5
        '
        Me.pbphoto5.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbphoto5.Location = New System.Drawing.Point(4, 302)
        Me.pbphoto5.Margin = New System.Windows.Forms.Padding(4)
        Me.pbphoto5.Name = "pbphoto5"
        Me.pbphoto5.Size = New System.Drawing.Size(184, 261)
        Me.pbphoto5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pbphoto5.TabIndex = 0
        Me.pbphoto5.TabStop = False
        '
        'pbphoto6
        '
        Me.pbphoto6.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbphoto6.Location = New System.Drawing.Point(196, 302)
        Me.pbphoto6.Margin = New System.Windows.Forms.Padding(4)
        Me.pbphoto6.Name = "pbphoto6"
        Me.pbphoto6.Size = New System.Drawing.Size(184, 261)
        Me.pbphoto6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pbphoto6.TabIndex = 0
        Me.pbphoto6.TabStop = False
        '
        'pbphoto7
        '
        Me.pbphoto7.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbphoto7.Location = New System.Drawing.Point(388, 302)
        Me.pbphoto7.Margin = New System.Windows.Forms.Padding(4)
        Me.pbphoto7.Name = "pbphoto7"
        Me.pbphoto7.Size = New System.Drawing.Size(184, 261)
        Me.pbphoto7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pbphoto7.TabIndex = 0
        Me.pbphoto7.TabStop = False
        '
        'pbphoto8
        '
        Me.pbphoto8.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbphoto8.Location = New System.Drawing.Point(580, 302)
        Me.pbphoto8.Margin = New System.Windows.Forms.Padding(4)
        Me.pbphoto8.Name = "pbphoto8"
        Me.pbphoto8.Size = New System.Drawing.Size(184, 261)
        Me.pbphoto8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pbphoto8.TabIndex = 0
        Me.pbphoto8.TabStop = False
        '
        'pbphoto9
        '
        Me.pbphoto9.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbphoto9.Location = New System.Drawing.Point(772, 302)
        Me.pbphoto9.Margin = New System.Windows.Forms.Padding(4)
        Me.pbphoto9.Name = "pbphoto9"
        Me.pbphoto9.Size = New System.Drawing.Size(188, 261)
        Me.pbphoto9.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pbphoto9.TabIndex = 0
        Me.pbphoto9.TabStop = False
        '
        'lblName0
        '
        Me.lblName0.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblName0.AutoEllipsis = True
        Me.lblName0.AutoSize = True
        Me.lblName0.Location = New System.Drawing.Point(4, 269)
        Me.lblName0.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblName0.Name = "lblName0"
        Me.lblName0.Size = New System.Drawing.Size(184, 29)
        Me.lblName0.TabIndex = 1
        Me.lblName0.Text = "Label4"
        Me.lblName0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblName1
        '
        Me.lblName1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblName1.AutoEllipsis = True
        Me.lblName1.AutoSize = True
        Me.lblName1.Location = New System.Drawing.Point(196, 269)
        Me.lblName1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblName1.Name = "lblName1"
        Me.lblName1.Size = New System.Drawing.Size(184, 29)
        Me.lblName1.TabIndex = 1
        Me.lblName1.Text = "Label4"
        Me.lblName1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblName2
        '
        Me.lblName2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblName2.AutoEllipsis = True
        Me.lblName2.AutoSize = True
        Me.lblName2.Location = New System.Drawing.Point(388, 269)
        Me.lblName2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblName2.Name = "lblName2"
        Me.lblName2.Size = New System.Drawing.Size(184, 29)
        Me.lblName2.TabIndex = 1
        Me.lblName2.Text = "Label4"
        Me.lblName2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblName3
        '
        Me.lblName3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblName3.AutoEllipsis = True
        Me.lblName3.AutoSize = True
        Me.lblName3.Location = New System.Drawing.Point(580, 269)
        Me.lblName3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblName3.Name = "lblName3"
        Me.lblName3.Size = New System.Drawing.Size(184, 29)
        Me.lblName3.TabIndex = 1
        Me.lblName3.Text = "Label4"
        Me.lblName3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblName4
        '
        Me.lblName4.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblName4.AutoEllipsis = True
        Me.lblName4.AutoSize = True
        Me.lblName4.Location = New System.Drawing.Point(772, 269)
        Me.lblName4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblName4.Name = "lblName4"
        Me.lblName4.Size = New System.Drawing.Size(188, 29)
        Me.lblName4.TabIndex = 1
        Me.lblName4.Text = "Label4"
        Me.lblName4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblName5
        '
        Me.lblName5.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblName5.AutoEllipsis = True
        Me.lblName5.AutoSize = True
        Me.lblName5.Location = New System.Drawing.Point(4, 567)
        Me.lblName5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblName5.Name = "lblName5"
        Me.lblName5.Size = New System.Drawing.Size(184, 31)
        Me.lblName5.TabIndex = 1
        Me.lblName5.Text = "Label4"
        Me.lblName5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblName6
        '
        Me.lblName6.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblName6.AutoEllipsis = True
        Me.lblName6.AutoSize = True
        Me.lblName6.Location = New System.Drawing.Point(196, 567)
        Me.lblName6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblName6.Name = "lblName6"
        Me.lblName6.Size = New System.Drawing.Size(184, 31)
        Me.lblName6.TabIndex = 1
        Me.lblName6.Text = "Label4"
        Me.lblName6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblName7
        '
        Me.lblName7.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblName7.AutoEllipsis = True
        Me.lblName7.AutoSize = True
        Me.lblName7.Location = New System.Drawing.Point(388, 567)
        Me.lblName7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblName7.Name = "lblName7"
        Me.lblName7.Size = New System.Drawing.Size(184, 31)
        Me.lblName7.TabIndex = 1
        Me.lblName7.Text = "Label4"
        Me.lblName7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblName8
        '
        Me.lblName8.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblName8.AutoEllipsis = True
        Me.lblName8.AutoSize = True
        Me.lblName8.Location = New System.Drawing.Point(580, 567)
        Me.lblName8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblName8.Name = "lblName8"
        Me.lblName8.Size = New System.Drawing.Size(184, 31)
        Me.lblName8.TabIndex = 1
        Me.lblName8.Text = "Label4"
        Me.lblName8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblName9
        '
        Me.lblName9.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblName9.AutoEllipsis = True
        Me.lblName9.AutoSize = True
        Me.lblName9.Location = New System.Drawing.Point(772, 567)
        Me.lblName9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblName9.Name = "lblName9"
        Me.lblName9.Size = New System.Drawing.Size(188, 31)
        Me.lblName9.TabIndex = 1
        Me.lblName9.Text = "Label4"
        Me.lblName9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmClassesStudents
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1055, 774)
        Me.ControlBox = False
        Me.Controls.Add(Me.tbClasses)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmbClass)
        Me.Controls.Add(Me.cmbSubject)
        Me.Controls.Add(Me.cmbYear)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmClassesStudents"
        Me.Text = "Class Lists"
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbClasses.ResumeLayout(False)
        Me.tbList.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.tlpPhotos.ResumeLayout(False)
        Me.tlpPhotos.PerformLayout()
        CType(Me.pbphoto0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbphoto1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbphoto2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbphoto3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbphoto4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbphoto5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbphoto6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbphoto7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbphoto8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbphoto9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmbYear As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbSubject As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbClass As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents dgvList As System.Windows.Forms.DataGridView
    Friend WithEvents tbClasses As System.Windows.Forms.TabControl
    Friend WithEvents tbList As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents tlpPhotos As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents chkFields As System.Windows.Forms.CheckedListBox
    Friend WithEvents butAddFields As System.Windows.Forms.Button
    Friend WithEvents vsbPhoto As System.Windows.Forms.VScrollBar
    Friend WithEvents pbphoto0 As System.Windows.Forms.PictureBox
    Friend WithEvents pbphoto1 As System.Windows.Forms.PictureBox
    Friend WithEvents pbphoto2 As System.Windows.Forms.PictureBox
    Friend WithEvents pbphoto3 As System.Windows.Forms.PictureBox
    Friend WithEvents pbphoto4 As System.Windows.Forms.PictureBox
    Friend WithEvents pbphoto5 As System.Windows.Forms.PictureBox
    Friend WithEvents pbphoto6 As System.Windows.Forms.PictureBox
    Friend WithEvents pbphoto7 As System.Windows.Forms.PictureBox
    Friend WithEvents pbphoto8 As System.Windows.Forms.PictureBox
    Friend WithEvents pbphoto9 As System.Windows.Forms.PictureBox
    Friend WithEvents lblName0 As System.Windows.Forms.Label
    Friend WithEvents lblName1 As System.Windows.Forms.Label
    Friend WithEvents lblName2 As System.Windows.Forms.Label
    Friend WithEvents lblName3 As System.Windows.Forms.Label
    Friend WithEvents lblName4 As System.Windows.Forms.Label
    Friend WithEvents lblName5 As System.Windows.Forms.Label
    Friend WithEvents lblName6 As System.Windows.Forms.Label
    Friend WithEvents lblName7 As System.Windows.Forms.Label
    Friend WithEvents lblName8 As System.Windows.Forms.Label
    Friend WithEvents lblName9 As System.Windows.Forms.Label
    Friend WithEvents lblCount As System.Windows.Forms.Label

End Class
