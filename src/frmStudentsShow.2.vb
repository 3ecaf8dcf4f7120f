Partial Public Class frmStudentsShow
    Inherits SAForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart4()
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim DataPoint1 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(10.0R, 20.0R)
        Dim DataPoint2 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(15.0R, 30.0R)
        Dim DataPoint3 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(20.0R, 15.0R)
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim ChartArea2 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series2 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Me.txtSensitive2.Name = "txtSensitive2"
        Me.txtSensitive2.Size = New System.Drawing.Size(100, 22)
        Me.txtSensitive2.TabIndex = 38
        Me.txtSensitive2.Tag = "EthnicitySource"
        Me.Label62.AutoSize = True
        Me.Label62.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.Label62.Location = New System.Drawing.Point(7, 70)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(92, 13)
        Me.Label62.TabIndex = 39
        Me.Label62.Text = "Ethnicity Detail"
        Me.Label48.AutoSize = True
        Me.Label48.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.Label48.Location = New System.Drawing.Point(7, 44)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(99, 13)
        Me.Label48.TabIndex = 39
        Me.Label48.Text = "Ethnicity Source"
        '
        'tabSEN
        '
        Me.tabSEN.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.tabSEN.Controls.Add(Me.gbService)
        Me.tabSEN.Controls.Add(Me.gbGifted)
        Me.tabSEN.Controls.Add(Me.gbSEN)
        Me.tabSEN.ImageIndex = 4
        Me.tabSEN.Location = New System.Drawing.Point(4, 74)
        Me.tabSEN.Name = "tabSEN"
        Me.tabSEN.Size = New System.Drawing.Size(1059, 619)
        Me.tabSEN.TabIndex = 11
        Me.tabSEN.ToolTipText = "SEN"
        '
        'gbService
        '
        Me.gbService.Controls.Add(Me.Label74)
        Me.gbService.Controls.Add(Me.txtService1)
        Me.gbService.Controls.Add(Me.txtService2)
        Me.gbService.Controls.Add(Me.Label75)
        Me.gbService.Location = New System.Drawing.Point(375, 141)
        Me.gbService.Name = "gbService"
        Me.gbService.Size = New System.Drawing.Size(282, 131)
        Me.gbService.TabIndex = 58
        Me.gbService.TabStop = False
        Me.gbService.Text = "Service Information"
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Location = New System.Drawing.Point(6, 24)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(83, 13)
        Me.Label74.TabIndex = 39
        Me.Label74.Tag = "ServiceChild"
        Me.Label74.Text = "Service Child"
        '
        'txtService1
        '
        Me.txtService1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtService1.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.txtService1.Location = New System.Drawing.Point(168, 20)
        Me.txtService1.Margin = New System.Windows.Forms.Padding(2)
        Me.txtService1.Name = "txtService1"
        Me.txtService1.Size = New System.Drawing.Size(109, 22)
        Me.txtService1.TabIndex = 38
        Me.txtService1.Tag = "ServiceChild"
        '
        'txtService2
        '
        Me.txtService2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtService2.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.txtService2.Location = New System.Drawing.Point(168, 46)
        Me.txtService2.Margin = New System.Windows.Forms.Padding(2)
        Me.txtService2.Name = "txtService2"
        Me.txtService2.Size = New System.Drawing.Size(110, 22)
        Me.txtService2.TabIndex = 38
        Me.txtService2.Tag = "ServiceChildSource"
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Location = New System.Drawing.Point(6, 50)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(127, 13)
        Me.Label75.TabIndex = 39
        Me.Label75.Tag = "ServiceChildSource"
        Me.Label75.Text = "Service Child Source"
        '
        'gbGifted
        '
        Me.gbGifted.Controls.Add(Me.chkSEN3)
        Me.gbGifted.Controls.Add(Me.Label63)
        Me.gbGifted.Controls.Add(Me.txtSEN5)
        Me.gbGifted.Controls.Add(Me.chkSEN2)
        Me.gbGifted.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.gbGifted.Location = New System.Drawing.Point(375, 6)
        Me.gbGifted.Name = "gbGifted"
        Me.gbGifted.Size = New System.Drawing.Size(280, 113)
        Me.gbGifted.TabIndex = 57
        Me.gbGifted.TabStop = False
        Me.gbGifted.Text = "Gifted and Talented"
        '
        'chkSEN3
        '
        Me.chkSEN3.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkSEN3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSEN3.Location = New System.Drawing.Point(6, 45)
        Me.chkSEN3.Name = "chkSEN3"
        Me.chkSEN3.Size = New System.Drawing.Size(246, 24)
        Me.chkSEN3.TabIndex = 43
        Me.chkSEN3.Tag = "GandTIndicatorExam"
        Me.chkSEN3.Text = "Gifted and Talented: Exam"
        Me.chkSEN3.UseVisualStyleBackColor = True
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label63.Location = New System.Drawing.Point(6, 76)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(88, 13)
        Me.Label63.TabIndex = 39
        Me.Label63.Text = "Special Provision"
        '
        'txtSEN5
        '
        Me.txtSEN5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSEN5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSEN5.Location = New System.Drawing.Point(123, 72)
        Me.txtSEN5.Margin = New System.Windows.Forms.Padding(2)
        Me.txtSEN5.Name = "txtSEN5"
        Me.txtSEN5.Size = New System.Drawing.Size(152, 20)
        Me.txtSEN5.TabIndex = 38
        Me.txtSEN5.Tag = "SpecialProvisionIndicator"
        '
        'chkSEN2
        '
        Me.chkSEN2.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkSEN2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSEN2.Location = New System.Drawing.Point(6, 19)
        Me.chkSEN2.Name = "chkSEN2"
        Me.chkSEN2.Size = New System.Drawing.Size(246, 24)
        Me.chkSEN2.TabIndex = 42
        Me.chkSEN2.Tag = "GandTIndicatorNominated"
        Me.chkSEN2.Text = "Gifted and Talented: Nominated"
        Me.chkSEN2.UseVisualStyleBackColor = True
        '
        'gbSEN
        '
        Me.gbSEN.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.gbSEN.Controls.Add(Me.txtSEN6)
        Me.gbSEN.Controls.Add(Me.txtSEN7)
        Me.gbSEN.Controls.Add(Me.txtSEN4)
        Me.gbSEN.Controls.Add(Me.Label77)
        Me.gbSEN.Controls.Add(Me.Label42)
        Me.gbSEN.Controls.Add(Me.txtSEN1)
        Me.gbSEN.Controls.Add(Me.txtSEN2)
        Me.gbSEN.Controls.Add(Me.txtSEN3)
        Me.gbSEN.Controls.Add(Me.Label43)
        Me.gbSEN.Controls.Add(Me.chkSEN1)
        Me.gbSEN.Controls.Add(Me.Label90)
        Me.gbSEN.Controls.Add(Me.Label89)
        Me.gbSEN.Controls.Add(Me.Label44)
        Me.gbSEN.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.gbSEN.Location = New System.Drawing.Point(9, 6)
        Me.gbSEN.Name = "gbSEN"
        Me.gbSEN.Size = New System.Drawing.Size(366, 528)
        Me.gbSEN.TabIndex = 57
        Me.gbSEN.TabStop = False
        Me.gbSEN.Text = "SEN"
        '
        'txtSEN6
        '
        Me.txtSEN6.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSEN6.Location = New System.Drawing.Point(10, 205)
        Me.txtSEN6.Multiline = True
        Me.txtSEN6.Name = "txtSEN6"
        Me.txtSEN6.Size = New System.Drawing.Size(350, 125)
        Me.txtSEN6.TabIndex = 45
        Me.txtSEN6.Tag = "SENAdvice"
        '
        'txtSEN7
        '
        Me.txtSEN7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSEN7.Location = New System.Drawing.Point(10, 353)
        Me.txtSEN7.Multiline = True
        Me.txtSEN7.Name = "txtSEN7"
        Me.txtSEN7.Size = New System.Drawing.Size(350, 160)
        Me.txtSEN7.TabIndex = 45
        Me.txtSEN7.Tag = "LiteracyConcerns"
        '
        'txtSEN4
        '
        Me.txtSEN4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSEN4.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.txtSEN4.Location = New System.Drawing.Point(168, 131)
        Me.txtSEN4.Margin = New System.Windows.Forms.Padding(2)
        Me.txtSEN4.Name = "txtSEN4"
        Me.txtSEN4.Size = New System.Drawing.Size(193, 22)
        Me.txtSEN4.TabIndex = 43
        Me.txtSEN4.Tag = "ExtraTime"
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.Label77.Location = New System.Drawing.Point(6, 135)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(125, 13)
        Me.Label77.TabIndex = 44
        Me.Label77.Text = "Extra Time in Exams"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.Label42.Location = New System.Drawing.Point(6, 24)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(67, 13)
        Me.Label42.TabIndex = 39
        Me.Label42.Text = "SEN Stage"
        '
        'txtSEN1
        '
        Me.txtSEN1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSEN1.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.txtSEN1.Location = New System.Drawing.Point(116, 20)
        Me.txtSEN1.Margin = New System.Windows.Forms.Padding(2)
        Me.txtSEN1.Name = "txtSEN1"
        Me.txtSEN1.Size = New System.Drawing.Size(245, 22)
        Me.txtSEN1.TabIndex = 38
        Me.txtSEN1.Tag = "SENStage"
        '
        'txtSEN2
        '
        Me.txtSEN2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSEN2.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.txtSEN2.Location = New System.Drawing.Point(116, 46)
        Me.txtSEN2.Margin = New System.Windows.Forms.Padding(2)
        Me.txtSEN2.Name = "txtSEN2"
        Me.txtSEN2.Size = New System.Drawing.Size(245, 22)
        Me.txtSEN2.TabIndex = 38
        Me.txtSEN2.Tag = "Provision1"
        '
        'txtSEN3
        '
        Me.txtSEN3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSEN3.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.txtSEN3.Location = New System.Drawing.Point(116, 72)
        Me.txtSEN3.Margin = New System.Windows.Forms.Padding(2)
        Me.txtSEN3.Name = "txtSEN3"
        Me.txtSEN3.Size = New System.Drawing.Size(245, 22)
        Me.txtSEN3.TabIndex = 38
        Me.txtSEN3.Tag = "Provision2"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.Label43.Location = New System.Drawing.Point(6, 50)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(70, 13)
        Me.Label43.TabIndex = 39
        Me.Label43.Text = "Provision 1"
        '
        'chkSEN1
        '
        Me.chkSEN1.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkSEN1.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.chkSEN1.Location = New System.Drawing.Point(6, 103)
        Me.chkSEN1.Name = "chkSEN1"
        Me.chkSEN1.Size = New System.Drawing.Size(180, 24)
        Me.chkSEN1.TabIndex = 42
        Me.chkSEN1.Tag = "PersonalEducationPlan"
        Me.chkSEN1.Text = "Personal Education Plan"
        Me.chkSEN1.UseVisualStyleBackColor = True
        '
        'Label90
        '
        Me.Label90.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label90.AutoSize = True
        Me.Label90.Location = New System.Drawing.Point(7, 333)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(124, 13)
        Me.Label90.TabIndex = 39
        Me.Label90.Tag = ""
        Me.Label90.Text = "Literacy Concerns"
        '
        'Label89
        '
        Me.Label89.AutoSize = True
        Me.Label89.Location = New System.Drawing.Point(6, 185)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(80, 13)
        Me.Label89.TabIndex = 39
        Me.Label89.Tag = ""
        Me.Label89.Text = "SEN Advice"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.Label44.Location = New System.Drawing.Point(6, 76)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(70, 13)
        Me.Label44.TabIndex = 39
        Me.Label44.Text = "Provision 2"
        '
        'tabAttendance
        '
        Me.tabAttendance.Controls.Add(Me.tbAttend)
        Me.tabAttendance.ImageIndex = 9
        Me.tabAttendance.Location = New System.Drawing.Point(4, 74)
        Me.tabAttendance.Margin = New System.Windows.Forms.Padding(2)
        Me.tabAttendance.Name = "tabAttendance"
        Me.tabAttendance.Size = New System.Drawing.Size(1059, 619)
        Me.tabAttendance.TabIndex = 2
        Me.tabAttendance.ToolTipText = "Attendance Data"
        Me.tabAttendance.UseVisualStyleBackColor = True
        '
        'tbAttend
        '
        Me.tbAttend.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbAttend.Controls.Add(Me.tbSummaryData)
        Me.tbAttend.Controls.Add(Me.tbGraph)
        Me.tbAttend.Controls.Add(Me.tbClasses)
        Me.tbAttend.Controls.Add(Me.tbRawData)
        Me.tbAttend.Location = New System.Drawing.Point(3, 3)
        Me.tbAttend.Name = "tbAttend"
        Me.tbAttend.SelectedIndex = 0
        Me.tbAttend.Size = New System.Drawing.Size(1053, 613)
        Me.tbAttend.TabIndex = 3
        Me.tbAttend.Tag = "R"
        '
        'tbSummaryData
        '
        Me.tbSummaryData.Controls.Add(Me.dgvAttendanceSummary)
        Me.tbSummaryData.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbSummaryData.ForeColor = System.Drawing.Color.Black
        Me.tbSummaryData.Location = New System.Drawing.Point(4, 22)
        Me.tbSummaryData.Margin = New System.Windows.Forms.Padding(0)
        Me.tbSummaryData.Name = "tbSummaryData"
        Me.tbSummaryData.Size = New System.Drawing.Size(1045, 587)
        Me.tbSummaryData.TabIndex = 0
        Me.tbSummaryData.Tag = "R"
        Me.tbSummaryData.Text = "Summary"
        '
        'dgvAttendanceSummary
        '
        Me.dgvAttendanceSummary.AllowUserToAddRows = False
        Me.dgvAttendanceSummary.AllowUserToDeleteRows = False
        Me.dgvAttendanceSummary.AllowUserToOrderColumns = True
        Me.dgvAttendanceSummary.AllowUserToResizeColumns = False
        Me.dgvAttendanceSummary.AllowUserToResizeRows = False
        Me.dgvAttendanceSummary.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvAttendanceSummary.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvAttendanceSummary.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvAttendanceSummary.Location = New System.Drawing.Point(3, 3)
        Me.dgvAttendanceSummary.Name = "dgvAttendanceSummary"
        Me.dgvAttendanceSummary.RowHeadersVisible = False
        Me.dgvAttendanceSummary.Size = New System.Drawing.Size(1038, 580)
        Me.dgvAttendanceSummary.TabIndex = 0
        '
        'tbGraph
        '
        Me.tbGraph.Controls.Add(Me.chtAttendance)
        Me.tbGraph.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbGraph.ForeColor = System.Drawing.Color.Black
        Me.tbGraph.Location = New System.Drawing.Point(4, 22)
        Me.tbGraph.Name = "tbGraph"
        Me.tbGraph.Size = New System.Drawing.Size(1019, 587)
        Me.tbGraph.TabIndex = 1
        Me.tbGraph.Tag = "R"
        Me.tbGraph.Text = "Graph"
        '
        'chtAttendance
        '
        Me.chtAttendance.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chtAttendance.BackColor = System.Drawing.Color.Transparent
        Me.chtAttendance.BackImageTransparentColor = System.Drawing.Color.Transparent
        Me.chtAttendance.BackSecondaryColor = System.Drawing.Color.Transparent
        ChartArea1.Area3DStyle.Enable3D = True
        ChartArea1.Area3DStyle.IsClustered = True
        ChartArea1.Area3DStyle.LightStyle = System.Windows.Forms.DataVisualization.Charting.LightStyle.Realistic
        ChartArea1.BackColor = System.Drawing.Color.Transparent
        ChartArea1.BackGradientStyle = System.Windows.Forms.DataVisualization.Charting.GradientStyle.TopBottom
        ChartArea1.BackSecondaryColor = System.Drawing.Color.Transparent
        ChartArea1.Name = "ChartArea1"
        Me.chtAttendance.ChartAreas.Add(ChartArea1)
        Me.chtAttendance.Location = New System.Drawing.Point(3, 3)
        Me.chtAttendance.Name = "chtAttendance"
        Me.chtAttendance.Palette = System.Windows.Forms.DataVisualization.Charting.ChartColorPalette.None
        Series1.ChartArea = "ChartArea1"
        Series1.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Pie
        Series1.CustomProperties = "CollectedThreshold=5, PieStartAngle=45"
        Series1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Series1.IsValueShownAsLabel = True
        Series1.IsVisibleInLegend = False
        Series1.Name = "Series1"
        DataPoint1.CustomProperties = "OriginalPointIndex=0"
        DataPoint1.Label = "Absences"
        DataPoint2.CustomProperties = "OriginalPointIndex=1"
        DataPoint2.Label = "Lates"
        DataPoint3.CustomProperties = "OriginalPointIndex=2"
        DataPoint3.Label = "Unauthorised"
        Series1.Points.Add(DataPoint1)
        Series1.Points.Add(DataPoint2)
        Series1.Points.Add(DataPoint3)
        Me.chtAttendance.Series.Add(Series1)
        Me.chtAttendance.Size = New System.Drawing.Size(1013, 581)
        Me.chtAttendance.TabIndex = 1
        Me.chtAttendance.Text = "Chart1"
        '
        'tbClasses
        '
        Me.tbClasses.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbClasses.ForeColor = System.Drawing.Color.Black
        Me.tbClasses.Location = New System.Drawing.Point(4, 22)
        Me.tbClasses.Name = "tbClasses"
        Me.tbClasses.Size = New System.Drawing.Size(1019, 587)
        Me.tbClasses.TabIndex = 2
        Me.tbClasses.Tag = "R"
        Me.tbClasses.Text = "Classes"
        '
        'tbRawData
        '
        Me.tbRawData.Controls.Add(Me.lblInfo)
        Me.tbRawData.Controls.Add(Me.dgvSubjects)
        Me.tbRawData.Controls.Add(Me.dgvAttendance)
        Me.tbRawData.Location = New System.Drawing.Point(4, 22)
        Me.tbRawData.Name = "tbRawData"
        Me.tbRawData.Padding = New System.Windows.Forms.Padding(3)
        Me.tbRawData.Size = New System.Drawing.Size(1019, 587)
        Me.tbRawData.TabIndex = 3
        Me.tbRawData.Text = "Data"
        Me.tbRawData.UseVisualStyleBackColor = True
        '
        'lblInfo
        '
        Me.lblInfo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblInfo.BackColor = System.Drawing.Color.White
        Me.lblInfo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblInfo.Font = New System.Drawing.Font("Verdana", 12.0!)
        Me.lblInfo.Location = New System.Drawing.Point(866, 454)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(151, 127)
        Me.lblInfo.TabIndex = 6
        Me.lblInfo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dgvSubjects
        '
        Me.dgvSubjects.AllowUserToAddRows = False
        Me.dgvSubjects.AllowUserToDeleteRows = False
        Me.dgvSubjects.AllowUserToResizeColumns = False
        Me.dgvSubjects.AllowUserToResizeRows = False
        Me.dgvSubjects.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvSubjects.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Verdana", 8.25!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvSubjects.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvSubjects.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvSubjects.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Subjects})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Verdana", 8.25!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvSubjects.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgvSubjects.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvSubjects.Location = New System.Drawing.Point(866, 6)
        Me.dgvSubjects.MultiSelect = False
        Me.dgvSubjects.Name = "dgvSubjects"
        Me.dgvSubjects.RowHeadersVisible = False
        Me.dgvSubjects.Size = New System.Drawing.Size(151, 445)
        Me.dgvSubjects.TabIndex = 5
        '
        'Subjects
        '
        Me.Subjects.HeaderText = "Subjects"
        Me.Subjects.Name = "Subjects"
        '
        'dgvAttendance
        '
        Me.dgvAttendance.AllowUserToAddRows = False
        Me.dgvAttendance.AllowUserToDeleteRows = False
        Me.dgvAttendance.AllowUserToResizeColumns = False
        Me.dgvAttendance.AllowUserToResizeRows = False
        Me.dgvAttendance.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvAttendance.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvAttendance.Location = New System.Drawing.Point(3, 6)
        Me.dgvAttendance.Name = "dgvAttendance"
        Me.dgvAttendance.RowHeadersWidth = 20
        Me.dgvAttendance.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvAttendance.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvAttendance.Size = New System.Drawing.Size(857, 575)
        Me.dgvAttendance.TabIndex = 3
        '
        'tabClasses
        '
        Me.tabClasses.AutoScroll = True
        Me.tabClasses.Controls.Add(Me.dgvClasses)
        Me.tabClasses.ImageIndex = 11
        Me.tabClasses.Location = New System.Drawing.Point(4, 74)
        Me.tabClasses.Margin = New System.Windows.Forms.Padding(2)
        Me.tabClasses.Name = "tabClasses"
        Me.tabClasses.Padding = New System.Windows.Forms.Padding(2)
        Me.tabClasses.Size = New System.Drawing.Size(1059, 619)
        Me.tabClasses.TabIndex = 1
        Me.tabClasses.Text = " "
        Me.tabClasses.ToolTipText = "Classes List"
        Me.tabClasses.UseVisualStyleBackColor = True
        '
        'dgvClasses
        '
        Me.dgvClasses.AllowUserToAddRows = False
        Me.dgvClasses.AllowUserToDeleteRows = False
        Me.dgvClasses.AllowUserToOrderColumns = True
        Me.dgvClasses.AllowUserToResizeColumns = False
        Me.dgvClasses.AllowUserToResizeRows = False
        Me.dgvClasses.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvClasses.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvClasses.Location = New System.Drawing.Point(5, 5)
        Me.dgvClasses.Name = "dgvClasses"
        Me.dgvClasses.Size = New System.Drawing.Size(1044, 609)
        Me.dgvClasses.TabIndex = 0
        '
        'tabHP
        '
        Me.tabHP.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.tabHP.Controls.Add(Me.cmbHPSubjects)
        Me.tabHP.Controls.Add(Me.gbHP)
        Me.tabHP.Controls.Add(Me.Label79)
        Me.tabHP.Controls.Add(Me.Label78)
        Me.tabHP.Controls.Add(Me.butHPsRemove)
        Me.tabHP.Controls.Add(Me.lblHP)
        Me.tabHP.Controls.Add(Me.dgvHPs)
        Me.tabHP.Controls.Add(Me.txtComment)
        Me.tabHP.Controls.Add(Me.butHPadd)
        Me.tabHP.Controls.Add(Me.udHP)
        Me.tabHP.ImageIndex = 15
        Me.tabHP.Location = New System.Drawing.Point(4, 74)
        Me.tabHP.Name = "tabHP"
        Me.tabHP.Padding = New System.Windows.Forms.Padding(3)
        Me.tabHP.Size = New System.Drawing.Size(1059, 619)
        Me.tabHP.TabIndex = 13
        Me.tabHP.ToolTipText = "House Points"
        '
        'cmbHPSubjects
        '
        Me.cmbHPSubjects.FormattingEnabled = True
        Me.cmbHPSubjects.Location = New System.Drawing.Point(125, 202)
        Me.cmbHPSubjects.Name = "cmbHPSubjects"
        Me.cmbHPSubjects.Size = New System.Drawing.Size(210, 21)
        Me.cmbHPSubjects.TabIndex = 5
        '
        'gbHP
        '
        Me.gbHP.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbHP.Controls.Add(Me.TabControl2)
        Me.gbHP.Location = New System.Drawing.Point(342, 6)
        Me.gbHP.Name = "gbHP"
        Me.gbHP.Size = New System.Drawing.Size(714, 613)
        Me.gbHP.TabIndex = 9
        Me.gbHP.TabStop = False
        Me.gbHP.Text = "House Points"
        '
        'TabControl2
        '
        Me.TabControl2.Controls.Add(Me.tabHPGraph)
        Me.TabControl2.Controls.Add(Me.tabHPDetails)
        Me.TabControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl2.Location = New System.Drawing.Point(3, 17)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(708, 593)
        Me.TabControl2.TabIndex = 0
        '
        'tabHPGraph
        '
        Me.tabHPGraph.Controls.Add(Me.chtHP)
        Me.tabHPGraph.Location = New System.Drawing.Point(4, 22)
        Me.tabHPGraph.Name = "tabHPGraph"
        Me.tabHPGraph.Padding = New System.Windows.Forms.Padding(3)
        Me.tabHPGraph.Size = New System.Drawing.Size(700, 567)
        Me.tabHPGraph.TabIndex = 0
        Me.tabHPGraph.Text = "Graphs"
        Me.tabHPGraph.UseVisualStyleBackColor = True
        '
        'chtHP
        '
        Me.chtHP.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        ChartArea2.Name = "HP"
        Me.chtHP.ChartAreas.Add(ChartArea2)
        Me.chtHP.Location = New System.Drawing.Point(6, 3)
        Me.chtHP.Name = "chtHP"
        Me.chtHP.Palette = System.Windows.Forms.DataVisualization.Charting.ChartColorPalette.EarthTones
        Series2.ChartArea = "HP"
        Series2.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Pie
        Series2.Name = "Series1"
        Me.chtHP.Series.Add(Series2)
        Me.chtHP.Size = New System.Drawing.Size(688, 539)
        Me.chtHP.TabIndex = 0
        Me.chtHP.Text = "House Points"
        Me.chtHP.TextAntiAliasingQuality = System.Windows.Forms.DataVisualization.Charting.TextAntiAliasingQuality.SystemDefault
        '
        'tabHPDetails
        '
        Me.tabHPDetails.Controls.Add(Me.dgvHPDetails)
        Me.tabHPDetails.Location = New System.Drawing.Point(4, 22)
        Me.tabHPDetails.Name = "tabHPDetails"
        Me.tabHPDetails.Padding = New System.Windows.Forms.Padding(3)
        Me.tabHPDetails.Size = New System.Drawing.Size(674, 568)
        Me.tabHPDetails.TabIndex = 1
        Me.tabHPDetails.Text = "Details"
        Me.tabHPDetails.UseVisualStyleBackColor = True
        '
        'dgvHPDetails
        '
        Me.dgvHPDetails.AllowUserToAddRows = False
        Me.dgvHPDetails.AllowUserToDeleteRows = False
        Me.dgvHPDetails.AllowUserToResizeColumns = False
        Me.dgvHPDetails.AllowUserToResizeRows = False
        Me.dgvHPDetails.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvHPDetails.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvHPDetails.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvHPDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvHPDetails.Location = New System.Drawing.Point(3, 3)
        Me.dgvHPDetails.Name = "dgvHPDetails"
        Me.dgvHPDetails.RowTemplate.Height = 24
        Me.dgvHPDetails.Size = New System.Drawing.Size(668, 562)
        Me.dgvHPDetails.TabIndex = 0
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.Location = New System.Drawing.Point(7, 205)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(92, 13)
        Me.Label79.TabIndex = 4
        Me.Label79.Text = "Link to Subject"
        '
        'Label78
        '
        Me.Label78.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label78.Location = New System.Drawing.Point(7, 6)
        Me.Label78.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(264, 58)
        Me.Label78.TabIndex = 0
        Me.Label78.Text = "Give additional House Points here. You need to write a reason in the box below."
        '
        'butHPsRemove
        '
        Me.butHPsRemove.Enabled = False
        Me.butHPsRemove.Location = New System.Drawing.Point(220, 233)
        Me.butHPsRemove.Name = "butHPsRemove"
        Me.butHPsRemove.Size = New System.Drawing.Size(115, 46)
        Me.butHPsRemove.TabIndex = 7
        Me.butHPsRemove.Text = "Remove Selected HPs"
        Me.butHPsRemove.UseVisualStyleBackColor = True
        '
        'lblHP
        '
        Me.lblHP.AutoSize = True
        Me.lblHP.Font = New System.Drawing.Font("Verdana", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblHP.Location = New System.Drawing.Point(7, 64)
        Me.lblHP.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblHP.Name = "lblHP"
        Me.lblHP.Size = New System.Drawing.Size(109, 17)
        Me.lblHP.TabIndex = 1
        Me.lblHP.Text = "House Points"
        '
        'dgvHPs
        '
        Me.dgvHPs.AllowUserToAddRows = False
        Me.dgvHPs.AllowUserToDeleteRows = False
        Me.dgvHPs.AllowUserToResizeColumns = False
        Me.dgvHPs.AllowUserToResizeRows = False
        Me.dgvHPs.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dgvHPs.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvHPs.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvHPs.Location = New System.Drawing.Point(7, 286)
        Me.dgvHPs.Name = "dgvHPs"
        Me.dgvHPs.RowHeadersVisible = False
        Me.dgvHPs.RowTemplate.Height = 24
        Me.dgvHPs.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvHPs.ShowEditingIcon = False
        Me.dgvHPs.Size = New System.Drawing.Size(328, 327)
        Me.dgvHPs.TabIndex = 8
        '
        'txtComment
        '
        Me.txtComment.Location = New System.Drawing.Point(7, 97)
        Me.txtComment.Margin = New System.Windows.Forms.Padding(4)
        Me.txtComment.Multiline = True
        Me.txtComment.Name = "txtComment"
        Me.txtComment.Size = New System.Drawing.Size(328, 98)
        Me.txtComment.TabIndex = 3
        '
        'butHPadd
        '
        Me.butHPadd.Enabled = False
        Me.butHPadd.Location = New System.Drawing.Point(7, 233)
        Me.butHPadd.Name = "butHPadd"
        Me.butHPadd.Size = New System.Drawing.Size(128, 47)
        Me.butHPadd.TabIndex = 6
        Me.butHPadd.Text = "Award House Points"
        Me.butHPadd.UseVisualStyleBackColor = True
        '
        'udHP
        '
        Me.udHP.Font = New System.Drawing.Font("Verdana", 10.0!, System.Drawing.FontStyle.Bold)
        Me.udHP.Location = New System.Drawing.Point(149, 61)
        Me.udHP.Margin = New System.Windows.Forms.Padding(4)
        Me.udHP.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.udHP.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.udHP.Name = "udHP"
        Me.udHP.Size = New System.Drawing.Size(61, 24)
        Me.udHP.TabIndex = 2
        Me.udHP.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'tabDis
        '
        Me.tabDis.Controls.Add(Me.tabDisGroups)
        Me.tabDis.ImageIndex = 16
        Me.tabDis.Location = New System.Drawing.Point(4, 74)
        Me.tabDis.Name = "tabDis"
        Me.tabDis.Padding = New System.Windows.Forms.Padding(3)
        Me.tabDis.Size = New System.Drawing.Size(1059, 619)
        Me.tabDis.TabIndex = 14
        Me.tabDis.ToolTipText = "Discipline"
        Me.tabDis.UseVisualStyleBackColor = True
        '
        'tabDisGroups
        '
        Me.tabDisGroups.Controls.Add(Me.tabFF)
        Me.tabDisGroups.Controls.Add(Me.tabHTR)
        Me.tabDisGroups.Controls.Add(Me.tabAttend)
        Me.tabDisGroups.Controls.Add(Me.tabLD)
        Me.tabDisGroups.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabDisGroups.Location = New System.Drawing.Point(3, 3)
        Me.tabDisGroups.Name = "tabDisGroups"
        Me.tabDisGroups.SelectedIndex = 0
        Me.tabDisGroups.Size = New System.Drawing.Size(1053, 613)
        Me.tabDisGroups.TabIndex = 0
        '
        'tabFF
        '
        Me.tabFF.Controls.Add(Me.dgvDisFF)
        Me.tabFF.Location = New System.Drawing.Point(4, 22)
        Me.tabFF.Name = "tabFF"
        Me.tabFF.Padding = New System.Windows.Forms.Padding(3)
        Me.tabFF.Size = New System.Drawing.Size(1045, 587)
        Me.tabFF.TabIndex = 1
        Me.tabFF.Text = "Form File Notes"
        Me.tabFF.UseVisualStyleBackColor = True
        '
        'dgvDisFF
        '
        Me.dgvDisFF.AllowUserToAddRows = False
        Me.dgvDisFF.AllowUserToDeleteRows = False
        Me.dgvDisFF.AllowUserToResizeColumns = False
        Me.dgvDisFF.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvDisFF.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCellsExceptHeaders
        Me.dgvDisFF.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvDisFF.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvDisFF.Location = New System.Drawing.Point(3, 3)
        Me.dgvDisFF.Name = "dgvDisFF"
        Me.dgvDisFF.RowHeadersVisible = False
        Me.dgvDisFF.RowTemplate.Height = 24
        Me.dgvDisFF.Size = New System.Drawing.Size(1039, 581)
        Me.dgvDisFF.TabIndex = 0
        '
        'tabHTR
        '
        Me.tabHTR.Controls.Add(Me.dgvDisHTR)
        Me.tabHTR.Location = New System.Drawing.Point(4, 22)
        Me.tabHTR.Name = "tabHTR"
        Me.tabHTR.Size = New System.Drawing.Size(1019, 587)
        Me.tabHTR.TabIndex = 3
        Me.tabHTR.Text = "HTRs/SFRs"
        Me.tabHTR.UseVisualStyleBackColor = True
        '
        'dgvDisHTR
        '
        Me.dgvDisHTR.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvDisHTR.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvDisHTR.Location = New System.Drawing.Point(0, 0)
        Me.dgvDisHTR.Name = "dgvDisHTR"
        Me.dgvDisHTR.RowTemplate.Height = 24
        Me.dgvDisHTR.Size = New System.Drawing.Size(1019, 587)
        Me.dgvDisHTR.TabIndex = 0
        '
        'tabAttend
        '
        Me.tabAttend.Controls.Add(Me.dgvDisAtt)
        Me.tabAttend.Location = New System.Drawing.Point(4, 22)
        Me.tabAttend.Name = "tabAttend"
        Me.tabAttend.Size = New System.Drawing.Size(1019, 587)
        Me.tabAttend.TabIndex = 2
        Me.tabAttend.Text = "Attendance"
        Me.tabAttend.UseVisualStyleBackColor = True
        '
        'dgvDisAtt
        '
        Me.dgvDisAtt.AllowUserToAddRows = False
        Me.dgvDisAtt.AllowUserToDeleteRows = False
        Me.dgvDisAtt.AllowUserToResizeColumns = False
        Me.dgvDisAtt.AllowUserToResizeRows = False
        Me.dgvDisAtt.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvDisAtt.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvDisAtt.Location = New System.Drawing.Point(0, 0)
        Me.dgvDisAtt.Name = "dgvDisAtt"
        Me.dgvDisAtt.RowTemplate.Height = 24
        Me.dgvDisAtt.Size = New System.Drawing.Size(1019, 587)
        Me.dgvDisAtt.TabIndex = 0
        '
        'tabLD
        '
        Me.tabLD.Controls.Add(Me.dgvDisLD)
        Me.tabLD.Location = New System.Drawing.Point(4, 22)
        Me.tabLD.Name = "tabLD"
        Me.tabLD.Padding = New System.Windows.Forms.Padding(3)
        Me.tabLD.Size = New System.Drawing.Size(1019, 587)
        Me.tabLD.TabIndex = 0
        Me.tabLD.Text = "Lunch Detentions"
        Me.tabLD.UseVisualStyleBackColor = True
        '
        'dgvDisLD
        '
        Me.dgvDisLD.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvDisLD.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvDisLD.Location = New System.Drawing.Point(3, 3)
        Me.dgvDisLD.Name = "dgvDisLD"
        Me.dgvDisLD.RowTemplate.Height = 24
        Me.dgvDisLD.Size = New System.Drawing.Size(1013, 581)
        Me.dgvDisLD.TabIndex = 0
        '
        'tabSENEvents
        '
        Me.tabSENEvents.Controls.Add(Me.scSEN)
        Me.tabSENEvents.ImageKey = "studentmarks.png"
        Me.tabSENEvents.Location = New System.Drawing.Point(4, 74)
        Me.tabSENEvents.Name = "tabSENEvents"
        Me.tabSENEvents.Padding = New System.Windows.Forms.Padding(3)
        Me.tabSENEvents.Size = New System.Drawing.Size(1059, 619)
        Me.tabSENEvents.TabIndex = 15
        Me.tabSENEvents.ToolTipText = "SEN Records"
        Me.tabSENEvents.UseVisualStyleBackColor = True
        '
        'scSEN
        '
        Me.scSEN.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.scSEN.BackColor = System.Drawing.SystemColors.Control
        Me.scSEN.Location = New System.Drawing.Point(6, 6)
        Me.scSEN.Name = "scSEN"
        '
        'scSEN.Panel1
        '
        Me.scSEN.Panel1.Controls.Add(Me.Label80)
        Me.scSEN.Panel1.Controls.Add(Me.lstRecords)
        Me.scSEN.Panel1.Controls.Add(Me.butSRAdd)
        Me.scSEN.Panel1.Controls.Add(Me.butSRRemove)
        '
        'scSEN.Panel2
        '
        Me.scSEN.Panel2.Controls.Add(Me.chkSLTLock)
        Me.scSEN.Panel2.Controls.Add(Me.Label81)
        Me.scSEN.Panel2.Controls.Add(Me.cmbSR)
        Me.scSEN.Panel2.Controls.Add(Me.butSRStaffAdd)
        Me.scSEN.Panel2.Controls.Add(Me.lstFiles)
        Me.scSEN.Panel2.Controls.Add(Me.Label82)
        Me.scSEN.Panel2.Controls.Add(Me.lstSR)
        Me.scSEN.Panel2.Controls.Add(Me.txtSR1)
        Me.scSEN.Panel2.Controls.Add(Me.txtSR2)
        Me.scSEN.Panel2.Controls.Add(Me.txtSR)
        Me.scSEN.Panel2.Controls.Add(Me.dpSR)
        Me.scSEN.Panel2.Controls.Add(Me.Label83)
        Me.scSEN.Panel2.Controls.Add(Me.Label84)
        Me.scSEN.Panel2.Controls.Add(Me.Label85)
        Me.scSEN.Panel2.Controls.Add(Me.Label86)
        Me.scSEN.Size = New System.Drawing.Size(1047, 607)
        Me.scSEN.SplitterDistance = 272
        Me.scSEN.TabIndex = 10
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.Location = New System.Drawing.Point(3, 13)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(80, 13)
        Me.Label80.TabIndex = 2
        Me.Label80.Text = "SEN Records"
        '
        'lstRecords
        '
        Me.lstRecords.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstRecords.FormattingEnabled = True
        Me.lstRecords.IntegralHeight = False
        Me.lstRecords.Location = New System.Drawing.Point(6, 40)
        Me.lstRecords.Name = "lstRecords"
        Me.lstRecords.Size = New System.Drawing.Size(263, 515)
        Me.lstRecords.TabIndex = 3
        '
        'butSRAdd
        '
        Me.butSRAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.butSRAdd.Location = New System.Drawing.Point(6, 561)
        Me.butSRAdd.Name = "butSRAdd"
        Me.butSRAdd.Size = New System.Drawing.Size(75, 43)
        Me.butSRAdd.TabIndex = 4
        Me.butSRAdd.Text = "Add"
        Me.butSRAdd.UseVisualStyleBackColor = True
        '
        'butSRRemove
        '
        Me.butSRRemove.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butSRRemove.Location = New System.Drawing.Point(196, 561)
        Me.butSRRemove.Name = "butSRRemove"
        Me.butSRRemove.Size = New System.Drawing.Size(73, 43)
        Me.butSRRemove.TabIndex = 4
        Me.butSRRemove.Text = "Remove"
        Me.butSRRemove.UseVisualStyleBackColor = True
        '
        'chkSLTLock
        '
        Me.chkSLTLock.Appearance = System.Windows.Forms.Appearance.Button
    End Sub

End Class
