' Builds Access-style SQL expression text, sets up the shared DataGridView cell styles, and fills
' a timetable grid with one column per day and one row per lesson. FillTimetable reads the day and
' lesson layout from the school database and gets each cell's text and colours from
' ProduceTimetable. It then paints the cells with the module-level styles that DefineCellStyles
' configures, so DefineCellStyles should run first. Repainting of the grid is switched off while
' it is rebuilt and switched back on at the end.
Imports System.Data.OleDb
Imports System.Security.Permissions
Imports Microsoft.Win32
Imports System.Math
Imports System.ServiceModel.PeerResolvers
Imports System.Drawing.Drawing2D
Imports System.Collections.Generic
Imports System.ServiceModel.ChannelFactory
Imports System.Web.UI.WebControls

Partial Module Database


    ''' <summary>
    ''' Win32 message number sent through SendMessage: a zero wParam stops the control repainting
    ''' and a nonzero wParam resumes it.
    ''' </summary>
    Private Const WM_SETREDRAW As Integer = 11



    ''' <summary>
    ''' Arguments are pasted in verbatim, so callers must pass ready-made SQL fragments with any
    ''' quoting already done, e.g. SQLIF("a&gt;1", "'x'", "'y'") gives " iif ( a&gt;1 , 'x' , 'y' )
    ''' ".
    ''' </summary>
    Public Function SQLIF(ByVal C As String, ByVal t As String, ByVal f As String) As String
        SQLIF = " iif ( " & C & " , " & t & " , " & f & " ) "
    End Function

    ''' <summary>
    ''' Start and length are inserted as numbers, e.g. SQLMID("Code", 2, 3) gives " mid (Code , 2 ,
    ''' 3 ) ", which is 1-based in Access so it takes characters 2 to 4.
    ''' </summary>
    Public Function SQLMID(ByVal C As String, ByVal s As Integer, ByVal l As Integer) As String
        SQLMID = " mid (" & C & " , " & s & " , " & l & " ) "
    End Function



    ''' <summary>
    ''' Configures the module-level cell style objects in place; it must run before any grid is
    ''' filled with them.
    ''' </summary>
    Public Sub DefineCellStyles()

        Dim palette, alternatePalette, bookingPalette As Color()

        ColourShade = 0.2
        ' ReDim (5) makes indices 0 to 5, and only 1 to 5 are filled, so index 0 stays an empty
        ' colour and must not be used.
        ReDim palette(5)
        ReDim alternatePalette(5)
        ReDim bookingPalette(5)

        palette(1) = Color.FromArgb(243, 240, 226)
        palette(2) = Color.FromArgb(218, 214, 193)
        palette(3) = Color.FromArgb(188, 171, 92)
        palette(4) = Color.FromArgb(154, 138, 63)
        palette(5) = Color.FromArgb(72, 65, 30)

        alternatePalette(1) = Color.FromArgb(247, 252, 199)
        alternatePalette(2) = Color.FromArgb(230, 243, 90)
        alternatePalette(3) = Color.FromArgb(176, 201, 73)
        alternatePalette(4) = Color.FromArgb(149, 166, 10)
        alternatePalette(5) = Color.FromArgb(60, 66, 4)

        bookingPalette(1) = Color.FromArgb(207, 221, 243)
        bookingPalette(2) = Color.FromArgb(118, 156, 220)
        bookingPalette(3) = Color.FromArgb(47, 100, 187)
        bookingPalette(4) = Color.FromArgb(28, 60, 111)
        bookingPalette(5) = Color.FromArgb(15, 31, 57)

        Dim Greenpalette(5) As Color
        Dim Orangepalette(5) As Color

        Greenpalette(1) = Color.FromArgb(234, 248, 254)
        Greenpalette(2) = Color.FromArgb(162, 226, 254)
        Greenpalette(3) = Color.FromArgb(54, 152, 195)
        Greenpalette(4) = Color.FromArgb(65, 132, 161)
        Greenpalette(5) = Color.FromArgb(27, 111, 148)

        Orangepalette(1) = Color.FromArgb(255, 245, 234)
        Orangepalette(2) = Color.FromArgb(255, 209, 158)
        Orangepalette(3) = Color.FromArgb(255, 164, 62)
        Orangepalette(4) = Color.FromArgb(211, 149, 79)
        Orangepalette(5) = Color.FromArgb(193, 117, 31)

        ' Description and break cells invert each other: descriptions are dark text on palette(2),
        ' and breaks are light text on the darkest palette(5).
        With stDescriptions
            .BackColor = palette(2)
            .ForeColor = palette(5)
            .Font = New Font("Verdana", 8, FontStyle.Bold)
            .SelectionBackColor = palette(2)
            .SelectionForeColor = palette(5)
        End With

        With stBreaks
            .BackColor = palette(5)
            .ForeColor = palette(1)
            .Font = New Font("Verdana", 8, FontStyle.Bold)
            .SelectionBackColor = palette(5)
            .SelectionForeColor = palette(2)
        End With

        ' Lesson rows alternate between stLessons and stLessonsAlternate, which differ only in
        ' background and selection colours.
        With stLessons
            .BackColor = palette(1)
            .ForeColor = alternatePalette(5)
            .Font = New Font("Verdana", 7)
            .SelectionBackColor = palette(3)
            .SelectionForeColor = alternatePalette(1)
            .WrapMode = DataGridViewTriState.True
        End With

        With stLessonsAlternate
            .BackColor = palette(2)
            .ForeColor = alternatePalette(5)
            .Font = New Font("Verdana", 7)
            .SelectionBackColor = palette(4)
            .SelectionForeColor = alternatePalette(1)
            .WrapMode = DataGridViewTriState.True
        End With


        ' For own bookings the selection colours are the normal colours swapped, so a selected
        ' cell shows inverted; the other two booking styles keep the same colours when selected.
        With stOwnBooking
            .BackColor = Orangepalette(5)
            .ForeColor = alternatePalette(5)
            .Font = New Font("Verdana", 9, FontStyle.Bold)
            .Alignment = DataGridViewContentAlignment.MiddleCenter
            .SelectionBackColor = alternatePalette(5)
            .SelectionForeColor = Orangepalette(5)
            .WrapMode = DataGridViewTriState.True
        End With

        With stOtherBooking
            .BackColor = Color.DarkGray
            .ForeColor = alternatePalette(5)
            .Font = New Font("Verdana", 9, FontStyle.Bold)
            .Alignment = DataGridViewContentAlignment.MiddleCenter
            .SelectionBackColor = Color.DarkGray
            .SelectionForeColor = alternatePalette(5)
            .WrapMode = DataGridViewTriState.True
        End With


        With stDoubleBooked
            .BackColor = Color.Red
            .ForeColor = alternatePalette(5)
            .Font = New Font("Verdana", 9, FontStyle.Bold)
            .Alignment = DataGridViewContentAlignment.MiddleCenter
            .SelectionBackColor = Color.Red
            .SelectionForeColor = alternatePalette(5)
            .WrapMode = DataGridViewTriState.True
        End With


    End Sub


    ''' <summary>
    ''' Rebuilds dgvBookings from scratch for a student ("T", using r), staff ("S"), room ("R") or
    ''' booking ("B") timetable, both using code. Aa(i, j) is read as the cell for the ith row of
    ''' the day table and the jth lesson of that day, so ProduceTimetable's layout must match the
    ''' day and lesson ordering used here.
    ''' </summary>
    Public Sub FillTimetable(ByRef r As String, RefreshFlag As Boolean, dgvBookings As DataGridView, ByRef code As String, ByVal TType As Char, ByVal dt As Date, hideBreaks As Boolean)

        Dim dayCount As Integer = Maxdays

        Dim blank As New DataGridViewAdvancedBorderStyle
        blank.All = DataGridViewAdvancedCellBorderStyle.None


        ' Ordering the counts in descending order puts the largest number of lessons in any day in
        ' the first row. When hideBreaks is True, only teaching periods are counted.
        Maxlessons = LookUpInfo("SELECT DAYS.DaysID, Count(LESSONS.LessonsID) AS CountOfLessonsID FROM LESSONS INNER JOIN DAYS ON LESSONS.PatternID = DAYS.LessonPatternID " & IIf(hideBreaks, " where lessons.Teachingperiod = true ", "") & " GROUP BY DAYS.DaysID  ORDER BY Count(LESSONS.LessonsID) DESC", 1, 0, dcSchool)


        Dim r2, r3, ct As Integer
        ' Booking grids show the configured booking period in days; other grids show every day up
        ' to the highest DAYID whose pattern has lessons.
        If TType = "B" Then
            dayCount = LookUpInfo("Select BookingPeriod from CurrentSchool", 0, 0, dcSchool)

        Else
            ' Appending "" turns a null maximum into "", which Val turns into 0, giving no day
            ' columns.
            dayCount = Val(LookUpInfo("SELECT max(Days.DAYID) as maxday FROM (Days INNER JOIN LessonPattern ON Days.LessonPatternID = LessonPattern.LessonPatternID) INNER JOIN Lessons ON LessonPattern.LessonPatternID = Lessons.PatternID", 0, 0, dcSchool) & "")
        End If

        ' For a TType other than the four handled below, Aa stays this array of default cells, so
        ' no cell gets a descriptor.
        Dim Aa(dayCount, Maxlessons) As TimetableCell

        Select Case TType
            Case "T"c
                Aa = ProduceTimetable(r, "Student", dayCount, dt, hideBreaks)

            Case "S"c
                Aa = ProduceTimetable(code, "Staff", dayCount, dt, hideBreaks)

            Case "R"c
                Aa = ProduceTimetable(code, "Room", dayCount, dt, hideBreaks)


            Case "B"c

                Aa = ProduceTimetable(code, "Booking", dayCount, dt, hideBreaks)

        End Select

        r2 = 0
        r3 = 0

        Dim dtDays As DataTable

        If TType = "B" Then
            ' Booking columns are actual dates from dt onwards, each joined to its timetable day
            ' so its lesson pattern and week are known.
            dtDays = GetDatabaseTable("SELECT distinct schooldate, days.*  from timetabledates inner join days on timetabledates.dayid=days.dayid where schooldate>=" & ToSqLTextOLE(dt, "Date") & " order by schooldate", dcSchool)
        Else
            dtDays = GetDatabaseTable("SELECT Days.* FROM Days order by Days.DAYID", dcSchool)
        End If

        Dim dtLessons As DataTable
        Dim v As Integer
        Dim u As Integer
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim q As Integer


        Dim dgv As DataGridView
        dgv = dgvBookings


        ' Stops the grid repainting during the many column, row and style changes below; it is
        ' re-enabled at the end.
        SendMessage(dgv.Handle, WM_SETREDRAW, IntPtr.Zero, IntPtr.Zero)

        dgv.DefaultCellStyle = stLessons

        ' Removing all columns also empties the rows, so the row count starts at 0 for the sizing
        ' below.
        dgv.Columns.Clear()

        dgv.AllowUserToAddRows = False
        dgv.AllowUserToDeleteRows = False
        dgv.AllowUserToOrderColumns = False
        dgv.AllowUserToResizeColumns = False
        dgv.AllowUserToResizeRows = False
        dgv.DefaultCellStyle.WrapMode = DataGridViewTriState.True
        dgv.EditMode = DataGridViewEditMode.EditProgrammatically
        dgv.EnableHeadersVisualStyles = False



        ' Takes whichever is smaller, the day rows found or dayCount, so dtDays.Rows(i - 1) always
        ' exists.
        For i = 1 To IIf(dtDays.Rows.Count < dayCount, dtDays.Rows.Count, dayCount)
            ' Uses the same teaching-period filter and lesson order as the Maxlessons query, so
            ' row j - 1 here lines up with Aa(i, j).
            dtLessons = GetDatabaseTable("Select * from Lessons where lessons.patternid= " & dtDays.Rows(i - 1)("LessonPatternID") & " " & IIf(hideBreaks, " and  lessons.Teachingperiod = true ", "") & " order by lesson", dcSchool)


            ' A lesson-label column is added only when the pattern changes from the previous day,
            ' so days sharing a pattern share one label column. For patterns A, A, B the columns
            ' are Lessons0, P1, P2, Lessons1, P3. r2 starts at 0, so the first day always gets one
            ' unless its pattern ID is 0.
            If dtDays.Rows(i - 1)("LessonPatternID") <> r2 Then

                dgv.Columns.Add("Lessons" & r3, "L")
                dgv.Columns("Lessons" & r3).Width = 35
                dgv.Columns("Lessons" & r3).SortMode = DataGridViewColumnSortMode.Programmatic

                ' Grows the row count if this pattern has more lessons than the initial maximum,
                ' and never shrinks it.
                Maxlessons = Math.Max(Maxlessons, dtLessons.Rows.Count)
                If dgv.Rows.Count < Maxlessons Then
                    dgv.Rows.Add(Maxlessons - dgv.Rows.Count)
                Else
                    While dgv.Rows.Count > Maxlessons
                        dgv.Rows.Remove(dgv.Rows(dgv.Rows.Count - 1))
                    End While
                End If
                ' ReDim Preserve may change only the last dimension, which is the one widened
                ' here; existing cells are kept.
                ReDim Preserve Aa(dayCount, Maxlessons)

                ct = 0
                For j = 1 To dtLessons.Rows.Count

                    dgv.Rows(j - 1).Cells("Lessons" & r3).Value = dtLessons.Rows(j - 1)("Code")

                    If dtLessons.Rows(j - 1)("BreakPeriod") Then
                        dgv.Rows(j - 1).Cells("Lessons" & r3).Style = stBreaks
                    Else
                        ' ct flips only on teaching periods, so the first one gets
                        ' stLessonsAlternate and the banding continues across breaks.
                        ct = 1 - ct
                        dgv.Rows(j - 1).Cells("Lessons" & r3).Style = IIf(ct = 0, stLessons, stLessonsAlternate)

                    End If
                Next

                k = dtLessons.Rows.Count
                r3 = r3 + 1
                r2 = dtDays.Rows(i - 1)("LessonPatternID")

            End If


            ' Freezes the first label column so lesson codes stay visible when day columns scroll
            ' sideways.
            If r3 = 1 Then
                dgv.Columns("Lessons0").Frozen = True
            End If

            ' Rows below this day's last lesson in the current label column are painted in the
            ' grid background with no borders, so they look empty.
            For j = dtLessons.Rows.Count + 1 To Maxlessons

                dgv.Rows(j - 1).Cells("Lessons" & (r3 - 1)).Style.BackColor = dgv.BackgroundColor
                dgv.Rows(j - 1).Cells("Lessons" & (r3 - 1)).Style.ForeColor = dgv.BackgroundColor
                dgv.Rows(j - 1).Cells("Lessons" & (r3 - 1)).AdjustCellBorderStyle(blank, blank, False, False, False, False)


            Next

            If TType = "B" Then

                ' The column name is the date as yyyy-MM-dd, used to address cells below; the
                ' header shows it as, e.g., "Mon 3 Mar".
                dgv.Columns.Add(Format(dtDays.Rows(i - 1)("schooldate"), "yyyy-MM-dd"), Format(dtDays.Rows(i - 1)("schooldate"), "ddd d MMM"))
                dgv.Columns(Format(dtDays.Rows(i - 1)("schooldate"), "yyyy-MM-dd")).SortMode = DataGridViewColumnSortMode.Programmatic
                ' The week's stored colour is an ARGB integer; a missing value becomes 0, which
                ' Color.FromArgb turns into fully transparent black.
                dgv.Columns(Format(dtDays.Rows(i - 1)("schooldate"), "yyyy-MM-dd")).HeaderCell.Style.BackColor = Color.FromArgb(Val(LookUpInfo("Select BackColour from weeks where weekcode=" & ToSqLTextOLE(dtDays.Rows(i - 1)("Week"), "String"), 0, 0, dcSchool) & ""))
                dgv.Columns(Format(dtDays.Rows(i - 1)("schooldate"), "yyyy-MM-dd")).HeaderCell.Style.ForeColor = Color.FromArgb(Val(LookUpInfo("Select FontColour from weeks where weekcode=" & ToSqLTextOLE(dtDays.Rows(i - 1)("Week"), "String"), 0, 0, dcSchool) & ""))

                v = 0

                ' Break rows show the cell's descriptor and colours if it has one, otherwise
                ' stBreaksLight. Teaching rows do the same with alternating lesson styles, and
                ' rows past this day's lessons take the grid background.
                For j = 1 To Maxlessons


                    If dtLessons.Rows.Count > j - 1 Then

                        If dtLessons.Rows(j - 1)("BreakPeriod") Then
                            ' Any non-empty descriptor compares greater than ""; a Nothing
                            ' descriptor compares equal to "", so it falls to the plain style.
                            If (Aa(i, j).Descriptor) > "" Then
                                dgv.Rows(j - 1).Cells(Format(dtDays.Rows(i - 1)("schooldate"), "yyyy-MM-dd")).Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                                dgv.Rows(j - 1).Cells(Format(dtDays.Rows(i - 1)("schooldate"), "yyyy-MM-dd")).Style.BackColor = Aa(i, j).backcolour
                                dgv.Rows(j - 1).Cells(Format(dtDays.Rows(i - 1)("schooldate"), "yyyy-MM-dd")).Style.ForeColor = Aa(i, j).fontcolour
                                dgv.Rows(j - 1).Cells(Format(dtDays.Rows(i - 1)("schooldate"), "yyyy-MM-dd")).Value = Aa(i, j).Descriptor
                                dgv.Rows(j - 1).Cells(Format(dtDays.Rows(i - 1)("schooldate"), "yyyy-MM-dd")).Style.WrapMode = DataGridViewTriState.True
                            Else
                                dgv.Rows(j - 1).Cells(Format(dtDays.Rows(i - 1)("schooldate"), "yyyy-MM-dd")).Style = stBreaksLight
                            End If
                        Else
                            ' v flips on teaching periods only, banding the same way as the label
                            ' column's ct.
                            v = 1 - v

                            If (Aa(i, j).Descriptor) > "" Then
                                dgv.Rows(j - 1).Cells(Format(dtDays.Rows(i - 1)("schooldate"), "yyyy-MM-dd")).Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                                dgv.Rows(j - 1).Cells(Format(dtDays.Rows(i - 1)("schooldate"), "yyyy-MM-dd")).Style.BackColor = Aa(i, j).backcolour
                                dgv.Rows(j - 1).Cells(Format(dtDays.Rows(i - 1)("schooldate"), "yyyy-MM-dd")).Style.ForeColor = Aa(i, j).fontcolour
                                dgv.Rows(j - 1).Cells(Format(dtDays.Rows(i - 1)("schooldate"), "yyyy-MM-dd")).Value = Aa(i, j).Descriptor
                                dgv.Rows(j - 1).Cells(Format(dtDays.Rows(i - 1)("schooldate"), "yyyy-MM-dd")).Style.WrapMode = DataGridViewTriState.True
                            Else
                                dgv.Rows(j - 1).Cells(Format(dtDays.Rows(i - 1)("schooldate"), "yyyy-MM-dd")).Style = IIf(v = 0, stLessons, stLessonsAlternate)
                            End If
                        End If
                    Else
                        ' This day's pattern has fewer lessons than Maxlessons, so the extra cell
                        ' is blanked to the background.
                        dgv.Rows(j - 1).Cells(Format(dtDays.Rows(i - 1)("schooldate"), "yyyy-MM-dd")).Style.BackColor = dgv.BackgroundColor
                    End If

                Next
            Else


                ' Non-booking columns are named "P" plus the loop position and headed with the day
                ' and week values.
                dgv.Columns.Add("P" & i, dtDays.Rows(i - 1)("Day") & " " & dtDays.Rows(i - 1)("Week"))
                dgv.Columns("P" & i).SortMode = DataGridViewColumnSortMode.Programmatic

                dgv.Columns("P" & i).HeaderCell.Style.BackColor = Color.FromArgb(CInt(Val(LookUpInfo("Select BackColour from weeks where weekcode=" & ToSqLTextOLE(dtDays.Rows(i - 1)("Week"), "String"), 0, 0, dcSchool) & "")))
                dgv.Columns("P" & i).HeaderCell.Style.ForeColor = Color.FromArgb(CInt(Val(LookUpInfo("Select FontColour from weeks where weekcode=" & ToSqLTextOLE(dtDays.Rows(i - 1)("Week"), "String"), 0, 0, dcSchool) & "")))

                q = 0

                For j = 1 To Maxlessons
                    If dtLessons.Rows.Count > j - 1 Then
                        If dtLessons.Rows(j - 1)("BreakPeriod") Then
                            If (Aa(i, j).Descriptor) > "" Then
                                dgv.Rows(j - 1).Cells("P" & i).Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                                dgv.Rows(j - 1).Cells("P" & i).Style.BackColor = Aa(i, j).backcolour
                                dgv.Rows(j - 1).Cells("P" & i).Style.ForeColor = Aa(i, j).fontcolour
                                dgv.Rows(j - 1).Cells("P" & i).Value = Aa(i, j).Descriptor
                                dgv.Rows(j - 1).Cells("P" & i).Style.WrapMode = DataGridViewTriState.True
                            Else
                                dgv.Rows(j - 1).Cells("P" & i).Style = stBreaksLight
                            End If
                        Else
                            q = 1 - q
                            If (Aa(i, j).Descriptor) > "" Then
                                dgv.Rows(j - 1).Cells("P" & i).Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                                dgv.Rows(j - 1).Cells("P" & i).Style.BackColor = Aa(i, j).backcolour
                                dgv.Rows(j - 1).Cells("P" & i).Style.ForeColor = Aa(i, j).fontcolour
                                dgv.Rows(j - 1).Cells("P" & i).Value = Aa(i, j).Descriptor
                                dgv.Rows(j - 1).Cells("P" & i).Style.WrapMode = DataGridViewTriState.True
                            Else
                                dgv.Rows(j - 1).Cells("P" & i).Style = IIf(q = 0, stLessons, stLessonsAlternate)
                            End If

                        End If
                    Else
                        dgv.Rows(j - 1).Cells("P" & i).Style.BackColor = dgv.BackgroundColor

                    End If
                Next
            End If


        Next

        ' Spreads 98% of the height left after twice the header height evenly over the rows. With
        ' a height of 600, a header height of 40 and 10 rows, that is 0.98 * 520 / 10 = 50.96,
        ' stored as 51.
        For u = 0 To dgv.Rows.Count - 1
            dgv.Rows(u).Height = 0.98 * ((dgv.Height) - (dgv.ColumnHeadersHeight * 2)) / dgv.Rows.Count
        Next


        ' Booking day columns get a fixed width of 100 and the grid scrolls. In other modes the
        ' width is shared by the day count, which FindRecords gives from the Days table.
        If TType = "B" Then
            v = 10
            For Each Col As DataGridViewColumn In dgv.Columns
                If Not Col.Name.StartsWith("Lessons") Then
                    Col.Width = 100
                End If
            Next
        Else
            v = FindRecords("Select * from days", dcSchool)

            For Each Col As DataGridViewColumn In dgv.Columns
                If Not Col.Name.StartsWith("Lessons") Then
                    ' The multiplication happens before the integer division. With a width of
                    ' 1000, 12 columns and v = 10, the label allowance is 50 * 2 = 100, and 0.98 *
                    ' 900 = 882, then 882 \ 10 = 88 per day column.
                    Col.Width = 0.98 * (dgv.Width - (50 * (dgv.Columns.Count - v))) \ v

                End If
            Next
        End If

        ' A nonzero wParam turns repainting back on, and Refresh then draws everything built while
        ' it was off.
        SendMessage(dgv.Handle, WM_SETREDRAW, New IntPtr(-1), IntPtr.Zero)
        dgv.Refresh()
    End Sub


End Module
