<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAdminClasses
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
        Me.tlpAdmin = New System.Windows.Forms.TableLayoutPanel()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbYear = New System.Windows.Forms.ComboBox()
        Me.cmbSubject = New System.Windows.Forms.ComboBox()
        Me.cmbClass = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.gpAdd = New System.Windows.Forms.GroupBox()
        Me.txtClassName = New System.Windows.Forms.TextBox()
        Me.butCopyClass = New System.Windows.Forms.Button()
        Me.butAddClass = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmbStaff = New System.Windows.Forms.ComboBox()
        Me.cmbSubject2 = New System.Windows.Forms.ComboBox()
        Me.cmbYear2 = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.gpActions = New System.Windows.Forms.GroupBox()
        Me.butMove = New System.Windows.Forms.Button()
        Me.butAdd = New System.Windows.Forms.Button()
        Me.butStudentsSelectNone = New System.Windows.Forms.Button()
        Me.butStudentsSelectAll = New System.Windows.Forms.Button()
        Me.chkAllSubjects = New System.Windows.Forms.CheckBox()
        Me.chkAllYears = New System.Windows.Forms.CheckBox()
        Me.lstClassesMove = New System.Windows.Forms.ListBox()
        Me.chkList = New System.Windows.Forms.CheckedListBox()
        Me.butSelectNone = New System.Windows.Forms.Button()
        Me.butSelectAll = New System.Windows.Forms.Button()
        Me.gpCounts = New System.Windows.Forms.GroupBox()
        Me.butClassNameChange = New System.Windows.Forms.Button()
        Me.butRemove = New System.Windows.Forms.Button()
        Me.lblClass = New System.Windows.Forms.Label()
        Me.lblSelected = New System.Windows.Forms.Label()
        Me.butSelectInvert = New System.Windows.Forms.Button()
        Me.gbClassCopy = New System.Windows.Forms.GroupBox()
        Me.gbConfirm = New System.Windows.Forms.GroupBox()
        Me.butConfirmSelectNone = New System.Windows.Forms.Button()
        Me.butConfirmSelectAll = New System.Windows.Forms.Button()
        Me.butConfirmCancel = New System.Windows.Forms.Button()
        Me.butConfirm = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.chkStudentAdd = New System.Windows.Forms.CheckedListBox()
        Me.butStudentsRemaining = New System.Windows.Forms.Button()
        Me.butClassMatch = New System.Windows.Forms.Button()
        Me.chkClasses = New System.Windows.Forms.CheckedListBox()
        Me.chkIncludeAllYears = New System.Windows.Forms.CheckBox()
        Me.gbDuplicate = New System.Windows.Forms.GroupBox()
        Me.lblMessage = New System.Windows.Forms.Label()
        Me.butStudentMatch = New System.Windows.Forms.Button()
        Me.cmbStudentsOld = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cmbStudentsNew = New System.Windows.Forms.ComboBox()
        Me.gbStudents = New System.Windows.Forms.GroupBox()
        Me.dgvList = New System.Windows.Forms.DataGridView()
        Me.lblTotal = New System.Windows.Forms.Label()
        Me.gbClass = New System.Windows.Forms.GroupBox()
        Me.butRemoveClass = New System.Windows.Forms.Button()
        Me.cmbStaffChange = New System.Windows.Forms.ComboBox()
        Me.butStaffChange = New System.Windows.Forms.Button()
        Me.tlpAdmin.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.gpAdd.SuspendLayout()
        Me.gpActions.SuspendLayout()
        Me.gpCounts.SuspendLayout()
        Me.gbClassCopy.SuspendLayout()
        Me.gbConfirm.SuspendLayout()
        Me.gbDuplicate.SuspendLayout()
        Me.gbStudents.SuspendLayout()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbClass.SuspendLayout()
        Me.SuspendLayout()
        '
        'tlpAdmin
        '
        Me.tlpAdmin.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.tlpAdmin.ColumnCount = 5
        Me.tlpAdmin.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.tlpAdmin.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 9.386617!))
        Me.tlpAdmin.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 8.457249!))
        Me.tlpAdmin.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 39.03346!))
        Me.tlpAdmin.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.0!))
        Me.tlpAdmin.Controls.Add(Me.GroupBox2, 0, 0)
        Me.tlpAdmin.Controls.Add(Me.gpAdd, 3, 0)
        Me.tlpAdmin.Controls.Add(Me.gpActions, 3, 2)
        Me.tlpAdmin.Controls.Add(Me.butSelectNone, 0, 3)
        Me.tlpAdmin.Controls.Add(Me.butSelectAll, 1, 3)
        Me.tlpAdmin.Controls.Add(Me.gpCounts, 3, 1)
        Me.tlpAdmin.Controls.Add(Me.butSelectInvert, 2, 3)
        Me.tlpAdmin.Controls.Add(Me.gbClassCopy, 4, 2)
        Me.tlpAdmin.Controls.Add(Me.gbDuplicate, 4, 1)
        Me.tlpAdmin.Controls.Add(Me.gbStudents, 0, 1)
        Me.tlpAdmin.Controls.Add(Me.gbClass, 4, 0)
        Me.tlpAdmin.Location = New System.Drawing.Point(3, 13)
        Me.tlpAdmin.Margin = New System.Windows.Forms.Padding(4)
        Me.tlpAdmin.MinimumSize = New System.Drawing.Size(1000, 450)
        Me.tlpAdmin.Name = "tlpAdmin"
        Me.tlpAdmin.RowCount = 4
        Me.tlpAdmin.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 130.0!))
        Me.tlpAdmin.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 128.0!))
        Me.tlpAdmin.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpAdmin.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 38.0!))
        Me.tlpAdmin.Size = New System.Drawing.Size(1076, 635)
        Me.tlpAdmin.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.tlpAdmin.SetColumnSpan(Me.GroupBox2, 3)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.cmbYear)
        Me.GroupBox2.Controls.Add(Me.cmbSubject)
        Me.GroupBox2.Controls.Add(Me.cmbClass)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Location = New System.Drawing.Point(4, 4)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Size = New System.Drawing.Size(291, 122)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Filters"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 23)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(38, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Year"
        '
        'cmbYear
        '
        Me.cmbYear.FormattingEnabled = True
        Me.cmbYear.Location = New System.Drawing.Point(84, 20)
        Me.cmbYear.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbYear.Name = "cmbYear"
        Me.cmbYear.Size = New System.Drawing.Size(125, 24)
        Me.cmbYear.TabIndex = 1
        '
        'cmbSubject
        '
        Me.cmbSubject.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbSubject.FormattingEnabled = True
        Me.cmbSubject.Location = New System.Drawing.Point(84, 53)
        Me.cmbSubject.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbSubject.Name = "cmbSubject"
        Me.cmbSubject.Size = New System.Drawing.Size(198, 24)
        Me.cmbSubject.TabIndex = 1
        '
        'cmbClass
        '
        Me.cmbClass.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbClass.FormattingEnabled = True
        Me.cmbClass.Location = New System.Drawing.Point(84, 86)
        Me.cmbClass.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbClass.Name = "cmbClass"
        Me.cmbClass.Size = New System.Drawing.Size(198, 24)
        Me.cmbClass.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(9, 57)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(55, 17)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Subject"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(9, 90)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(42, 17)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Class"
        '
        'gpAdd
        '
        Me.gpAdd.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.gpAdd.Controls.Add(Me.txtClassName)
        Me.gpAdd.Controls.Add(Me.butCopyClass)
        Me.gpAdd.Controls.Add(Me.butAddClass)
        Me.gpAdd.Controls.Add(Me.Label4)
        Me.gpAdd.Controls.Add(Me.cmbStaff)
        Me.gpAdd.Controls.Add(Me.cmbSubject2)
        Me.gpAdd.Controls.Add(Me.cmbYear2)
        Me.gpAdd.Controls.Add(Me.Label7)
        Me.gpAdd.Controls.Add(Me.Label5)
        Me.gpAdd.Controls.Add(Me.Label6)
        Me.gpAdd.Location = New System.Drawing.Point(303, 4)
        Me.gpAdd.Margin = New System.Windows.Forms.Padding(4)
        Me.gpAdd.Name = "gpAdd"
        Me.gpAdd.Padding = New System.Windows.Forms.Padding(4)
        Me.gpAdd.Size = New System.Drawing.Size(412, 122)
        Me.gpAdd.TabIndex = 6
        Me.gpAdd.TabStop = False
        Me.gpAdd.Text = "Add New Classes"
        '
        'txtClassName
        '
        Me.txtClassName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtClassName.Location = New System.Drawing.Point(187, 84)
        Me.txtClassName.Margin = New System.Windows.Forms.Padding(4)
        Me.txtClassName.Name = "txtClassName"
        Me.txtClassName.Size = New System.Drawing.Size(98, 22)
        Me.txtClassName.TabIndex = 7
        '
        'butCopyClass
        '
        Me.butCopyClass.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butCopyClass.Location = New System.Drawing.Point(293, 63)
        Me.butCopyClass.Margin = New System.Windows.Forms.Padding(4)
        Me.butCopyClass.Name = "butCopyClass"
        Me.butCopyClass.Size = New System.Drawing.Size(111, 53)
        Me.butCopyClass.TabIndex = 9
        Me.butCopyClass.Text = "Copy Selected Class"
        Me.butCopyClass.UseVisualStyleBackColor = True
        '
        'butAddClass
        '
        Me.butAddClass.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butAddClass.Location = New System.Drawing.Point(293, 11)
        Me.butAddClass.Margin = New System.Windows.Forms.Padding(4)
        Me.butAddClass.Name = "butAddClass"
        Me.butAddClass.Size = New System.Drawing.Size(111, 42)
        Me.butAddClass.TabIndex = 8
        Me.butAddClass.Text = "Add New Class"
        Me.butAddClass.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(99, 25)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(55, 17)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Subject"
        '
        'cmbStaff
        '
        Me.cmbStaff.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbStaff.FormattingEnabled = True
        Me.cmbStaff.Location = New System.Drawing.Point(52, 52)
        Me.cmbStaff.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbStaff.Name = "cmbStaff"
        Me.cmbStaff.Size = New System.Drawing.Size(233, 24)
        Me.cmbStaff.TabIndex = 5
        '
        'cmbSubject2
        '
        Me.cmbSubject2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbSubject2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSubject2.FormattingEnabled = True
        Me.cmbSubject2.Location = New System.Drawing.Point(162, 21)
        Me.cmbSubject2.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbSubject2.Name = "cmbSubject2"
        Me.cmbSubject2.Size = New System.Drawing.Size(123, 24)
        Me.cmbSubject2.TabIndex = 3
        '
        'cmbYear2
        '
        Me.cmbYear2.FormattingEnabled = True
        Me.cmbYear2.Location = New System.Drawing.Point(52, 21)
        Me.cmbYear2.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbYear2.Name = "cmbYear2"
        Me.cmbYear2.Size = New System.Drawing.Size(39, 24)
        Me.cmbYear2.TabIndex = 1
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(7, 87)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(155, 17)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "Suggested Class Name"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(7, 25)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(38, 17)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Year"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(7, 56)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(37, 17)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "Staff"
        '
        'gpActions
        '
        Me.gpActions.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.gpActions.Controls.Add(Me.butMove)
        Me.gpActions.Controls.Add(Me.butAdd)
        Me.gpActions.Controls.Add(Me.butStudentsSelectNone)
        Me.gpActions.Controls.Add(Me.butStudentsSelectAll)
        Me.gpActions.Controls.Add(Me.chkAllSubjects)
        Me.gpActions.Controls.Add(Me.chkAllYears)
        Me.gpActions.Controls.Add(Me.lstClassesMove)
        Me.gpActions.Controls.Add(Me.chkList)
        Me.gpActions.Location = New System.Drawing.Point(303, 262)
        Me.gpActions.Margin = New System.Windows.Forms.Padding(4)
        Me.gpActions.Name = "gpActions"
        Me.gpActions.Padding = New System.Windows.Forms.Padding(4)
        Me.tlpAdmin.SetRowSpan(Me.gpActions, 2)
        Me.gpActions.Size = New System.Drawing.Size(412, 369)
        Me.gpActions.TabIndex = 8
        Me.gpActions.TabStop = False
        Me.gpActions.Text = "Actions"
        '
        'butMove
        '
        Me.butMove.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.butMove.Enabled = False
        Me.butMove.Image = My.Resources.Resources.moverightnone
        Me.butMove.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.butMove.Location = New System.Drawing.Point(5, 253)
        Me.butMove.Margin = New System.Windows.Forms.Padding(4)
        Me.butMove.Name = "butMove"
        Me.butMove.Size = New System.Drawing.Size(98, 42)
        Me.butMove.TabIndex = 4
        Me.butMove.Text = "Move Selected"
        Me.butMove.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.butMove.UseVisualStyleBackColor = True
        '
        'butAdd
        '
        Me.butAdd.Enabled = False
        Me.butAdd.Image = My.Resources.Resources.moveleftnone
        Me.butAdd.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.butAdd.Location = New System.Drawing.Point(5, 23)
        Me.butAdd.Margin = New System.Windows.Forms.Padding(4)
        Me.butAdd.Name = "butAdd"
        Me.butAdd.Size = New System.Drawing.Size(98, 57)
        Me.butAdd.TabIndex = 0
        Me.butAdd.Text = "Add Selected"
        Me.butAdd.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.butAdd.UseVisualStyleBackColor = True
        '
        'butStudentsSelectNone
        '
        Me.butStudentsSelectNone.Location = New System.Drawing.Point(7, 188)
        Me.butStudentsSelectNone.Margin = New System.Windows.Forms.Padding(4)
        Me.butStudentsSelectNone.Name = "butStudentsSelectNone"
        Me.butStudentsSelectNone.Size = New System.Drawing.Size(98, 31)
        Me.butStudentsSelectNone.TabIndex = 3
        Me.butStudentsSelectNone.Text = "Select None"
        Me.butStudentsSelectNone.UseVisualStyleBackColor = True
        '
        'butStudentsSelectAll
        '
        Me.butStudentsSelectAll.Location = New System.Drawing.Point(7, 147)
        Me.butStudentsSelectAll.Margin = New System.Windows.Forms.Padding(4)
        Me.butStudentsSelectAll.Name = "butStudentsSelectAll"
        Me.butStudentsSelectAll.Size = New System.Drawing.Size(98, 37)
        Me.butStudentsSelectAll.TabIndex = 2
        Me.butStudentsSelectAll.Text = "Select All"
        Me.butStudentsSelectAll.UseVisualStyleBackColor = True
        '
        'chkAllSubjects
        '
        Me.chkAllSubjects.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkAllSubjects.CheckAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.chkAllSubjects.Location = New System.Drawing.Point(5, 301)
        Me.chkAllSubjects.Margin = New System.Windows.Forms.Padding(4)
        Me.chkAllSubjects.Name = "chkAllSubjects"
        Me.chkAllSubjects.Size = New System.Drawing.Size(98, 61)
        Me.chkAllSubjects.TabIndex = 5
        Me.chkAllSubjects.Text = "Include All Subjects"
        Me.chkAllSubjects.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkAllSubjects.UseVisualStyleBackColor = True
        '
        'chkAllYears
        '
        Me.chkAllYears.CheckAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.chkAllYears.Location = New System.Drawing.Point(5, 88)
        Me.chkAllYears.Margin = New System.Windows.Forms.Padding(4)
        Me.chkAllYears.Name = "chkAllYears"
        Me.chkAllYears.Size = New System.Drawing.Size(98, 56)
        Me.chkAllYears.TabIndex = 1
        Me.chkAllYears.Text = "Include All Years"
        Me.chkAllYears.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkAllYears.UseVisualStyleBackColor = True
        '
        'lstClassesMove
        '
        Me.lstClassesMove.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstClassesMove.FormattingEnabled = True
        Me.lstClassesMove.ItemHeight = 16
        Me.lstClassesMove.Location = New System.Drawing.Point(111, 211)
        Me.lstClassesMove.Margin = New System.Windows.Forms.Padding(4)
        Me.lstClassesMove.Name = "lstClassesMove"
        Me.lstClassesMove.Size = New System.Drawing.Size(290, 148)
        Me.lstClassesMove.TabIndex = 7
        '
        'chkList
        '
        Me.chkList.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.chkList.CheckOnClick = True
        Me.chkList.FormattingEnabled = True
        Me.chkList.IntegralHeight = False
        Me.chkList.Location = New System.Drawing.Point(111, 23)
        Me.chkList.Margin = New System.Windows.Forms.Padding(4)
        Me.chkList.Name = "chkList"
        Me.chkList.Size = New System.Drawing.Size(290, 180)
        Me.chkList.TabIndex = 6
        '
        'butSelectNone
        '
        Me.butSelectNone.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butSelectNone.Location = New System.Drawing.Point(4, 601)
        Me.butSelectNone.Margin = New System.Windows.Forms.Padding(4)
        Me.butSelectNone.Name = "butSelectNone"
        Me.butSelectNone.Size = New System.Drawing.Size(99, 30)
        Me.butSelectNone.TabIndex = 3
        Me.butSelectNone.Text = "Select None"
        Me.butSelectNone.UseVisualStyleBackColor = True
        '
        'butSelectAll
        '
        Me.butSelectAll.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butSelectAll.Location = New System.Drawing.Point(111, 601)
        Me.butSelectAll.Margin = New System.Windows.Forms.Padding(4)
        Me.butSelectAll.Name = "butSelectAll"
        Me.butSelectAll.Size = New System.Drawing.Size(93, 30)
        Me.butSelectAll.TabIndex = 4
        Me.butSelectAll.Text = "Select All"
        Me.butSelectAll.UseVisualStyleBackColor = True
        '
        'gpCounts
        '
        Me.gpCounts.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.gpCounts.Controls.Add(Me.butClassNameChange)
        Me.gpCounts.Controls.Add(Me.butRemove)
        Me.gpCounts.Controls.Add(Me.lblClass)
        Me.gpCounts.Controls.Add(Me.lblSelected)
        Me.gpCounts.Location = New System.Drawing.Point(303, 134)
        Me.gpCounts.Margin = New System.Windows.Forms.Padding(4)
        Me.gpCounts.Name = "gpCounts"
        Me.gpCounts.Padding = New System.Windows.Forms.Padding(4)
        Me.gpCounts.Size = New System.Drawing.Size(412, 120)
        Me.gpCounts.TabIndex = 7
        Me.gpCounts.TabStop = False
        '
        'butClassNameChange
        '
        Me.butClassNameChange.Location = New System.Drawing.Point(5, 14)
        Me.butClassNameChange.Name = "butClassNameChange"
        Me.butClassNameChange.Size = New System.Drawing.Size(114, 52)
        Me.butClassNameChange.TabIndex = 0
        Me.butClassNameChange.Text = "Change Class Code"
        Me.butClassNameChange.UseVisualStyleBackColor = True
        Me.butClassNameChange.Visible = False
        '
        'butRemove
        '
        Me.butRemove.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butRemove.Enabled = False
        Me.butRemove.Image = My.Resources.Resources.studentremovenone
        Me.butRemove.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.butRemove.Location = New System.Drawing.Point(223, 59)
        Me.butRemove.Margin = New System.Windows.Forms.Padding(4)
        Me.butRemove.Name = "butRemove"
        Me.butRemove.Size = New System.Drawing.Size(181, 53)
        Me.butRemove.TabIndex = 3
        Me.butRemove.Text = "Remove Selected Students"
        Me.butRemove.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.butRemove.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.butRemove.UseVisualStyleBackColor = True
        '
        'lblClass
        '
        Me.lblClass.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblClass.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblClass.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblClass.Location = New System.Drawing.Point(112, 14)
        Me.lblClass.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblClass.Name = "lblClass"
        Me.lblClass.Padding = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.lblClass.Size = New System.Drawing.Size(289, 52)
        Me.lblClass.TabIndex = 1
        Me.lblClass.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblSelected
        '
        Me.lblSelected.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSelected.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblSelected.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSelected.Location = New System.Drawing.Point(8, 62)
        Me.lblSelected.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblSelected.Name = "lblSelected"
        Me.lblSelected.Padding = New System.Windows.Forms.Padding(0, 0, 3, 3)
        Me.lblSelected.Size = New System.Drawing.Size(219, 50)
        Me.lblSelected.TabIndex = 2
        Me.lblSelected.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'butSelectInvert
        '
        Me.butSelectInvert.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butSelectInvert.Location = New System.Drawing.Point(212, 601)
        Me.butSelectInvert.Margin = New System.Windows.Forms.Padding(4)
        Me.butSelectInvert.Name = "butSelectInvert"
        Me.butSelectInvert.Size = New System.Drawing.Size(83, 30)
        Me.butSelectInvert.TabIndex = 5
        Me.butSelectInvert.Text = "Invert Selection"
        Me.butSelectInvert.UseVisualStyleBackColor = True
        '
        'gbClassCopy
        '
        Me.gbClassCopy.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.gbClassCopy.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.gbClassCopy.Controls.Add(Me.gbConfirm)
        Me.gbClassCopy.Controls.Add(Me.butStudentsRemaining)
        Me.gbClassCopy.Controls.Add(Me.butClassMatch)
        Me.gbClassCopy.Controls.Add(Me.chkClasses)
        Me.gbClassCopy.Controls.Add(Me.chkIncludeAllYears)
        Me.gbClassCopy.Location = New System.Drawing.Point(723, 262)
        Me.gbClassCopy.Margin = New System.Windows.Forms.Padding(4)
        Me.gbClassCopy.Name = "gbClassCopy"
        Me.gbClassCopy.Padding = New System.Windows.Forms.Padding(4)
        Me.tlpAdmin.SetRowSpan(Me.gbClassCopy, 2)
        Me.gbClassCopy.Size = New System.Drawing.Size(349, 369)
        Me.gbClassCopy.TabIndex = 10
        Me.gbClassCopy.TabStop = False
        Me.gbClassCopy.Text = "Classes"
        Me.gbClassCopy.Visible = False
        '
        'gbConfirm
        '
        Me.gbConfirm.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.gbConfirm.Controls.Add(Me.butConfirmSelectNone)
        Me.gbConfirm.Controls.Add(Me.butConfirmSelectAll)
        Me.gbConfirm.Controls.Add(Me.butConfirmCancel)
        Me.gbConfirm.Controls.Add(Me.butConfirm)
        Me.gbConfirm.Controls.Add(Me.Label10)
        Me.gbConfirm.Controls.Add(Me.chkStudentAdd)
        Me.gbConfirm.Location = New System.Drawing.Point(0, 20)
        Me.gbConfirm.Margin = New System.Windows.Forms.Padding(4)
        Me.gbConfirm.Name = "gbConfirm"
        Me.gbConfirm.Padding = New System.Windows.Forms.Padding(4)
        Me.gbConfirm.Size = New System.Drawing.Size(341, 349)
        Me.gbConfirm.TabIndex = 0
        Me.gbConfirm.TabStop = False
        Me.gbConfirm.Text = "Confirm List"
        Me.gbConfirm.Visible = False
        '
        'butConfirmSelectNone
        '
        Me.butConfirmSelectNone.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butConfirmSelectNone.Location = New System.Drawing.Point(234, 290)
        Me.butConfirmSelectNone.Margin = New System.Windows.Forms.Padding(4)
        Me.butConfirmSelectNone.Name = "butConfirmSelectNone"
        Me.butConfirmSelectNone.Size = New System.Drawing.Size(99, 50)
        Me.butConfirmSelectNone.TabIndex = 5
        Me.butConfirmSelectNone.Text = "Select None"
        Me.butConfirmSelectNone.UseVisualStyleBackColor = True
        '
        'butConfirmSelectAll
        '
        Me.butConfirmSelectAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butConfirmSelectAll.Location = New System.Drawing.Point(234, 233)
        Me.butConfirmSelectAll.Margin = New System.Windows.Forms.Padding(4)
        Me.butConfirmSelectAll.Name = "butConfirmSelectAll"
        Me.butConfirmSelectAll.Size = New System.Drawing.Size(99, 50)
        Me.butConfirmSelectAll.TabIndex = 4
        Me.butConfirmSelectAll.Text = "Select All"
        Me.butConfirmSelectAll.UseVisualStyleBackColor = True
        '
        'butConfirmCancel
        '
        Me.butConfirmCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butConfirmCancel.Location = New System.Drawing.Point(233, 115)
        Me.butConfirmCancel.Margin = New System.Windows.Forms.Padding(4)
        Me.butConfirmCancel.Name = "butConfirmCancel"
        Me.butConfirmCancel.Size = New System.Drawing.Size(100, 50)
        Me.butConfirmCancel.TabIndex = 3
        Me.butConfirmCancel.Text = "Cancel"
        Me.butConfirmCancel.UseVisualStyleBackColor = True
        '
        'butConfirm
        '
        Me.butConfirm.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butConfirm.Location = New System.Drawing.Point(233, 57)
        Me.butConfirm.Margin = New System.Windows.Forms.Padding(4)
        Me.butConfirm.Name = "butConfirm"
        Me.butConfirm.Size = New System.Drawing.Size(99, 50)
        Me.butConfirm.TabIndex = 2
        Me.butConfirm.Text = "OK"
        Me.butConfirm.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(7, 28)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(266, 17)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "Selected Students will be added to group"
        '
        'chkStudentAdd
        '
        Me.chkStudentAdd.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.chkStudentAdd.FormattingEnabled = True
        Me.chkStudentAdd.IntegralHeight = False
        Me.chkStudentAdd.Location = New System.Drawing.Point(11, 57)
        Me.chkStudentAdd.Margin = New System.Windows.Forms.Padding(4)
        Me.chkStudentAdd.Name = "chkStudentAdd"
        Me.chkStudentAdd.Size = New System.Drawing.Size(212, 283)
        Me.chkStudentAdd.TabIndex = 1
        '
        'butStudentsRemaining
        '
        Me.butStudentsRemaining.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butStudentsRemaining.Image = My.Resources.Resources.add
        Me.butStudentsRemaining.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.butStudentsRemaining.Location = New System.Drawing.Point(220, 229)
        Me.butStudentsRemaining.Margin = New System.Windows.Forms.Padding(4)
        Me.butStudentsRemaining.Name = "butStudentsRemaining"
        Me.butStudentsRemaining.Size = New System.Drawing.Size(120, 123)
        Me.butStudentsRemaining.TabIndex = 3
        Me.butStudentsRemaining.Text = "Add Remaining Students in Year"
        Me.butStudentsRemaining.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.butStudentsRemaining.UseVisualStyleBackColor = True
        '
        'butClassMatch
        '
        Me.butClassMatch.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butClassMatch.Image = My.Resources.Resources.add
        Me.butClassMatch.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.butClassMatch.Location = New System.Drawing.Point(220, 101)
        Me.butClassMatch.Margin = New System.Windows.Forms.Padding(4)
        Me.butClassMatch.Name = "butClassMatch"
        Me.butClassMatch.Size = New System.Drawing.Size(120, 121)
        Me.butClassMatch.TabIndex = 2
        Me.butClassMatch.Text = "Add Students in Selected Classes"
        Me.butClassMatch.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.butClassMatch.UseVisualStyleBackColor = True
        '
        'chkClasses
        '
        Me.chkClasses.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.chkClasses.CheckOnClick = True
        Me.chkClasses.FormattingEnabled = True
        Me.chkClasses.IntegralHeight = False
        Me.chkClasses.Location = New System.Drawing.Point(8, 23)
        Me.chkClasses.Margin = New System.Windows.Forms.Padding(4)
        Me.chkClasses.Name = "chkClasses"
        Me.chkClasses.Size = New System.Drawing.Size(203, 336)
        Me.chkClasses.TabIndex = 9
        '
        'chkIncludeAllYears
        '
        Me.chkIncludeAllYears.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIncludeAllYears.CheckAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.chkIncludeAllYears.Location = New System.Drawing.Point(220, 23)
        Me.chkIncludeAllYears.Margin = New System.Windows.Forms.Padding(4)
        Me.chkIncludeAllYears.Name = "chkIncludeAllYears"
        Me.chkIncludeAllYears.Size = New System.Drawing.Size(121, 70)
        Me.chkIncludeAllYears.TabIndex = 1
        Me.chkIncludeAllYears.Text = "Include All Years"
        Me.chkIncludeAllYears.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkIncludeAllYears.UseVisualStyleBackColor = True
        '
        'gbDuplicate
        '
        Me.gbDuplicate.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.gbDuplicate.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.gbDuplicate.Controls.Add(Me.lblMessage)
        Me.gbDuplicate.Controls.Add(Me.butStudentMatch)
        Me.gbDuplicate.Controls.Add(Me.cmbStudentsOld)
        Me.gbDuplicate.Controls.Add(Me.Label9)
        Me.gbDuplicate.Controls.Add(Me.Label8)
        Me.gbDuplicate.Controls.Add(Me.cmbStudentsNew)
        Me.gbDuplicate.Location = New System.Drawing.Point(723, 134)
        Me.gbDuplicate.Margin = New System.Windows.Forms.Padding(4)
        Me.gbDuplicate.Name = "gbDuplicate"
        Me.gbDuplicate.Padding = New System.Windows.Forms.Padding(4)
        Me.gbDuplicate.Size = New System.Drawing.Size(349, 120)
        Me.gbDuplicate.TabIndex = 10
        Me.gbDuplicate.TabStop = False
        Me.gbDuplicate.Text = "Duplicate Student Timetable"
        Me.gbDuplicate.Visible = False
        '
        'lblMessage
        '
        Me.lblMessage.AutoSize = True
        Me.lblMessage.Location = New System.Drawing.Point(13, 94)
        Me.lblMessage.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(0, 17)
        Me.lblMessage.TabIndex = 4
        '
        'butStudentMatch
        '
        Me.butStudentMatch.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butStudentMatch.Image = My.Resources.Resources.moverightmany
        Me.butStudentMatch.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.butStudentMatch.Location = New System.Drawing.Point(253, 23)
        Me.butStudentMatch.Margin = New System.Windows.Forms.Padding(4)
        Me.butStudentMatch.Name = "butStudentMatch"
        Me.butStudentMatch.Size = New System.Drawing.Size(87, 80)
        Me.butStudentMatch.TabIndex = 5
        Me.butStudentMatch.Text = "Do It"
        Me.butStudentMatch.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.butStudentMatch.UseVisualStyleBackColor = True
        '
        'cmbStudentsOld
        '
        Me.cmbStudentsOld.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbStudentsOld.FormattingEnabled = True
        Me.cmbStudentsOld.Location = New System.Drawing.Point(76, 59)
        Me.cmbStudentsOld.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbStudentsOld.Name = "cmbStudentsOld"
        Me.cmbStudentsOld.Size = New System.Drawing.Size(156, 24)
        Me.cmbStudentsOld.TabIndex = 3
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(8, 63)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(62, 17)
        Me.Label9.TabIndex = 1
        Me.Label9.Text = "Match ..."
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(8, 27)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(58, 17)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Make ..."
        '
        'cmbStudentsNew
        '
        Me.cmbStudentsNew.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbStudentsNew.FormattingEnabled = True
        Me.cmbStudentsNew.Location = New System.Drawing.Point(76, 23)
        Me.cmbStudentsNew.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbStudentsNew.Name = "cmbStudentsNew"
        Me.cmbStudentsNew.Size = New System.Drawing.Size(156, 24)
        Me.cmbStudentsNew.TabIndex = 2
        '
        'gbStudents
        '
        Me.gbStudents.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.tlpAdmin.SetColumnSpan(Me.gbStudents, 3)
        Me.gbStudents.Controls.Add(Me.dgvList)
        Me.gbStudents.Controls.Add(Me.lblTotal)
        Me.gbStudents.Location = New System.Drawing.Point(4, 134)
        Me.gbStudents.Margin = New System.Windows.Forms.Padding(4)
        Me.gbStudents.Name = "gbStudents"
        Me.gbStudents.Padding = New System.Windows.Forms.Padding(4)
        Me.tlpAdmin.SetRowSpan(Me.gbStudents, 2)
        Me.gbStudents.Size = New System.Drawing.Size(291, 459)
        Me.gbStudents.TabIndex = 2
        Me.gbStudents.TabStop = False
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
        Me.dgvList.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.DisplayedCells
        Me.dgvList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvList.Location = New System.Drawing.Point(8, 14)
        Me.dgvList.Margin = New System.Windows.Forms.Padding(4)
        Me.dgvList.Name = "dgvList"
        Me.dgvList.RowHeadersVisible = False
        Me.dgvList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvList.ShowEditingIcon = False
        Me.dgvList.Size = New System.Drawing.Size(275, 409)
        Me.dgvList.TabIndex = 0
        '
        'lblTotal
        '
        Me.lblTotal.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTotal.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblTotal.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotal.Location = New System.Drawing.Point(9, 429)
        Me.lblTotal.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.Size = New System.Drawing.Size(274, 23)
        Me.lblTotal.TabIndex = 0
        '
        'gbClass
        '
        Me.gbClass.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.gbClass.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.gbClass.Controls.Add(Me.butRemoveClass)
        Me.gbClass.Controls.Add(Me.cmbStaffChange)
        Me.gbClass.Controls.Add(Me.butStaffChange)
        Me.gbClass.Location = New System.Drawing.Point(723, 4)
        Me.gbClass.Margin = New System.Windows.Forms.Padding(4)
        Me.gbClass.Name = "gbClass"
        Me.gbClass.Padding = New System.Windows.Forms.Padding(4)
        Me.gbClass.Size = New System.Drawing.Size(349, 122)
        Me.gbClass.TabIndex = 9
        Me.gbClass.TabStop = False
        Me.gbClass.Text = "Change Staff for Class"
        Me.gbClass.Visible = False
        '
        'butRemoveClass
        '
        Me.butRemoveClass.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butRemoveClass.Image = My.Resources.Resources.studentremovenone
        Me.butRemoveClass.Location = New System.Drawing.Point(262, 54)
        Me.butRemoveClass.Margin = New System.Windows.Forms.Padding(4)
        Me.butRemoveClass.Name = "butRemoveClass"
        Me.butRemoveClass.Size = New System.Drawing.Size(84, 62)
        Me.butRemoveClass.TabIndex = 2
        Me.butRemoveClass.Text = "Remove Class"
        Me.butRemoveClass.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.butRemoveClass.UseVisualStyleBackColor = True
        Me.butRemoveClass.Visible = False
        '
        'cmbStaffChange
        '
        Me.cmbStaffChange.FormattingEnabled = True
        Me.cmbStaffChange.Location = New System.Drawing.Point(8, 25)
        Me.cmbStaffChange.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbStaffChange.Name = "cmbStaffChange"
        Me.cmbStaffChange.Size = New System.Drawing.Size(275, 24)
        Me.cmbStaffChange.TabIndex = 0
        '
        'butStaffChange
        '
        Me.butStaffChange.Location = New System.Drawing.Point(8, 53)
        Me.butStaffChange.Margin = New System.Windows.Forms.Padding(4)
        Me.butStaffChange.Name = "butStaffChange"
        Me.butStaffChange.Size = New System.Drawing.Size(132, 31)
        Me.butStaffChange.TabIndex = 1
        Me.butStaffChange.Text = "Change Staff"
        Me.butStaffChange.UseVisualStyleBackColor = True
        '
        'frmAdminClasses
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(1085, 682)
        Me.ControlBox = False
        Me.Controls.Add(Me.tlpAdmin)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MinimumSize = New System.Drawing.Size(1000, 700)
        Me.Name = "frmAdminClasses"
        Me.Text = "Administer Classes"
        Me.tlpAdmin.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.gpAdd.ResumeLayout(False)
        Me.gpAdd.PerformLayout()
        Me.gpActions.ResumeLayout(False)
        Me.gpCounts.ResumeLayout(False)
        Me.gbClassCopy.ResumeLayout(False)
        Me.gbConfirm.ResumeLayout(False)
        Me.gbConfirm.PerformLayout()
        Me.gbDuplicate.ResumeLayout(False)
        Me.gbDuplicate.PerformLayout()
        Me.gbStudents.ResumeLayout(False)
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbClass.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbClass As System.Windows.Forms.ComboBox
    Friend WithEvents cmbSubject As System.Windows.Forms.ComboBox
    Friend WithEvents cmbYear As System.Windows.Forms.ComboBox
    Friend WithEvents dgvList As System.Windows.Forms.DataGridView
    Friend WithEvents tlpAdmin As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents gpActions As System.Windows.Forms.GroupBox
    Friend WithEvents butSelectNone As System.Windows.Forms.Button
    Friend WithEvents butSelectAll As System.Windows.Forms.Button
    Friend WithEvents butSelectInvert As System.Windows.Forms.Button
    Friend WithEvents butMove As System.Windows.Forms.Button
    Friend WithEvents butAdd As System.Windows.Forms.Button
    Friend WithEvents butRemove As System.Windows.Forms.Button
    Friend WithEvents chkList As System.Windows.Forms.CheckedListBox
    Friend WithEvents lstClassesMove As System.Windows.Forms.ListBox
    Friend WithEvents lblSelected As System.Windows.Forms.Label
    Friend WithEvents lblTotal As System.Windows.Forms.Label
    Friend WithEvents chkAllSubjects As System.Windows.Forms.CheckBox
    Friend WithEvents chkAllYears As System.Windows.Forms.CheckBox
    Friend WithEvents gpAdd As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbStaff As System.Windows.Forms.ComboBox
    Friend WithEvents cmbSubject2 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbYear2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents butCopyClass As System.Windows.Forms.Button
    Friend WithEvents butAddClass As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtClassName As System.Windows.Forms.TextBox
    Friend WithEvents butRemoveClass As System.Windows.Forms.Button
    Friend WithEvents gpCounts As System.Windows.Forms.GroupBox
    Friend WithEvents gbClass As System.Windows.Forms.GroupBox
    Friend WithEvents cmbStaffChange As System.Windows.Forms.ComboBox
    Friend WithEvents butStaffChange As System.Windows.Forms.Button
    Friend WithEvents butStudentsSelectNone As System.Windows.Forms.Button
    Friend WithEvents butStudentsSelectAll As System.Windows.Forms.Button
    Friend WithEvents gbClassCopy As System.Windows.Forms.GroupBox
    Friend WithEvents chkClasses As System.Windows.Forms.CheckedListBox
    Friend WithEvents chkIncludeAllYears As System.Windows.Forms.CheckBox
    Friend WithEvents butStudentsRemaining As System.Windows.Forms.Button
    Friend WithEvents butClassMatch As System.Windows.Forms.Button
    Friend WithEvents gbStudents As System.Windows.Forms.GroupBox
    Friend WithEvents gbDuplicate As System.Windows.Forms.GroupBox
    Friend WithEvents butStudentMatch As System.Windows.Forms.Button
    Friend WithEvents cmbStudentsOld As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cmbStudentsNew As System.Windows.Forms.ComboBox
    Friend WithEvents lblMessage As System.Windows.Forms.Label
    Friend WithEvents gbConfirm As System.Windows.Forms.GroupBox
    Friend WithEvents butConfirm As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents chkStudentAdd As System.Windows.Forms.CheckedListBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents butConfirmCancel As System.Windows.Forms.Button
    Friend WithEvents butConfirmSelectNone As System.Windows.Forms.Button
    Friend WithEvents butConfirmSelectAll As System.Windows.Forms.Button
    Friend WithEvents butClassNameChange As System.Windows.Forms.Button
    Friend WithEvents lblClass As System.Windows.Forms.Label
End Class
