' Works out a student's weighted average assessment grade, builds the day columns of a timetable
' or room-booking grid, and lists lesson periods as tree nodes, all by querying the school
' database through dcSchool. PreTestAverage scales each assessment result to a 0–60 range, takes a
' weighted mean, and hands it to ConvertBackKA, which maps the mean back to the nearest grade
' descriptor. CreateTimetableColumn is called once per school day with a running ColumnCount. It
' adds columns in a fixed order, or rewalks them on refresh, and it grows the grid rows to fit the
' lesson count. ConvertLessons numbers the lessons within each pattern.
Imports System.data.oleDb
Partial Module Database

    ''' <summary>
    ''' Returns the weighted average grade descriptor for student s in year y, or a blank string
    ''' when there is nothing to average; sb is not read.
    ''' </summary>
    Public Function PreTestAverage(ByVal y As Integer, ByVal s As String, Optional ByVal sb As String = "") As String
        Dim TotalWeighting, PrivateTotal As Single
        ' Only years of 1 or below are calculated; any larger year skips the block and reaches the
        ' blank return at the end.
        Select Case Val(y)
            Case Is <= 1
                ' A year of 0 gives a blank cell without querying.
                If IsNothing(y) Or y = 0 Then Return "" 'return blank cell
                ' Each row is one assessment result joined to its definition, which supplies
                ' Weighting, Label and MaxScore; the left join to kagrade does not remove rows.
                Dim rst As DataTable = GetDatabaseTable("Select KA.*, KAD.Weighting, KAD.Label & '' as label,KAD.MaxScore " & _
                                                      "from ( KA inner join KAD on KA.KADID= KAD.KADID) Left join kagrade " & _
                                                        "on ka.kalevel = kagrade.kagradedescriptor where KAD.Year = " & ToSqLTextOLE(y, "Integer") & _
                                                        " AND KA.STUDCODE = " & ToSqLTextOLE(s, "String"), dcSchool)
                If rst.Rows.Count > 0 Then 'calculate
                    Dim i As Integer
                    For i = 0 To rst.Rows.Count - 1
                        ' Results labelled N are turned into numbers by ConvertKA; all others are
                        ' read numerically with Val.
                        If rst.Rows(i)("Label") & "" = "N" Then
                            If rst.Rows(i)("Weighting") & "" = "" Then
                                PrivateTotal += ((60 * ConvertKA(rst.Rows(i)("KALevel"))) / rst.Rows(i)("MaxScore")) * 0
                            Else 'none zero so weighted
                                ' Scales the level to 60 points of MaxScore and weights it; for
                                ' example, level 30 out of MaxScore 60 with weighting 2 adds
                                ' 60*30/60*2 = 60.
                                PrivateTotal += ((60 * ConvertKA(rst.Rows(i)("KALevel"))) / rst.Rows(i)("MaxScore")) * rst.Rows(i)("Weighting")
                            End If
                        Else ' not N type
                            If rst.Rows(i)("Weighting") & "" = "" Then
                                PrivateTotal += (((60 * Val(rst.Rows(i)("KALevel"))) / rst.Rows(i)("MaxScore")) * 0)
                            Else 'none zero so weighted
                                PrivateTotal += (((60 * Val(rst.Rows(i)("KALevel"))) / rst.Rows(i)("MaxScore")) * rst.Rows(i)("Weighting"))
                            End If
                        End If
                        ' The divisor only counts rows that have both a non-empty level and a
                        ' weighting, so a weighted row with a blank level lowers the mean (its Val
                        ' is 0) without being fully skipped.
                        If rst.Rows(i)("KALevel") & "" > "" AndAlso rst.Rows(i)("Weighting") & "" <> "" Then TotalWeighting += rst.Rows(i)("Weighting")
                    Next
                    ' Zero total weighting (no usable rows) returns blank instead of dividing by
                    ' zero; otherwise, continuing the example with a single row, 60 / 2 = 30 is
                    ' passed on for conversion.
                    If TotalWeighting <> 0 Then
                        PrivateTotal /= TotalWeighting
                        Return ConvertBackKA(PrivateTotal, y)
                    Else
                        Return ""
                    End If
                Else
                    Return "" 'return nothing
                End If
            Case 2
        End Select
        Return ""
    End Function
    'must be in range provided 
    Private Function ConvertBackKA(ByVal score As Single, ByVal yearGroup As String) As String 'takes a value and converts back to KA level description that is closest
        Dim temp As String 'used to store the final Kalevel needed
        ' The fourth selected column is KAGradeDescriptor, and the result is read from the first
        ' row of the sorted query.
        temp = LookUpInfo("SELECT     ABS(KAGradeValue - " & ToSqLTextOLE(score, "Integer") & ") AS Expr1, " & _
                                    "(KAGradeValue - " & ToSqLTextOLE(score, "Integer") & ") AS Expr2, KAGradeValue, KAGradeDescriptor " & _
                                                        "FROM KAGrade  WHERE     (KeyStage = '" & IIf(yearGroup <= 9, 3, 4) & "') " & _
                                                            "ORDER BY Expr1,(KAGradeValue - " & ToSqLTextOLE(score, "Integer") & ") asc, KAGradeDescriptor DESC ", 3, 0, dcSchool)
        If IsDBNull(temp) Then Return "" Else Return temp
    End Function
    'creates column headers
    Public Sub CreateTimetableColumn(ByVal d As DataRow, ByVal LastPattern As Integer, ByVal dgvBookings As DataGridView, ByVal code As String, ByRef ColumnCount As Integer, ByVal TType As Char, Optional ByRef RefreshFlag As Boolean = False)
        'creates the column that matches the pattern day and then creates the column that matches the day of the week and outputs the subject for the day concatenated with  room number
        Dim k, i As Integer

        ' Lessons of this day's pattern in lesson order; grid row i stands for lesson i+1
        ' throughout.
        Dim rst As DataTable = GetDatabaseTable("Select lessons.* from lessons where patternid = " & ToSqLTextOLE(d("lessonpatternid"), "Number") & " order by lesson", dcSchool)
        ' A lesson-label column is only placed before a day whose pattern differs from the
        ' previous day's, so consecutive days sharing a pattern share one label column.
        If LastPattern <> d("lessonpatternid") Then
            ' On refresh the columns already exist, so adding columns and rows is skipped;
            ' ColumnCount still advances so that it points at the existing label column.
            If RefreshFlag = True Then GoTo W
            dgvBookings.Columns.Add(d("dayid") & "Labels", "Lessons") 'add lesson column
            dgvBookings.Columns(dgvBookings.Columns.Count - 1).Width = 50 : dgvBookings.Columns(dgvBookings.Columns.Count - 1).SortMode = DataGridViewColumnSortMode.Programmatic
            If rst.Rows.Count > 0 Then
                ' Adds only enough rows to reach the lesson count and never removes rows, so the
                ' grid keeps the longest pattern seen.
                If rst.Rows.Count > dgvBookings.Rows.Count Then 'if rows missing add extra rows
                    For k = 1 To rst.Rows.Count - dgvBookings.Rows.Count
                        dgvBookings.Rows.Add()
                    Next
                End If
            End If
            'now add lesson numbers and lessons dgv.
W:          ColumnCount += 1
            ' Writes each lesson code into the label column, using the break style for break
            ' periods.
            For i = 0 To rst.Rows.Count - 1
                With dgvBookings.Rows(i).Cells(ColumnCount - 1)
                    .Value = rst.Rows(i)("Code")
                    If rst.Rows(i)("BreakPeriod") Then .Style = stBreaks Else .Style = stDescriptions
                End With
            Next
        End If
        ' On refresh the day column also already exists; jumping to Z only advances ColumnCount
        ' onto it.
        If RefreshFlag = True Then GoTo Z
        If TType = "B" Then
            ' Booking grids head columns by date (for example "5 Mar"); other grids use the day
            ' name with the week on a second line.
            dgvBookings.Columns.Add(d("SchoolDate").ToShortDateString, Format(d("SchoolDate"), "d MMM"))
        Else
            dgvBookings.Columns.Add(d("dayid"), d("Day") & vbCrLf & d("Week"))
        End If
        dgvBookings.Columns(dgvBookings.Columns.Count - 1).SortMode = DataGridViewColumnSortMode.Programmatic
' ColumnCount is incremented for both new and refreshed columns, so the same sequence of calls
' lands on the same column indexes.
Z:      ColumnCount += 1
        'set the label colours for school day
        dgvBookings.Columns(ColumnCount - 1).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        ' The header is tinted with the week's red, green and blue values, each read by a separate
        ' lookup.
        dgvBookings.Columns(ColumnCount - 1).HeaderCell.Style.BackColor = Color.FromArgb(LookUpInfo("Select red from weeks where weekcode=" & ToSqLTextOLE(d("Week"), "String"), 0, 0, dcSchool), LookUpInfo("Select green from weeks where weekcode=" & ToSqLTextOLE(d("Week"), "String"), 0, 0, dcSchool), LookUpInfo("Select blue from weeks where weekcode=" & ToSqLTextOLE(d("Week"), "String"), 0, 0, dcSchool))
        'fill in column with classes
        Dim tmp As New DataTable
        ' Lessons for this day are selected by staff code for S, by room for R and B, and for T by
        ' the classes the code is joined to in Reps.
        Select Case TType
            Case "S"
                tmp = GetDatabaseTable("SELECT   classes.clsscode,  Timetable.PERIOD, Timetable.ROOM, Timetable.DAY, Classes.STFFCODE, Classes.SUBJECT, Subjects.ColourRed, Subjects.ColourGreen, Subjects.ColourBlue, Subjects.Code " & _
                            "FROM Classes INNER JOIN Timetable ON Classes.CLSSCODE = Timetable.CLSSCODE LEFT OUTER JOIN Subjects ON Classes.SUBJECT = Subjects.Subject " & _
                            "WHERE (Timetable.day = " & d("DayID") & ") AND  Classes.STFFCODE = " & ToSqLTextOLE(code, "String") & " ORDER BY Timetable.period", dcSchool)
            Case "R"
                tmp = GetDatabaseTable("SELECT   classes.clsscode,  Timetable.PERIOD, Timetable.ROOM, Timetable.DAY, Classes.STFFCODE, Classes.SUBJECT, Subjects.ColourRed, Subjects.ColourGreen, Subjects.ColourBlue, Subjects.Code " & _
                                        "FROM Classes INNER JOIN Timetable ON Classes.CLSSCODE = Timetable.CLSSCODE LEFT OUTER JOIN Subjects ON Classes.SUBJECT = Subjects.Subject " & _
                                        "WHERE (Timetable.day = " & d("DayID") & ") AND Timetable.ROOM = " & ToSqLTextOLE(code, "String") & " ORDER BY Timetable.period", dcSchool)
            Case "B" 'now book the BOOKING (bookcode)
                tmp = GetDatabaseTable("SELECT   classes.clsscode,  Timetable.PERIOD, Timetable.ROOM, Timetable.DAY, Classes.STFFCODE, Classes.SUBJECT, Subjects.ColourRed, Subjects.ColourGreen, Subjects.ColourBlue, Subjects.Code " & _
                            "FROM Classes INNER JOIN Timetable ON Classes.CLSSCODE = Timetable.CLSSCODE LEFT OUTER JOIN Subjects ON Classes.SUBJECT = Subjects.Subject " & _
                            "WHERE (Timetable.day = " & d("DayID") & ") AND Timetable.ROOM = " & ToSqLTextOLE(code, "String") & " ORDER BY Timetable.period", dcSchool)
            Case "T"
                tmp = GetDatabaseTable(" SELECT     Classes.CLSSCODE, Timetable.PERIOD, Timetable.ROOM, Timetable.DAY, Classes.STFFCODE, Classes.SUBJECT, Subjects.ColourRed, Subjects.ColourGreen, " & _
                             " Subjects.ColourBlue, Subjects.Code FROM Classes INNER JOIN Timetable ON Classes.CLSSCODE = Timetable.CLSSCODE INNER JOIN  (Select * from Reps where studcode=" & ToSqLTextOLE(code, "String") & ") as reps ON " & _
                            "Timetable.CLSSCODE = Reps.CLSSCODE LEFT OUTER JOIN Subjects ON Classes.SUBJECT = Subjects.Subject WHERE     (Timetable.DAY =  " & d("DayID") & ") " & _
                             " AND (Reps.STUDCODE = " & ToSqLTextOLE(code, "String") & ") ORDER BY Timetable.PERIOD", dcSchool)
        End Select
        ' j is never changed, so the check below always looks at the first matching row.
        Dim j As Integer = 0
        Dim dayLessons As DataTable = tmp
        For i = 0 To dgvBookings.Rows.Count - 1
            ' Narrows the day's lessons to those in period i+1, so tmp holds 0, 1 or several rows
            ' for this cell.
            tmp = dayLessons.Clone() : For Each r As DataRow In dayLessons.Select("period = " & (i + 1)) : tmp.ImportRow(r) : Next
            ' A cell with no lesson has its text cleared and its style reset to the grid default;
            ' a cell with a lesson keeps its current style and has only its colours overwritten
            ' below.
            If tmp.Rows.Count > 0 AndAlso tmp.Rows(j)("period") = i + 1 Then GoTo Y
            dgvBookings.Rows(i).Cells(ColumnCount - 1).Value = "" : dgvBookings.Rows(i).Cells(ColumnCount - 1).Style = New DataGridViewCellStyle(dgvBookings.DefaultCellStyle)
Y:          With dgvBookings.Rows(i).Cells(ColumnCount - 1)
                Select Case tmp.Rows.Count
                    Case 0 'empty
                    Case 1
                        'set colouring etc, open subject etc
                        Select Case TType
                            Case "S"
                                ' The first two characters of the class code, read by Val, give a
                                ' year prefix when positive: "9X…" gives "Year 9 ", while a
                                ' non-numeric start adds nothing.
                                .Value = IIf(Val(Mid(tmp.Rows(0)("clsscode"), 1, 2)) > 0, "Year " & Val(Mid(tmp.Rows(0)("clsscode"), 1, 2)) & " ", "") & tmp.Rows(0)("code") & vbCrLf & "(" & tmp.Rows(0)("room") & ")"
                            Case "B", "R"
                                .Value = IIf(Val(Mid(tmp.Rows(0)("clsscode"), 1, 2)) > 0, "Year " & Val(Mid(tmp.Rows(0)("clsscode"), 1, 2)) & " ", "") & tmp.Rows(0)("code") & vbCrLf & "(" & tmp.Rows(0)("Stffcode") & ")"
                            Case "T"
                                .Value = tmp.Rows(0)("code") & vbCrLf & tmp.Rows(0)("room") & vbCrLf & tmp.Rows(0)("Stffcode")
                        End Select

                        ' A subject with no colour (or no matching Subjects row) leaves the cell's
                        ' existing back colour unchanged.
                        If IsDBNull(tmp.Rows(0)("Colourred")) Then GoTo X
                        Select Case TType
                            Case "B"
                                ' Booking grids fade the subject colour toward white by
                                ' ColourShade: a red of 55 with a shade of 0.5 becomes 255 -
                                ' 200*0.5 = 155; the other grids use a factor of 1, which gives
                                ' the subject colour unchanged.
                                .Style.BackColor = Color.FromArgb(255 - ((255 - tmp.Rows(0)("Colourred")) * Database.ColourShade), 255 - ((255 - tmp.Rows(0)("Colourgreen")) * Database.ColourShade), 255 - ((255 - tmp.Rows(0)("Colourblue")) * Database.ColourShade))
                            Case Else
                                .Style.BackColor = Color.FromArgb(255 - ((255 - tmp.Rows(0)("Colourred")) * 1), 255 - ((255 - tmp.Rows(0)("Colourgreen")) * 1), 255 - ((255 - tmp.Rows(0)("Colourblue")) * 1))
                        End Select
X:                    'overwrite if lessons are not available.
                    ' Two or more lessons in one period are shown as a clash.
                    Case Else
                        'put in error
                        .Value = "CLASH" : .Style.BackColor = Color.Black : .Style.ForeColor = Color.White : .Style.Font = New Font("Verdana", 8, FontStyle.Bold)
                End Select
                ' Bookings are checked after the lesson text is set, so any booking for this room,
                ' date and period overwrites it.
                If TType = "B" Then 'append lessonbooking info
                    Dim TmpTT As DataTable = GetDatabaseTable("SELECT  Booking.* from Booking  WHERE (Booking.date = " & ToSqLTextOLE(d("Schooldate"), "Date") & ")" & _
                                                                " AND booking.ROOM = " & ToSqLTextOLE(code, "String") & " AND booking.period = " & i + 1 & _
                                                        " ORDER BY booking.period", dcSchool)
                    Select Case TmpTT.Rows.Count
                        Case 1
                            Select Case tmp.Rows.Count
                                Case 0
                                    .Value = "Booked by " & TmpTT.Rows(0)("Description")
                                    ' The booking description is compared with the current staff
                                    ' code to choose between the own-booking style and the
                                    ' other-booking style.
                                    If TmpTT.Rows(0)("Description") = Database.stffcode Then .Style = stOwnBooking Else .Style = stOtherBooking

                                Case 1
                                    .Value = "Booked by " & TmpTT.Rows(0)("Description") & vbCrLf & "(Over " & IIf(Val(Mid(tmp.Rows(0)("clsscode"), 1, 2)) > 0, "Year " & Val(Mid(tmp.Rows(0)("clsscode"), 1, 2)) & " ", "") & " lesson)"
                                    .Style = stDoubleBooked
                                Case Else 'bigger than 1, multiple lessons
                                    .Value = "Booked by " & TmpTT.Rows(0)("Description") & vbCrLf & "(Over clashing lessons)"
                                    .Style = stDoubleBooked
                            End Select
                        ' More than one booking in the same slot is flagged whether or not a
                        ' lesson is also timetabled there.
                        Case Is > 1
                            'its double booked!
                            Select Case tmp.Rows.Count
                                Case 0
                                    .Value = "Double Booked!" 'just show double booking
                                Case 1
                                    .Value = "Double Booked!" & vbCrLf & " (Over " & IIf(Val(Mid(tmp.Rows(0)("clsscode"), 1, 2)) > 0, "Year " & Val(Mid(tmp.Rows(0)("clsscode"), 1, 2)) & " ", "") & " lesson)"
                                Case Else
                                    .Value = "Double Booked!" & vbCrLf & "(Over clashing lessons)"
                            End Select
                            .Style = stDoubleBooked
                    End Select
                End If
            End With
        Next

    End Sub
    ''' <summary>
    ''' Returns an unattached root node with one child per lesson. Each child is keyed by the
    ''' pattern ID followed by the lesson number, and its text is a count that restarts at 1 for
    ''' each pattern.
    ''' </summary>
    Public Function ConvertLessons(ByVal hideBreaks As Boolean) As TreeNode
        Dim rst As DataTable = GetDatabaseTable("Select * from lessons " & IIf(hideBreaks, " where lessons.Teachingperiod = true ", "") & " order by patternid,lesson", dcSchool)
        Dim j As Integer = 1
        Dim temppattern As Integer = 0
        Dim tmpNode As New TreeNode
        For Each r As DataRow In rst.Rows
            ' For example, pattern 2 with teaching lessons 1 and 3 gives keys "21" and "23" with
            ' texts 1 and 2.
            If temppattern <> r("PatternID") Then j = 1 : temppattern = r("PatternID")
            tmpNode.Nodes.Add(r("PatternID") & r("Lesson"), j)
            j += 1
        Next
        Return tmpNode
    End Function
End Module
