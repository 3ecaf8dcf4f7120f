' Builds a timetable grid in a DataGridView from booking arrays returned by ProduceTimetable, with
' one column per day (or per school date in the booking view). Each day's column is interleaved
' with a lesson-label column whenever the lesson pattern changes. Lesson patterns, days, dates and
' week colours are read through LookUpInfo and GetDatabaseTable on dcSchool. The grid is filled
' while its redraw is suspended, then rows and columns are sized to fit the control's height and
' width. The module-level Maxlessons is reset at the start and can grow while the columns are
' built.
Partial Module Database


    ''' <summary>
    ''' T draws r as a Student view. S, R and B draw code as Staff, Room and Booking views. BL and
    ''' SB also load the other of Block and SuperBlock into slbookings. With hideBreaks set, only
    ''' teaching periods are read, and any other TType leaves the booking arrays unfilled.
    ''' </summary>
    Sub FillTimetable(ByRef r As String, ByVal RefreshFlag As Boolean, ByVal dgvBookings As DataGridView, ByRef code As String, ByVal TType As String, ByVal dt As DateTime, ByVal hideBreaks As Boolean, ByVal newold As Char)
        Dim CurrentPattern As Integer
        Dim TotalLessons As Integer
        Dim j, k As Integer
        Dim LineBreaks As Integer
        Dim mybookings(,) As TimetableCell
        Dim slbookings(,) As TimetableCell
        Dim days As Integer
        Dim dT2 As DataTable
        Dim border As New DataGridViewAdvancedBorderStyle
        border.All = DataGridViewAdvancedCellBorderStyle.None
        days = Maxdays
        '- lookup the maximum number of lessons per day in the lesson patterns
        Maxlessons = LookUpInfo("SELECT DAYS.DaysID, Count(LESSONS.LessonsID) AS CountOfLessonsID FROM LESSONS INNER JOIN DAYS ON LESSONS.PatternID = DAYS.LessonPatternID " & IIf(hideBreaks, " where lessons.Teachingperiod = true ", "") & " GROUP BY DAYS.DaysID  ORDER BY Count(LESSONS.LessonsID) DESC", 1, 0, dcSchool)
        If TType = "B" Then
            ' In the booking view, the column count is the booking period from CurrentSchool.
            ' Other views use the highest DAYID that has a pattern with lessons. Val with & ""
            ' turns a null or empty result into 0.
            days = LookUpInfo("Select BookingPeriod from CurrentSchool", 0, 0, dcSchool)
        Else
            days = Val(LookUpInfo("SELECT max(Days.DAYID) as maxday FROM (Days INNER JOIN LessonPattern ON Days.LessonPatternID = LessonPattern.LessonPatternID) INNER JOIN Lessons ON LessonPattern.LessonPatternID = Lessons.PatternID", 0, 0, dcSchool) & "")
        End If
        ' The loops below read both arrays from index 1 in each dimension (day i, lesson j), so
        ' index 0 is never read here.
        ReDim mybookings(days, Maxlessons), slbookings(days, Maxlessons)
        ' Only BL and SB fill slbookings. For the other views it keeps the contents left by the
        ' ReDim above, which the drawing code still reads when it checks slbookings Descriptor.
        Select Case TType
            Case "T"
                mybookings = ProduceTimetable(r, "Student", days, dt, hideBreaks, newold)

            Case "S"
                mybookings = ProduceTimetable(code, "Staff", days, dt, hideBreaks, newold)
            Case "R"
                mybookings = ProduceTimetable(code, "Room", days, dt, hideBreaks, newold)
            Case "B"
                mybookings = ProduceTimetable(code, "Booking", days, dt, hideBreaks, newold)
            Case "BL"
                mybookings = ProduceTimetable(code, "Block", days, dt, hideBreaks, newold)
                slbookings = ProduceTimetable(code, "SuperBlock", days, dt, hideBreaks, newold)
            Case "SB"
                mybookings = ProduceTimetable(code, "SuperBlock", days, dt, hideBreaks, newold)
                slbookings = ProduceTimetable(code, "Block", days, dt, hideBreaks, newold)
        End Select

        CurrentPattern = 0
        TotalLessons = 0
        ' In the booking view, each row is a distinct school date on or after dt, joined to its
        ' day for the pattern and week. Otherwise each row is a day in DAYID order. Position i in
        ' this table is taken as the day index into mybookings.
        If TType = "B" Then
            dT2 = GetDatabaseTable("SELECT distinct schooldate, days.*  from timetabledates inner join days on timetabledates.dayid=days.dayid where schooldate>=" & ToSqLText(dt, "Date") & " order by schooldate", dcSchool)
        Else
            dT2 = GetDatabaseTable("SELECT Days.* FROM Days order by Days.DAYID", dcSchool)
        End If

        ' Painting is switched off until the matching WM_SETREDRAW at the end. Otherwise every
        ' cell change below could repaint the grid, so the two calls must stay paired.
        SendMessage(dgvBookings.Handle, WM_SETREDRAW, 0, IntPtr.Zero)
        dgvBookings.DefaultCellStyle = stLessons
        dgvBookings.Columns.Clear()
        dgvBookings.AllowUserToAddRows = False
        dgvBookings.AllowUserToDeleteRows = False
        dgvBookings.AllowUserToOrderColumns = False
        dgvBookings.AllowUserToResizeColumns = False
        dgvBookings.AllowUserToResizeRows = False
        dgvBookings.DefaultCellStyle.WrapMode = DataGridViewTriState.True
        dgvBookings.EditMode = DataGridViewEditMode.EditProgrammatically
        dgvBookings.EnableHeadersVisualStyles = False

        Dim multiline(20) As Boolean
        ' Collects each grid row index that is a break period in any pattern seen. The row-height
        ' step at the end reads it.
        Dim breaklines As New List(Of Integer)

        ' The loop stops at whichever is smaller, the dates or days found or the computed days, so
        ' mybookings(i, j) is never read past its first bound.
        For i As Integer = 1 To IIf(dT2.Rows.Count < days, dT2.Rows.Count, days)

            Dim dtLessons As DataTable
            ' Lessons are ordered by lesson, so row position j-1 is both the grid row and lesson
            ' index j in mybookings. The hideBreaks filter matches the one used for Maxlessons.
            dtLessons = GetDatabaseTable("Select * from Lessons where lessons.patternid= " & dT2.Rows(i - 1).Item("LessonPatternID") & " " & IIf(hideBreaks, " and  lessons.Teachingperiod = true ", "") & " order by lesson", dcSchool)

            ' A label column is added only when this day's pattern differs from the previous
            ' day's. For patterns A, A, B, A this adds Lessons0 before day 1, Lessons1 before day
            ' 3 and Lessons2 before day 4. CurrentPattern starts at 0, so the first day always
            ' gets one unless its pattern ID is 0.
            If dT2.Rows(i - 1).Item("LessonPatternID") <> CurrentPattern Then

                Dim b As Integer

                ReDim multiline(dtLessons.Rows.Count)
                b = i
                ' Label columns are named Lessons plus a counter. The width step at the end skips
                ' any column whose name starts with Lessons, which keeps them at 35.
                dgvBookings.Columns.Add(("Lessons") & TotalLessons, "L")
                dgvBookings.Columns(("Lessons") & TotalLessons).Width = 35
                dgvBookings.Columns(("Lessons") & TotalLessons).SortMode = DataGridViewColumnSortMode.Programmatic
                ' A pattern longer than the first lookup raises Maxlessons. The grid's rows are
                ' then added or trimmed to exactly Maxlessons.
                Maxlessons = Math.Max(Maxlessons, dtLessons.Rows.Count)
                If dgvBookings.Rows.Count < Maxlessons Then
                    dgvBookings.Rows.Add(Maxlessons - dgvBookings.Rows.Count)
                End If

                Do While dgvBookings.Rows.Count > Maxlessons
                    dgvBookings.Rows.Remove(dgvBookings.Rows(dgvBookings.Rows.Count - 1))
                Loop

                ' ReDim Preserve may only change the last dimension, which is the one that grows
                ' here, so bookings already loaded are kept.
                ReDim Preserve mybookings(days, Maxlessons), slbookings(days, Maxlessons)
                LineBreaks = 0
                ' Break rows get stBreaks and do not toggle the stripe. Teaching rows flip
                ' LineBreaks between 1 and 0. For lessons T, T, break, T the styles run Alternate,
                ' Lessons, stBreaks, Alternate. The day columns below toggle the same way, so
                ' their stripes line up with this label column.
                For k = 1 To dtLessons.Rows.Count
                    dgvBookings.Rows(k - 1).Cells(("Lessons") & TotalLessons).Value = dtLessons.Rows(k - 1).Item("Code")
                    If dtLessons.Rows(k - 1).Item("BreakPeriod") Then
                        dgvBookings.Rows(k - 1).Cells(("Lessons") & TotalLessons).Style = stBreaks
                        If Not breaklines.Contains(k - 1) Then breaklines.Add(k - 1)
                    Else
                        LineBreaks = 1 - LineBreaks
                        dgvBookings.Rows(k - 1).Cells(("Lessons") & TotalLessons).Style = IIf(LineBreaks = 0, Database.stLessons, Database.stLessonsAlternate)
                    End If

                Next k
                k = dtLessons.Rows.Count
                TotalLessons = TotalLessons + 1
                CurrentPattern = dT2.Rows(i - 1).Item("LessonPatternID")
            End If
            ' Once the first label column exists it is frozen, so it stays visible when the grid
            ' scrolls sideways. The check repeats harmlessly on each pass while TotalLessons is 1.
            If TotalLessons = 1 Then
                dgvBookings.Columns("Lessons0").Frozen = True
            End If

            ' Label cells below this pattern's last lesson are hidden. Their back and fore colours
            ' are set to the grid background and their borders are removed. TotalLessons - 1 is
            ' the label column for the current pattern.
            For j = dtLessons.Rows.Count + 1 To Maxlessons
                dgvBookings.Rows(j - 1).Cells(("Lessons") & TotalLessons - 1).Style.BackColor = dgvBookings.BackgroundColor
                dgvBookings.Rows(j - 1).Cells(("Lessons") & TotalLessons - 1).Style.ForeColor = dgvBookings.BackgroundColor
                dgvBookings.Rows(j - 1).Cells(("Lessons") & TotalLessons - 1).AdjustCellBorderStyle(border, border, False, False, False, False)
            Next

            If TType = "B" Then
                ' Date columns are keyed by yyyy-MM-dd so later lookups find them by name, while
                ' the header shows a short day-and-date form.
                dgvBookings.Columns.Add(Format(dT2.Rows(i - 1).Item("schooldate"), "yyyy-MM-dd"), Format(dT2.Rows(i - 1).Item("schooldate"), "ddd d MMM"))
                dgvBookings.Columns(Format(dT2.Rows(i - 1).Item("schooldate"), "yyyy-MM-dd")).SortMode = DataGridViewColumnSortMode.Programmatic
                ' BackColour and FontColour are read from weeks by week code and passed to
                ' Color.FromArgb as packed integers. Unlike the day view below, no Val wrapper is
                ' applied here.
                dgvBookings.Columns(Format(dT2.Rows(i - 1).Item("schooldate"), "yyyy-MM-dd")).HeaderCell.Style.BackColor = Color.FromArgb(LookUpInfo("Select BackColour from weeks where weekcode=" & ToSqLText(dT2.Rows(i - 1).Item("Week"), "String"), 0, 0, dcSchool))
                dgvBookings.Columns(Format(dT2.Rows(i - 1).Item("schooldate"), "yyyy-MM-dd")).HeaderCell.Style.ForeColor = Color.FromArgb(LookUpInfo("Select FontColour from weeks where weekcode=" & ToSqLText(dT2.Rows(i - 1).Item("Week"), "String"), 0, 0, dcSchool))
                LineBreaks = 0
                For j = 1 To Maxlessons
                    If dtLessons.Rows.Count > j - 1 Then
                        If dtLessons.Rows(j - 1).Item("BreakPeriod") Then
                            ' A Nothing Descriptor compares like an empty string in VB. The test
                            ' is true only for a non-empty descriptor, and empty cells fall
                            ' through to the plain styles.
                            If mybookings(i, j).Descriptor > "" Then
                                dgvBookings.Rows(j - 1).Cells(Format(dT2.Rows(i - 1).Item("schooldate"), "yyyy-MM-dd")).Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                                dgvBookings.Rows(j - 1).Cells(Format(dT2.Rows(i - 1).Item("schooldate"), "yyyy-MM-dd")).Style.BackColor = mybookings(i, j).backcolour
                                dgvBookings.Rows(j - 1).Cells(Format(dT2.Rows(i - 1).Item("schooldate"), "yyyy-MM-dd")).Style.ForeColor = mybookings(i, j).fontcolour
                                dgvBookings.Rows(j - 1).Cells(Format(dT2.Rows(i - 1).Item("schooldate"), "yyyy-MM-dd")).Value = mybookings(i, j).Descriptor

                                dgvBookings.Rows(j - 1).Cells(Format(dT2.Rows(i - 1).Item("schooldate"), "yyyy-MM-dd")).Style.WrapMode = DataGridViewTriState.True
                            Else
                                'Only Lines in Breaks in teacher view
                                dgvBookings.Rows(j - 1).Cells(Format(dT2.Rows(i - 1).Item("schooldate"), "yyyy-MM-dd")).Style = stBreaksLight
                            End If
                        Else
                            'Standard Lesson
                            LineBreaks = 1 - LineBreaks
                            If mybookings(i, j).Descriptor > "" Then
                                dgvBookings.Rows(j - 1).Cells(Format(dT2.Rows(i - 1).Item("schooldate"), "yyyy-MM-dd")).Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                                dgvBookings.Rows(j - 1).Cells(Format(dT2.Rows(i - 1).Item("schooldate"), "yyyy-MM-dd")).Style.BackColor = mybookings(i, j).backcolour
                                dgvBookings.Rows(j - 1).Cells(Format(dT2.Rows(i - 1).Item("schooldate"), "yyyy-MM-dd")).Style.ForeColor = mybookings(i, j).fontcolour
                                dgvBookings.Rows(j - 1).Cells(Format(dT2.Rows(i - 1).Item("schooldate"), "yyyy-MM-dd")).Value = mybookings(i, j).Descriptor
                                dgvBookings.Rows(j - 1).Cells(Format(dT2.Rows(i - 1).Item("schooldate"), "yyyy-MM-dd")).Style.WrapMode = DataGridViewTriState.True
                            Else
                                ' Empty teaching cells share the module's stLessons or
                                ' stLessonsAlternate object rather than a copy. Changing that
                                ' object's properties would restyle every cell that uses it.
                                dgvBookings.Rows(j - 1).Cells(Format(dT2.Rows(i - 1).Item("schooldate"), "yyyy-MM-dd")).Style = IIf(LineBreaks = 0, Database.stLessons, Database.stLessonsAlternate)
                            End If
                        End If
                    Else
                        'Past Last Lesson in day
                        dgvBookings.Rows(j - 1).Cells(Format(dT2.Rows(i - 1).Item("schooldate"), "yyyy-MM-dd")).Style.BackColor = dgvBookings.BackgroundColor
                    End If
                Next
            Else
                ' Day columns are named P plus the loop index, and the header joins the day name
                ' and week code.
                dgvBookings.Columns.Add(("P") & i, dT2.Rows(i - 1).Item("Day") & " " & dT2.Rows(i - 1).Item("Week"))
                dgvBookings.Columns("P" & i).SortMode = DataGridViewColumnSortMode.Programmatic
                dgvBookings.Columns(("P") & i).HeaderCell.Style.BackColor = Color.FromArgb(Val(LookUpInfo("Select BackColour from weeks where weekcode=" & ToSqLText(dT2.Rows(i - 1).Item("Week"), "String"), 0, 0, dcSchool) & ""))
                dgvBookings.Columns(("P") & i).HeaderCell.Style.ForeColor = Color.FromArgb(Val(LookUpInfo("Select FontColour from weeks where weekcode=" & ToSqLText(dT2.Rows(i - 1).Item("Week"), "String"), 0, 0, dcSchool) & ""))
                LineBreaks = 0
                For j = 1 To Maxlessons
                    If dtLessons.Rows.Count > j - 1 Then
                        'This lesson exists in lesson pattern for this day
                        If dtLessons.Rows(j - 1).Item("BreakPeriod") Then
                            If mybookings(i, j).Descriptor > "" Then
                                'only teachers will have bookings in break cells
                                dgvBookings.Rows(j - 1).Cells(("P") & i).Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                                dgvBookings.Rows(j - 1).Cells(("P") & i).Style.BackColor = mybookings(i, j).backcolour
                                dgvBookings.Rows(j - 1).Cells(("P") & i).Style.ForeColor = mybookings(i, j).fontcolour
                                ' The value is appended with a slash separator rather than
                                ' replaced. The row is marked in multiline for this pattern.
                                dgvBookings.Rows(j - 1).Cells(("P") & i).Value &= ("/" & mybookings(i, j).Descriptor)
                                multiline(j - 1) = True
                                dgvBookings.Rows(j - 1).Cells(("P") & i).Style.WrapMode = DataGridViewTriState.True
                            Else
                                'Only Lines in Breaks in teacher view            
                                dgvBookings.Rows(j - 1).Cells(("P") & i).Style = stBreaksLight

                                If slbookings(i, j).Descriptor > "" And Not dgvBookings.Columns(("P") & i).Name.StartsWith("Lessons") Then
                                    ' The style set above is the shared stBreaksLight object.
                                    ' Cloning it first keeps the colour changes to this one cell,
                                    ' because without the clone every light break cell would take
                                    ' the slbookings colours.
                                    dgvBookings.Rows(j - 1).Cells(("P") & i).Style = dgvBookings.Rows(j - 1).Cells(("P") & i).Style.Clone
                                    dgvBookings.Rows(j - 1).Cells(("P") & i).Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                                    dgvBookings.Rows(j - 1).Cells(("P") & i).Style.BackColor = slbookings(i, j).backcolour
                                    dgvBookings.Rows(j - 1).Cells(("P") & i).Style.ForeColor = slbookings(i, j).fontcolour
                                    dgvBookings.Rows(j - 1).Cells(("P") & i).Value = slbookings(i, j).Descriptor
                                End If
                            End If
                        Else
                            'Standard Lesson
                            LineBreaks = 1 - LineBreaks

                            If mybookings(i, j).Descriptor > "" Then
                                dgvBookings.Rows(j - 1).Cells(("P") & i).Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                                dgvBookings.Rows(j - 1).Cells(("P") & i).Style.BackColor = mybookings(i, j).backcolour
                                dgvBookings.Rows(j - 1).Cells(("P") & i).Style.ForeColor = mybookings(i, j).fontcolour
                                dgvBookings.Rows(j - 1).Cells(("P") & i).Value = (mybookings(i, j).Descriptor)
                                dgvBookings.Rows(j - 1).Cells(("P") & i).Style.WrapMode = DataGridViewTriState.True
                                ' When both the main and the other block view have a booking in
                                ' the same slot, the cell is painted black so the overlap stands
                                ' out.
                                If slbookings(i, j).Descriptor > "" And Not dgvBookings.Columns(("P") & i).Name.StartsWith("Lessons") Then dgvBookings.Rows(j - 1).Cells(("P") & i).Style.BackColor = Drawing.Color.Black

                            Else
                                ' The same clone-before-change rule applies here. The cell first
                                ' gets the shared stripe style, and it is cloned only if
                                ' slbookings has an entry to show.
                                dgvBookings.Rows(j - 1).Cells(("P") & i).Style = IIf(LineBreaks = 0, Database.stLessons, Database.stLessonsAlternate)
                                If slbookings(i, j).Descriptor > "" And Not dgvBookings.Columns(("P") & i).Name.StartsWith("Lessons") Then
                                    dgvBookings.Rows(j - 1).Cells(("P") & i).Style = dgvBookings.Rows(j - 1).Cells(("P") & i).Style.Clone
                                    dgvBookings.Rows(j - 1).Cells(("P") & i).Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                                    dgvBookings.Rows(j - 1).Cells(("P") & i).Style.BackColor = slbookings(i, j).backcolour
                                    dgvBookings.Rows(j - 1).Cells(("P") & i).Style.ForeColor = slbookings(i, j).fontcolour
                                    dgvBookings.Rows(j - 1).Cells(("P") & i).Value = slbookings(i, j).Descriptor
                                End If
                            End If
                        End If
                    Else
                        'Past Last Lesson in Day
                        dgvBookings.Rows(j - 1).Cells(("P") & i).Style.BackColor = dgvBookings.BackgroundColor
                    End If


                Next
            End If

        Next i
        For i = 0 To dgvBookings.Rows.Count - 1
            ' Break rows get half a share of the height. For example, with height 600, header 40,
            ' 8 rows and 2 break entries, 0.98 × (600 − 80) = 509.6 is spread over 8 − 1 = 7
            ' shares. A lesson row is then about 73 and a break row about 36. A row that is a break
            ' in several patterns has only one entry in breaklines.
            dgvBookings.Rows(i).Height = (IIf(breaklines.Contains(i), 0.5, 1) * 0.98 * (dgvBookings.Height - dgvBookings.ColumnHeadersHeight * 2)) / (dgvBookings.Rows.Count - 0.5 * breaklines.Count)
        Next

        Dim Wd As Integer
        If TType = "B" Then
            Wd = 10
            For Each column As DataGridViewColumn In dgvBookings.Columns
                If Not column.Name.StartsWith("Lessons") Then
                    column.Width = 100
                End If
            Next
        Else
            'This is the width if we leave dates and sort into days
            Wd = FindRecords("Select * from days", dcSchool)
            For Each column As DataGridViewColumn In dgvBookings.Columns
                If Not column.Name.StartsWith("Lessons") Then
                    ' Label columns are taken as 50 each, counted as all columns minus Wd. For
                    ' width 1000, 12 columns and Wd 10, this gives 0.98 × (1000 − 100) = 882, and
                    ' integer division by 10 gives 88.
                    column.Width = (0.98 * (dgvBookings.Width - 50 * (dgvBookings.Columns.Count - Wd))) \ Wd
                End If
            Next
        End If
        ' Any non-zero wParam turns drawing back on. WM_SETREDRAW does not repaint by itself, so
        ' Refresh is needed to show the finished grid.
        SendMessage(dgvBookings.Handle, WM_SETREDRAW, -1, IntPtr.Zero)
        dgvBookings.Refresh()
        ' dgvBookings is passed ByVal, so clearing it only drops this method's local reference.
        ' The caller's grid is untouched.
        dgvBookings = Nothing
    End Sub





End Module
