' Fills two charts and a description label from one student's key-assessment records. When a grid
' row is clicked, it reads the subject's KAD items joined to the student's KA results and can
' rewrite the grid's column headers. It plots the scored items and the Y7–Y11 summary cells on the
' student chart, with a Base-to-Y11 target line. It then draws the student's yearly averages for
' each subject as coloured lines on the subjects chart, whether or not a row was clicked. Both
' charts use an 18–66 point scale, with letter grades on the secondary Y axis and KAGrade
' descriptors on the primary one.
Imports System.Windows.Forms.DataVisualization.Charting


Partial Module Database


    ''' <summary>
    ''' kaScores maps upper-cased grade text to a point value and is used for both KAD results and
    ''' Y-column cells. sender matters only when it equals "StaffFTKA", which turns on header
    ''' relabelling. No return type is declared, and the function returns True.
    ''' </summary>
    Public Function CreateKAIndividualGraph(ByVal dgvKA As DataGridView, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs, ByVal currentstudent As String, ByVal c As String, ByVal kaScores As Dictionary(Of String, Single), ByVal chtStudent As Chart, ByVal chtSubjects As Chart, ByVal lblDescription As Label, ByVal sender As String)
        ' With a negative RowIndex, only the subjects chart and the description label are
        ' refreshed.
        If e.RowIndex >= 0 Then
            Dim graphPoints As New List(Of LabelledPoint)
            ' grades counts KAD items per year, and posGrades counts how many of that year's
            ' scored points have been placed. Both are indexed directly by Year, so every Year
            ' must lie in 0–11.
            Dim grades(11) As Integer
            Dim posGrades(11) As Integer
            Dim row As DataRow
            Dim currentrow, totalyearsused, currentKAused As Integer
            currentrow = e.RowIndex
            ' totalyearsused and currentKAused track which "{Year}KA{n}" column gets the next
            ' header label, starting at the first Year 7 column.
            totalyearsused = 7
            currentKAused = 1


            ' Lists every KAD item for subjects whose KASubject is c, left-joined to this
            ' student's KA results, so items without a result still appear with a null KALevel.
            ' Ordering by Year then KAIndex keeps each year's items together, which both the
            ' header walk and the point spacing rely on.
            Dim currentdetails = GetDatabaseTable("select distinct q1.kalevel,kad.Description,kad.label,kad.Year, kad.KAIndex   from (KAD left outer join (SELECT KA.KAID,kad.description, kad.label ,KA.STUDCODE, KA.KADID, KA.DateGiven, KA.KALevel,kad.Year FROM (KA inner JOIN Students ON KA.STUDCODE = Students.STUDCODE ) INNER JOIN KAD ON KA.KADID = KAD.KADID WHERE ka.studcode=" & ToSqLTextOLE(currentstudent, "String") & " ) as q1 on kad.KADID=q1.KADID) INNER join subjects ON kad.subject = subjects.subject  where Subjects.KASubject=" & ToSqLTextOLE(c, "String") & "  order by kad.Year, kad.KAIndex ", dcSchool)


            ' Blanks every KA column header first, so a column with no matching KAD item ends up
            ' showing nothing.
            For j As Integer = 0 To dgvKA.Columns.Count - 1
                If dgvKA.Columns(j).Name.Contains("KA") Then
                    dgvKA.Columns(j).HeaderText = ""
                End If
            Next
            For i As Integer = 0 To currentdetails.Rows.Count - 1
                row = currentdetails.Rows(i)

                ' Counts each KAD item in its year whether or not the student has a result, so the
                ' X spacing below depends on how many items a year holds.
                grades(row("Year")) += 1
                'get the KAD information
                If sender = "StaffFTKA" Then

                    ' Columns are named Year & "KA" & position, so "8KA3" is the third Year 8
                    ' item. A row in the current year whose column is missing is skipped, and
                    ' currentKAused does not move.
                    If row("Year") <> totalyearsused OrElse dgvKA.Columns.Contains(row("Year") & "KA" & currentKAused) Then

                        ' Same year as the previous item: label the next column in the sequence
                        ' and advance.
                        If row("Year") = totalyearsused Then
                            dgvKA.Columns.Item(row("Year") & "KA" & currentKAused).HeaderText = row("Label") & " "
                            currentKAused = currentKAused + 1
                        Else
                            ' Year changed: blank the remaining numbered columns for this row's
                            ' year and step totalyearsused forward until it reaches the row's year
                            ' or passes 11. Columns.Item returns Nothing for a missing name, which
                            ' ends the inner While.
                            Do Until totalyearsused = row("Year") Or totalyearsused > 11
                                While dgvKA.Columns.Item(row("Year") & "KA" & currentKAused) IsNot Nothing
                                    dgvKA.Columns.Item(row("Year") & "KA" & currentKAused).HeaderText = ""
                                    currentKAused = currentKAused + 1
                                End While
                                currentKAused = 1
                                totalyearsused = totalyearsused + 1
                            Loop
                            ' Restart numbering at the first column of the new year.
                            totalyearsused = row("Year")
                            currentKAused = 1

                            If dgvKA.Columns.Contains(row("Year") & "KA" & currentKAused) Then
                                ' Year 2 items use the longer Description as their header, and
                                ' every other year uses the short Label.
                                If row("Year") = 2 Then
                                    dgvKA.Columns.Item(row("Year") & "KA" & currentKAused).HeaderText = row("Description") & " "
                                Else
                                    dgvKA.Columns.Item(row("Year") & "KA" & currentKAused).HeaderText = row("Label") & " "
                                End If
                            End If
                            currentKAused = currentKAused + 1
                        End If
                    End If
                End If
            Next

            ' Second pass builds the student chart points. A null KALevel becomes "" through & "",
            ' and an item is plotted only if kaScores holds its key.
            For Each row In currentdetails.rows

                'create graph yrs7-11
                If kaScores.ContainsKey(StrConv(row("KALevel") & "", VbStrConv.Uppercase)) Then
                    Dim point As New LabelledPoint


                    If grades(row("Year")) > 0 Then

                        ' Spreads a year's points evenly to the left of the whole year. With three
                        ' Year 8 items, the scored ones land at 8 - 3/4 = 7.25, then 7.5 and 7.75,
                        ' so a KAD point never sits on X = 8 itself.
                        point.X = row("Year") - (grades(row("Year")) - posGrades(row("Year"))) / (grades(row("Year")) + 1)
                        point.Y = kaScores(StrConv(row("KALevel") & "", VbStrConv.Uppercase))
                        point.Label = row("label") & ""
                    Else
                        point.X = row("Year")
                        point.Y = kaScores(StrConv(row("KALevel") & "", VbStrConv.Uppercase))
                        point.Label = row("label") & ""

                    End If
                    ' posGrades advances only for plotted items, so a year's scored items fill the
                    ' leftmost slots regardless of how many unscored items lie between them.
                    posGrades(row("Year")) += 1
                    graphPoints.Add(point)

                End If

            Next

            ' Adds one summary point for each Y7–Y11 column that exists and is non-empty, placed
            ' exactly on the whole year. The cell text is upper-cased to match the kaScores keys.
            For Each Year As Integer In {7, 8, 9, 10, 11}
                If dgvKA.Columns.Contains("Y" & Year) Then
                    If dgvKA.Rows(e.RowIndex).Cells("Y" & Year).Value & "" > "" Then
                        Dim point As New LabelledPoint
                        point.X = Year
                        point.Y = kaScores(StrConv(dgvKA.Rows(e.RowIndex).Cells("Y" & Year).Value & "", VbStrConv.Uppercase))
                        point.Label = "Y" & Year
                        graphPoints.Add(point)
                    End If
                End If
            Next

            ' The student chart is drawn only when the Pre, Base, Y9 and Y11 columns all exist.
            If Not (dgvKA.Columns.Item("Pre") Is Nothing Or dgvKA.Columns.Item("Base") Is Nothing Or dgvKA.Columns.Item("Y9") Is Nothing Or dgvKA.Columns.Item("Y11") Is Nothing) Then

                With chtStudent

                    Dim years(13) As Integer
                    years(6) = dgvKA.Columns.Item("Pre").Index
                    For i As Integer = 7 To 11
                        If dgvKA.Columns.Contains("Y" & i) Then years(i) = dgvKA.Columns.Item("Y" & i).Index
                    Next
                    Dim basestart As Integer = dgvKA.Columns.Item("Pre").Index + 1
                    Dim target1 As Integer = dgvKA.Columns.Item("Y9").Index
                    Dim target2 As Integer = dgvKA.Columns.Item("Y11").Index

                    .Series.Clear()
                    .Series.Add("Grades")
                    .ChartAreas(0).AxisY.MajorGrid.LineColor = Color.LightGray
                    .ChartAreas(0).AxisX.MajorGrid.LineColor = Color.LightGray
                    ' On the secondary axis, each letter grade label spans 4 points centred on a
                    ' 6-point step. For example, "B" covers 44–48 around 46, within the same 18–66
                    ' range as the primary axis.
                    With .ChartAreas(0).AxisY2
                        .MajorGrid.LineWidth = 0
                        .Enabled = DataVisualization.Charting.AxisEnabled.True
                        .CustomLabels.Clear()
                        .MajorTickMark.Interval = 6
                        .MajorTickMark.IntervalOffset = 4


                        .Minimum = 18
                        .Maximum = 66
                        .CustomLabels.Add(62, 66, "A**")
                        .CustomLabels.Add(56, 60, "A*")
                        .CustomLabels.Add(50, 54, "A")
                        .CustomLabels.Add(44, 48, "B")
                        .CustomLabels.Add(38, 42, "C")
                        .CustomLabels.Add(32, 36, "D")
                        .CustomLabels.Add(26, 30, "E")


                    End With
                    With .ChartAreas(0).AxisY
                        .Minimum = 18
                        .Maximum = 66

                        .MajorTickMark.Interval = 6
                        .MajorTickMark.IntervalOffset = 2
                        .MajorGrid.Interval = 6

                        ' Selects KAGrade rows whose descriptor is exactly one character from 2 to
                        ' 9. Each becomes a label spanning its KAGradeValue ±2, so a value of 40
                        ' labels 38–42.
                        Dim gradeLabels As DataTable = GetDatabaseTable("Select * from KAGrade where mid(KAGradeDescriptor,1,1)=KAGradeDescriptor AND (mid(KAGradeDescriptor,1,1)='2' or mid(KAGradeDescriptor,1,1)='3' or mid(KAGradeDescriptor,1,1)='4' or mid(KAGradeDescriptor,1,1)='5' or mid(KAGradeDescriptor,1,1)='6' or mid(KAGradeDescriptor,1,1)='7' or mid(KAGradeDescriptor,1,1)='8' or mid(KAGradeDescriptor,1,1)='9' ) ", dcSchool)
                        If gradeLabels.Rows.Count > 0 Then
                            For i As Integer = 0 To gradeLabels.Rows.Count - 1
                                .CustomLabels.Add(gradeLabels.Rows(i)("KAGradevalue") - 2, gradeLabels.Rows(i)("KAGradevalue") + 2, gradeLabels.Rows(i)("KAGradeDescriptor"))
                            Next
                        End If

                    End With

                    Dim pointSeries As Series = .Series("Grades")
                    With .ChartAreas(0).AxisX
                        .CustomLabels.Clear()
                    End With

                    Dim pointIndex As Integer = 1
                    ' Points are added in graphPoints order: KAD items first, then the Y
                    ' summaries.
                    For Each point In graphPoints
                        pointSeries.Points.AddXY(point.X, point.Y)
                        pointSeries.Points(pointSeries.Points.Count - 1).Label = point.Label
                        ' Only whole-number X values get the red star. KAD items always sit at
                        ' fractional X, so this marks just the Y-column summary points.
                        If pointSeries.Points(pointSeries.Points.Count - 1).XValue = Int(pointSeries.Points(pointSeries.Points.Count - 1).XValue) Then
                            pointSeries.Points(pointSeries.Points.Count - 1).MarkerStyle = DataVisualization.Charting.MarkerStyle.Star10
                            pointSeries.Points(pointSeries.Points.Count - 1).MarkerSize = 10
                            pointSeries.Points(pointSeries.Points.Count - 1).MarkerColor = Color.Red
                        End If
                    Next
                    pointSeries.ChartType = SeriesChartType.Point
                    pointSeries.XAxisType = AxisType.Primary
                    ' Finds the student's FFT row for this subject through their UPN. Only the
                    ' first row returned is used below.
                    Dim ks3grade As Object = GetDatabaseTable("Select * from FFT where UPN = " & ToSqLTextOLE(LookUpInfo("Select UPN from students where studcode =" & ToSqLTextOLE(currentstudent, "String"), 0, 0, dcSchool) & "", "String") & " AND subject =" & ToSqLTextOLE(c, "String") & "", dcSchool)
                    Dim ks3gr As Single
                    ' The starting level is the Base cell, falling back to Pre when Base is empty.
                    If dgvKA.Rows(e.RowIndex).Cells("Base").Value & "" > "" Then
                        ks3gr = ConvertKA(dgvKA.Rows(e.RowIndex).Cells("Base").Value)
                    Else
                        ks3gr = ConvertKA(dgvKA.Rows(e.RowIndex).Cells("Pre").Value)
                    End If
                    ' The end target first comes from NCTransition for the Pre grade. A KS4FFT
                    ' target grade replaces it when one is found and ConvertKA gives more than 0.
                    Dim target As Single = LookUpInfo("Select Points from NCTransition where subject= " & ToSqLTextOLE(c, "String") & " AND NCGrade = " & ToSqLTextOLE(dgvKA.Rows(e.RowIndex).Cells("Pre").Value, "String"), 0, 0, dcSchool)
                    If Not ks3grade Is Nothing Then
                        If ks3grade.Rows.Count > 0 Then
                            Dim FFT As String = LookUpInfo("Select TG from KS4FFT where KS3TA = " & ToSqLTextOLE(ks3grade.Rows(0)("KS3"), "string") & " AND  FFT = " & ToSqLTextOLE(ks3grade.Rows(0)("FFTGrade"), "string") & "", 0, 0, dcSchool) & ""
                            If FFT > "" AndAlso ConvertKA(FFT) > 0 Then
                                target = ConvertKA(FFT)

                            End If
                        End If
                    End If


                    Dim endTarget As Single
                    ' With no target, the line aims one level (6 points) above the start by Y9 and
                    ' two levels by Y11. A start of 40 gives 46, then 52.
                    If target = 0 Then
                        target = ks3gr + 6 '6 points per level
                        endTarget = ks3gr + 12
                    Else
                        endTarget = target
                        ' Otherwise the Y9 point lies 60% of the way from the start to the end
                        ' target. A start of 40 and an end of 52 give 40 + 0.6 × 12 = 47.2.
                        target = ks3gr + 0.6 * (target - ks3gr)

                    End If

                    Dim pointSeries1 As Series

                    ' The target line runs through X = 6 (Base), 9 and 11, and is left out when
                    ' endTarget is not positive.
                    If endTarget > 0 Then
                        .Series.Add("Target")
                        pointSeries1 = .Series("Target")
                        pointSeries1.Points.AddXY(6, ks3gr)
                        pointSeries1.Points.AddXY(9, target)
                        pointSeries1.Points.AddXY(11, endTarget)
                        pointSeries1.ChartType = SeriesChartType.Line
                    End If

                    ' The chart title is the first cell of the clicked row.
                    .Titles(0).Text = dgvKA.Rows(e.RowIndex).Cells(0).Value
                    With .ChartAreas(0).AxisX
                        .Maximum = 11
                        .Minimum = 6


                        .MinorGrid.Interval = 1
                        .MajorGrid.Interval = 1
                        .MinorTickMark.Interval = 1
                        .MajorTickMark.Interval = 1

                        ' "Base" is centred on 6. Each Yn label spans n-1.5 to n+0.5, centred on
                        ' n-0.5, which is where that year's spread-out KAD points fall; for
                        ' example, Y8 covers 6.5–8.5 around its points between 7 and 8.
                        .CustomLabels.Add(5, 7, "Base")
                        For i As Integer = 7 To 11
                            .CustomLabels.Add(i - 1.5, i + 0.5, "Y" & i)
                        Next


                        .Interval = 1


                    End With
                End With
            End If
            ' Dropping a column name's first character leaves a KADID when the rest is numeric. A
            ' name of one letter followed by 123 shows the Description of KADID 123, and any other
            ' column clears the label.
            If e.ColumnIndex >= 0 AndAlso IsNumeric(Mid(dgvKA.Columns.Item(e.ColumnIndex).Name, 2)) Then
                lblDescription.Text = LookUpInfo("Select Description from KAD where KADID=" & ToSqLTextOLE(Mid(dgvKA.Columns.Item(e.ColumnIndex).Name, 2), "Integer"), 0, 0, dcSchool) & ""
            Else
                lblDescription.Text = ""
            End If

        End If

        ' The subjects chart is rebuilt on every call, including header clicks.
        With chtSubjects
            ' ta holds the student's average KAGradeValue and summed Weighting for each subject
            ' and Year. Year passes through val() so it compares as a number, and grouping on the
            ' iif keeps PreTest rows apart from the other subjects.
            Dim ta As DataTable = GetDatabaseTable("SELECT     KA.STUDCODE, val(KAD.Year) as [year], KAD.Subject, AVG(KAGrade.KAGradeValue) AS AV, sum(Weighting) as w, Subjects.Code, Subjects.ColourRed, Subjects.ColourGreen, Subjects.ColourBlue " & _
                                                    "FROM    (   (  KA INNER JOIN KAD ON KA.KADID = KAD.KADID ) INNER JOIN KAGrade ON KA.KALevel = KAGrade.KAGradeDescriptor ) INNER JOIN Subjects ON KAD.Subject = Subjects.Subject " & _
                                                    "WHERE     (KA.STUDCODE = " & ToSqLTextOLE(currentstudent, "String") & ") " & _
                                                    "GROUP BY KA.STUDCODE, iif( kad.subject='PreTest' , 1 , 2   ) ,KAD.Subject, val(KAD.Year) ,Subjects.Code, Subjects.ColourRed, Subjects.ColourGreen, Subjects.ColourBlue", dcSchool)


            Dim regGroup As Integer = Val(LookUpInfo("Select registrationgroup from students where studcode = " & ToSqLTextOLE(currentstudent, "String"), 0, 0, dcSchool) & "")
            Dim tb As DataTable = GetDatabaseTable("SELECT KA.STUDCODE,  val(KAD.Year) as [year], KAD.Subject, AVG(KAGrade.KAGradeValue) AS av, Subjects.Code, Subjects.ColourRed, Subjects.ColourGreen, Subjects.ColourBlue, Students.RegistrationGroup FROM     (((    KA INNER JOIN KAD ON KA.KADID = KAD.KADID ) INNER JOIN KAGrade ON KA.KALevel = KAGrade.KAGradeDescriptor ) INNER JOIN Subjects ON KAD.Subject = Subjects.Subject ) INNER JOIN Students ON KA.STUDCODE = Students.STUDCODE WHERE     (Students.RegistrationGroup LIKE '" & regGroup & "%') GROUP BY KA.STUDCODE, KAD.Subject, val(KAD.Year), Subjects.Code, Subjects.ColourRed, Subjects.ColourGreen, Subjects.ColourBlue, Students.RegistrationGroup ORDER BY AVG(KAGrade.KAGradeValue)", dcSchool)
            .Series.Clear()
            .ChartAreas(0).AxisY.MajorGrid.LineColor = Color.LightGray
            .ChartAreas(0).AxisX.MajorGrid.LineColor = Color.LightGray
            With .ChartAreas(0).AxisY2
                .MajorGrid.LineWidth = 0
                .Enabled = DataVisualization.Charting.AxisEnabled.True
                .CustomLabels.Clear()
                .MajorTickMark.Interval = 6
                .MajorTickMark.IntervalOffset = 4


                .Minimum = 18
                .Maximum = 66
                .CustomLabels.Add(62, 66, "A**")
                .CustomLabels.Add(56, 60, "A*")
                .CustomLabels.Add(50, 54, "A")
                .CustomLabels.Add(44, 48, "B")
                .CustomLabels.Add(38, 42, "C")
                .CustomLabels.Add(32, 36, "D")
                .CustomLabels.Add(26, 30, "E")


            End With
            With .ChartAreas(0).AxisY
                .Minimum = 18
                .Maximum = 66

                .MajorTickMark.Interval = 6
                .MajorTickMark.IntervalOffset = 2
                .MajorGrid.Interval = 6

                Dim gradeLabels As DataTable = GetDatabaseTable("Select * from KAGrade where mid(KAGradeDescriptor,1,1)=KAGradeDescriptor AND (mid(KAGradeDescriptor,1,1)='2' or mid(KAGradeDescriptor,1,1)='3' or mid(KAGradeDescriptor,1,1)='4' or mid(KAGradeDescriptor,1,1)='5' or mid(KAGradeDescriptor,1,1)='6' or mid(KAGradeDescriptor,1,1)='7' or mid(KAGradeDescriptor,1,1)='8' or mid(KAGradeDescriptor,1,1)='9' ) ", dcSchool)
                If gradeLabels.Rows.Count > 0 Then
                    For i As Integer = 0 To gradeLabels.Rows.Count - 1
                        .CustomLabels.Add(gradeLabels.Rows(i)("KAGradevalue") - 2, gradeLabels.Rows(i)("KAGradevalue") + 2, gradeLabels.Rows(i)("KAGradeDescriptor"))
                    Next
                End If

            End With
            ' The nested loops walk ta once. The outer loop opens a series named after the subject
            ' at row i, the inner loop consumes the consecutive rows for that subject, and both
            ' stop once i reaches the row count.
            If Not ta Is Nothing Then
                If ta.Rows.Count > 0 Then
                    Dim i As Integer = 0
                    Dim j As Integer = 2
                    Dim pretestGrade As Single = 0
                    Dim subject As String
                    Dim subjectSeries As Series


                    Do
                        subject = ta.Rows(i)("Subject")
                        .Series.Add(subject)
                        j = 2

                        Do While ta.Rows(i)("subject") = subject
                            If ta.Rows(i)("subject") = "PreTest" Then
                                ' pretestGrade keeps the last PreTest average read so far,
                                ' starting at 0, and is blended into the Year 2 points that follow
                                ' it.
                                pretestGrade = ta.Rows(i)("AV")
                            End If
                            subjectSeries = .Series(subject)
                            subjectSeries.ChartType = SeriesChartType.Line
                            If ta.Rows(i)("Year") = 2 Then
                                ' Year 2 points sit at X = 6 (Base). With a positive weighting w,
                                ' the value mixes the subject average with the PreTest average: AV
                                ' 46, w 0.5 and a pretest of 40 give 46×0.5 + 40×0.5 = 43. IIf
                                ' evaluates both branches before choosing one.
                                subjectSeries.Points.AddXY(IIf(ta.Rows(i)("Year") <= 2, 6, ta.Rows(i)("Year")), IIf(ta.Rows(i)("w") > 0, ta.Rows(i)("AV") * ta.Rows(i)("w") + pretestGrade * (1 - ta.Rows(i)("w")), ta.Rows(i)("AV")))

                            Else
                                ' Other years plot at their own year, except that years at or
                                ' below 2 also move to 6.
                                subjectSeries.Points.AddXY(IIf(ta.Rows(i)("Year") <= 2, 6, ta.Rows(i)("Year")), ta.Rows(i)("AV"))
                            End If
                            ' Each point is labelled with the subject Code, and both the points
                            ' and the line take the subject's RGB colour.
                            subjectSeries.Points(subjectSeries.Points.Count - 1).Label = ta.Rows(i)("Code")
                            subjectSeries.Points(subjectSeries.Points.Count - 1).MarkerColor = Color.FromArgb(ta.Rows(i)("Colourred"), ta.Rows(i)("Colourgreen"), ta.Rows(i)("ColourBlue"))
                            subjectSeries.BorderWidth = 2
                            subjectSeries.Color = Color.FromArgb(ta.Rows(i)("Colourred"), ta.Rows(i)("Colourgreen"), ta.Rows(i)("ColourBlue"))
                            subjectSeries.Points(subjectSeries.Points.Count - 1).MarkerStyle = DataVisualization.Charting.MarkerStyle.Star10
                            subjectSeries.Points(subjectSeries.Points.Count - 1).MarkerSize = 10
                            i += 1
                            j += 1
                            If i >= ta.Rows.Count Then
                                Exit Do
                            End If
                        Loop

                    Loop While i < ta.Rows.Count
                End If
            End If
            With .ChartAreas(0).AxisX
                .Maximum = 11
                .Minimum = 6


                .MinorGrid.Interval = 1
                .MajorGrid.Interval = 1
                .MinorTickMark.Interval = 1
                .MajorTickMark.Interval = 1

                .CustomLabels.Add(5, 7, "Base")

                ' Unlike on the student chart, these Y labels are centred on the whole year (j-1
                ' to j+1), because subject averages are plotted at integer years.
                For j As Integer = 7 To 11
                    .CustomLabels.Add(j - 1, j + 1, "Y" & j)
                Next


                .Interval = 1


            End With
        End With
        ' Repeats the column-description lookup so the label is also set on header clicks. For a
        ' row click, it runs the same query a second time.
        If e.ColumnIndex >= 0 AndAlso IsNumeric(Mid(dgvKA.Columns.Item(e.ColumnIndex).Name, 2)) Then
            lblDescription.Text = LookUpInfo("Select Description from KAD where KADID=" & ToSqLTextOLE(Mid(dgvKA.Columns.Item(e.ColumnIndex).Name, 2), "Integer"), 0, 0, dcSchool) & ""
        Else
            lblDescription.Text = ""
        End If
        Return True

    End Function

End Module
