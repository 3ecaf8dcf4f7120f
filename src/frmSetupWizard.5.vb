' Backs the setup wizard's grids for lesson day patterns, week colours, colour picking and
' timetable dates, reading and writing the school database through GetDatabaseTable and
' ExecuteQuery. Choosing a pattern in lstDays rebuilds dgvDayPattern from the Lessons table, with
' row heights proportional to lesson length. Edits to that grid are checked and written back one
' cell at a time. CellEnter keeps the old value in CurrentCellvalue so that a rejected time can be
' restored. plist, CurrentPattern, LoadedFlag and the stBreaks, stLessons and stLessonsAlternate
' styles are state shared with the rest of the form.
Imports System.Data
Imports System.Data.SqlClient
Imports EvbeTo.Database

Partial Public Class frmSetupWizard
    Inherits EvbeTo.SAForm

    ''' <summary>
    ''' Appending "" turns a Nothing value into an empty string, so CellValidated always has a
    ''' string to put back if it rejects the edit.
    ''' </summary>
    Private Sub dgvDayPattern_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvDayPattern.CellEnter
        CurrentCellvalue = dgvDayPattern.CurrentCell.Value & ""
    End Sub
    Private Sub dgvDayPattern_CellValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvDayPattern.CellValidated
        Dim strQuery As String
        Dim iDays As Integer
        Dim dgv As DataGridView
        Dim iCurrentRow As Integer, tFinish As Integer
        Dim i As Integer
        Dim tLesson, tFinishLesson As TimeSpan
        Dim lTotalMinutes As Integer
        Dim wrongtime As Boolean = False
        Dim strerror As String = ""
        Dim iNeighbour As Integer = -1
        Dim strNeighbour As String = ""

        ' A row index of -1 is the header row, which has no lesson behind it.
        If e.RowIndex = -1 Then Exit Sub
        ' Nothing is checked or saved unless LoadedFlag is set.
        If LoadedFlag Then
            dgv = dgvDayPattern
            ' The indices follow the column order built in lstDays_SelectedIndexChanged: 1
            ' Description, 2 Code, 3 tStart, 4 tFinish, 5 TeachingPeriod, 6 BreakPeriod, 7
            ' DaySession. Each grid column name is used directly as the Lessons field name in the
            ' update.
            Select Case e.ColumnIndex
                Case 1, 2, 7
                    strQuery = dgv.Columns(e.ColumnIndex).Name & "= " & ToSqLTextOLE(dgv.Rows(e.RowIndex).Cells(e.ColumnIndex).Value & "", "String")
                Case 3, 4
                    ' A value whose time part is exactly midnight is treated like a non-date, so
                    ' 00:00 cannot be entered as a lesson time.
                    If IsDate(dgv.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) AndAlso TimeValue(dgv.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) <> #12:00:00 AM# Then
                        If e.ColumnIndex = 3 And e.RowIndex > 0 Then
                            ' In continuous mode a new start time becomes the previous row's
                            ' finish time. The neighbour's old finish is saved first so it can be
                            ' put back if this row's own check fails.
                            If chkContinuous.Checked Then
                                wrongtime = False
                                iNeighbour = e.RowIndex - 1
                                strNeighbour = dgv.Rows(iNeighbour).Cells(e.ColumnIndex + 1).Value & ""
                                dgv.Rows(e.RowIndex - 1).Cells(e.ColumnIndex + 1).Value = dgv.Rows(e.RowIndex).Cells(e.ColumnIndex).Value
                            Else
                                ' An equal time is allowed. For example, if the previous lesson
                                ' ends at 10:00, a start of 10:00 passes but 09:55 is rejected.
                                If TimeValue(dgv.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) < TimeValue(dgv.Rows(e.RowIndex - 1).Cells(e.ColumnIndex + 1).Value) Then
                                    wrongtime = True
                                    strerror = "Lesson starts before previous lesson ends"
                                End If
                            End If
                        ElseIf e.ColumnIndex = 4 And e.RowIndex < dgv.Rows.Count - 1 Then
                            ' This mirrors the start-time case. A new finish time is copied into
                            ' the next row's start in continuous mode, and otherwise must not pass
                            ' the next row's start.
                            If chkContinuous.Checked Then
                                wrongtime = False
                                iNeighbour = e.RowIndex + 1
                                strNeighbour = dgv.Rows(iNeighbour).Cells(e.ColumnIndex - 1).Value & ""
                                dgv.Rows(e.RowIndex + 1).Cells(e.ColumnIndex - 1).Value = dgv.Rows(e.RowIndex).Cells(e.ColumnIndex).Value
                            Else
                                If TimeValue(dgv.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) > TimeValue(dgv.Rows(e.RowIndex + 1).Cells(e.ColumnIndex - 1).Value) Then
                                    wrongtime = True
                                    strerror = "Lesson ends after next lesson starts"
                                End If
                            End If
                        End If
                        ' This check on the row's own start and finish runs after any neighbour
                        ' change, and equal times are rejected. A start of 10:00 against a finish
                        ' of 10:00 fails.
                        If e.ColumnIndex = 3 Then
                            If TimeValue(dgv.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) >= TimeValue(dgv.Rows(e.RowIndex).Cells(e.ColumnIndex + 1).Value) Then
                                wrongtime = True
                                strerror = "Lesson starts after it finishes"
                            End If
                        Else
                            If TimeValue(dgv.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) <= TimeValue(dgv.Rows(e.RowIndex).Cells(e.ColumnIndex - 1).Value) Then
                                wrongtime = True
                                strerror = "Lesson finishes before it starts"
                            End If
                        End If
                    Else
                        wrongtime = True
                        strerror = "Invalid Time Entered"
                    End If
                    ' On rejection the edited cell gets back its pre-edit value, and any neighbour
                    ' cell changed in continuous mode gets its saved value. Nothing is written to
                    ' the database.
                    If wrongtime Then
                        MsgBox(strerror)
                        dgv.CurrentCell.Value = CurrentCellvalue
                        ' 7 - ColumnIndex swaps the two time columns: an edit in column 3 touched
                        ' the neighbour's column 4, and an edit in column 4 touched the
                        ' neighbour's column 3.
                        If iNeighbour >= 0 Then dgv.Rows(iNeighbour).Cells(7 - e.ColumnIndex).Value = strNeighbour
                        Exit Sub
                    End If
                    strQuery = dgv.Columns(e.ColumnIndex).Name & "= " & ToSqLTextOLE(dgv.Rows(e.RowIndex).Cells(e.ColumnIndex).Value, "TimeSpan")
                Case 5, 6
                    strQuery = dgv.Columns(e.ColumnIndex).Name & "= " & ToSqLTextOLE(dgv.Rows(e.RowIndex).Cells(e.ColumnIndex).Value, "boolean")
                Case Else
                    strQuery = ""
                    Exit Sub
            End Select
            ' Only the one Lessons row whose id is in hidden column 0 is updated.
            ExecuteQuery("Update Lessons set " & strQuery & " WHERE lessonsID = " & dgv.Rows(e.RowIndex).Cells(0).Value, dcSchool, True)
            ' The neighbour's changed time is saved as well, so the database matches the
            ' continuous adjustment shown in the grid.
            If iNeighbour >= 0 AndAlso sender Is dgvDayPattern Then
                ExecuteQuery("Update Lessons set " & dgv.Columns(7 - e.ColumnIndex).Name & "= " & ToSqLTextOLE(dgv.Rows(iNeighbour).Cells(7 - e.ColumnIndex).Value, "TimeSpan") & " WHERE lessonsID = " & dgv.Rows(iNeighbour).Cells(0).Value, dcSchool, True)
            End If
            ' Changing the Break flag re-stripes every row. Breaks get stBreaks, and the other
            ' rows alternate so that breaks do not interrupt the pattern. iDays goes 1, 0, 1…, so
            ' the first non-break row is stLessonsAlternate.
            If e.ColumnIndex = 6 Then
                iDays = 0
                For iCurrentRow = 0 To dgv.Rows.Count - 1
                    If dgv.Rows(iCurrentRow).Cells("BreakPeriod").Value = True Then
                        dgv.Rows(iCurrentRow).DefaultCellStyle = stBreaks
                    Else
                        iDays = 1 - iDays
                        dgv.Rows(iCurrentRow).DefaultCellStyle = IIf(iDays = 0, stLessons, stLessonsAlternate)
                    End If
                Next
            End If
            If e.ColumnIndex = 3 Or e.ColumnIndex = 4 Then
                ' Each row's height is its share of the span from the first row's start to the
                ' last row's finish. With a 400-pixel grid and a 09:00–15:00 day (360 minutes), a
                ' 60-minute lesson gets 0.95 × 400 × 60 / 360 ≈ 63 pixels.
                tLesson = (TimeValue(dgv.Rows(dgv.Rows.Count - 1).Cells("tFinish").Value)) - (TimeValue(dgv.Rows(0).Cells("tstart").Value))
                lTotalMinutes = tLesson.TotalMinutes
                iCurrentRow = 0
                For j = 0 To dgv.Rows.Count - 1
                    dgv.Rows(j).Height = 0.95 * dgv.Height * (TimeValue(dgv.Rows(j).Cells("tFinish").Value) - TimeValue(dgv.Rows(j).Cells("tstart").Value)).TotalMinutes / lTotalMinutes
                Next
            End If
            dgv = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Row heights depend on dgvDayPattern.Height, so the selected pattern is reloaded to recompute
    ''' them. Edits are already saved by CellValidated, so none are lost.
    ''' </summary>
    Private Sub dgvDayPattern_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvDayPattern.Resize
        If lstDays.SelectedIndex >= 0 Then lstDays_SelectedIndexChanged(sender, e)
    End Sub
    Private Sub lstDays_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstDays.SelectedIndexChanged
        Dim dt As DataTable, lTotalMinutes As Integer, tdiff As TimeSpan, dgv As DataGridView
        Dim lStep As Integer, j As Integer, RestColumn As DataGridViewColumn
        ' -1 means no pattern is selected.
        If lstDays.SelectedIndex = -1 Then Exit Sub
        dgv = dgvDayPattern
        ' Clearing the columns also drops all rows, so each selection rebuilds the grid from
        ' scratch.
        dgv.Columns.Clear()

        ' plist holds the LessonPattern ids in the same order as the lstDays items, as filled by
        ' LoadDayPatterns.
        CurrentPattern = plist(lstDays.SelectedIndex)

        ' Ordering by tstart makes row 0 the earliest lesson and the last row the end of the day,
        ' which the height calculation relies on.
        dt = GetDatabaseTable("Select lessons.* from lessons where patternid = " & CurrentPattern & " order by tstart", dcSchool)
        If dt.Rows.Count > 0 Then
            ' The order of these Add calls fixes the column indices that CellValidated switches
            ' on.
            dgv.Columns.Add("ID", "LessonsID")
            dgv.Columns("ID").Visible = False
            dgv.Columns.Add("Description", "Description")
            dgv.Columns.Add("Code", "Short Name")
            dgv.Columns.Add("tStart", "Start Time")
            dgv.Columns.Add("tFinish", "Finish Time")
            dgv.Columns.Add(New DataGridViewCheckBoxColumn() With {.HeaderText = "Teaching Period?", .Name = "TeachingPeriod"})
            dgv.Columns.Add(New DataGridViewCheckBoxColumn() With {.HeaderText = "Break?", .Name = "BreakPeriod"})
            dgv.Columns.Add("DaySession", "Session")
            ' Programmatic sort mode stops header clicks from re-sorting rows out of time order,
            ' since neighbour logic assumes each row follows the one above it.
            For Each RestColumn In dgvDayPattern.Columns
                RestColumn.SortMode = DataGridViewColumnSortMode.Programmatic
            Next
            dgv.Rows.Add(dt.Rows.Count)
            ' tdiff spans from the first lesson's start to the last lesson's finish, and is the
            ' denominator of every row height.
            tdiff = (dt.Rows(dt.Rows.Count - 1).Item("tFinish")) - (dt.Rows(0).Item("tstart"))
            lTotalMinutes = tdiff.TotalMinutes
            lStep = 0
            For j = 0 To dt.Rows.Count - 1
                ' Heights below 20 pixels are raised to 20. With a 400-pixel grid and a 360-minute
                ' day, a 15-minute break computes to about 15.8 pixels and is shown at 20.
                If (0.95 * dgv.Height * CType((dt.Rows(j).Item("tFinish")) - (dt.Rows(j).Item("tstart")), TimeSpan).TotalMinutes / lTotalMinutes) < 20 Then
                    dgv.Rows(j).Height = 20
                Else
                    dgv.Rows(j).Height = (0.95 * dgv.Height * CType((dt.Rows(j).Item("tFinish")) - (dt.Rows(j).Item("tstart")), TimeSpan).TotalMinutes / lTotalMinutes)
                End If
                dgv.Rows(j).Cells("ID").Value = dt.Rows(j).Item("LessonsID")
                dgv.Rows(j).Cells("Description").Value = dt.Rows(j).Item("Description")
                dgv.Rows(j).Cells("Code").Value = dt.Rows(j).Item("Code")
                ' Times are shown as HH:mm text, which CellValidated reads back with TimeValue.
                dgv.Rows(j).Cells("tStart").Value = Format(dt.Rows(j).Item("tStart"), "HH:mm")
                dgv.Rows(j).Cells("tFinish").Value = Format(dt.Rows(j).Item("tFinish"), "HH:mm")


                dgv.Rows(j).Cells("TeachingPeriod").Value = dt.Rows(j).Item("TeachingPeriod")
                dgv.Rows(j).Cells("BreakPeriod").Value = dt.Rows(j).Item("BreakPeriod")
                dgv.Rows(j).Cells("DaySession").Value = dt.Rows(j).Item("DaySession")


                ' The striping is the same as the Break-column refresh in CellValidated.
                If dt.Rows(j).Item("BreakPeriod") Then
                    dgv.Rows(j).DefaultCellStyle = stBreaks
                Else
                    lStep = 1 - lStep
                    dgv.Rows(j).DefaultCellStyle = IIf(lStep = 0, stLessons, stLessonsAlternate)
                End If
            Next
            ' A pattern with no lessons leaves the grid hidden.
            dgv.Visible = True
        Else
            dgv.Visible = False
        End If
        dgv = Nothing
    End Sub
    ''' <summary>
    ''' Columns are built only on the first call; later calls just clear the rows and refill them.
    ''' This lets ChangeColours call it again to refresh the grid. The grid stays hidden unless the
    ''' Weeks table returns rows.
    ''' </summary>
    Private Sub FillWeeksColours()
        Dim dt As DataTable, j As Integer, dgv As DataGridView
        dgv = dgvWeeksColours
        dgv.Visible = False
        dgv.RowHeadersVisible = False

        If dgv.Columns.Count > 0 Then
            dgv.Rows.Clear()

        Else

            dgv.Columns.Clear()
            dgv.Columns.Add("WeeksID", "WeeksID")
            dgv.Columns(0).Visible = False
            dgv.Columns.Add("WeekCode", "Weeks")
            dgv.Columns(1).Width = 180
            ' The FC and BC button columns are named so that ChangeColours can map a clicked
            ' column to the FontColour or BackColour field.
            dgv.Columns.Add(New DataGridViewCheckBoxColumn() With {.HeaderText = "Selected", .Name = "Selected", .Width = "60"})

            dgv.Columns.Add(New DataGridViewButtonColumn With {.Name = "FC", .Text = "Fore Colour"})
            dgv.Columns.Add(New DataGridViewButtonColumn With {.Name = "BC", .Text = "Back Colour"})
        End If
        dt = GetDatabaseTable("Select * from Weeks  order by weekcode", dcSchool)
        If dt.Rows.Count > 0 Then
            For j = 0 To dt.Rows.Count - 1
                dgv.Rows.Add()
                dgv.Rows(j).Cells(0).Value = dt.Rows(j).Item("WeeksID") & ""
                dgv.Rows(j).Cells(1).Value = dt.Rows(j).Item("Weekcode") & ""
                ' Colours are stored as ARGB integers, as written by ChangeColours with ToArgb. An
                ' empty or zero value falls back to the form's default colours. The button cell is
                ' painted in the colour so that ChangeColours can start the dialog from it.
                If Val(dt.Rows(j).Item("BackColour") & "") Then
                    dgv.Rows(j).Cells(1).Style.BackColor = System.Drawing.Color.FromArgb(dt.Rows(j).Item("BackColour"))
                    dgv.Rows(j).Cells("BC").Style.BackColor = System.Drawing.Color.FromArgb(dt.Rows(j).Item("BackColour"))

                Else
                    dgv.Rows(j).Cells(1).Style.BackColor = DefaultBackColor
                    dgv.Rows(j).Cells("BC").Style.BackColor = DefaultBackColor

                End If
                If Val(dt.Rows(j).Item("FontColour") & "") Then
                    dgv.Rows(j).Cells(1).Style.ForeColor = System.Drawing.Color.FromArgb(dt.Rows(j).Item("fontColour"))
                    dgv.Rows(j).Cells("FC").Style.BackColor = System.Drawing.Color.FromArgb(dt.Rows(j).Item("fontColour"))
                Else
                    dgv.Rows(j).Cells(1).Style.ForeColor = DefaultForeColor
                    dgv.Rows(j).Cells("FC").Style.BackColor = DefaultForeColor

                End If
            Next
            ' After a fill, the current cell is the first row's Selected checkbox.
            dgv.CurrentCell = dgv.Rows(0).Cells(2)
            dgv.Visible = True
        End If
        dgv = Nothing
    End Sub
    ''' <summary>
    ''' Lets the user pick a colour for the clicked cell of whichever grid raised the event, chosen
    ''' by the grid's Name. The dialog opens on the clicked cell's current back colour. Weeks and
    ''' Houses are updated and their grids refilled from the database. Subjects are updated and
    ''' repainted in place.
    ''' </summary>
    Private Sub ChangeColours(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        Dim r As DataGridViewRow
        Dim strColumnCode As String = "", iSelected As Integer
        Dim Pickcolour As ColorDialog, dgv As DataGridView, PickedColour As New Color
        dgv = sender
        ' A column other than FC or BC leaves strColumnCode empty. The Subjects branch replaces it
        ' with the clicked column's name anyway.
        Select Case dgv.Columns(CType(sender, DataGridView).CurrentCell.ColumnIndex).Name
            Case "FC"
                strColumnCode = "FontColour"
            Case "BC"
                strColumnCode = "BackColour"
        End Select
        Pickcolour = New ColorDialog
        Pickcolour.Color = CType(sender, DataGridView).CurrentCell.Style.BackColor
        Pickcolour.FullOpen = True
        If Pickcolour.ShowDialog = Windows.Forms.DialogResult.OK Then
            Select Case dgv.Name
                Case "dgvWeeksColours"
                    ExecuteQuery("Update weeks set  " & strColumnCode & "= " & ToSqLTextOLE(Pickcolour.Color.ToArgb, "integer") & "  where weeksid= " & ToSqLTextOLE(dgv.CurrentRow.Cells(0).Value, "Integer"), dcSchool, False)

                    FillWeeksColours()
                Case "dgvHouseColour"
                    ExecuteQuery("Update Houses set  " & strColumnCode & "= " & ToSqLTextOLE(Pickcolour.Color.ToArgb, "integer") & "  where HousesID= " & ToSqLTextOLE(dgv.CurrentRow.Cells(0).Value, "Integer"), dcSchool, False)
                    FillHousesColours()
                Case "dgvSubjects"
                    ' For subjects, the clicked column's own name is the field to update. The
                    ' subject id is read from the grid's last column.
                    strColumnCode = dgvSubjects.Columns(e.ColumnIndex).Name
                    iSelected = 0
                    For Each r In dgvSubjects.Rows
                        If r.Cells("Selected").Value = True Then iSelected = iSelected + 1
                    Next
                    ' When more than one row is ticked Selected, the picked colour goes to every
                    ' ticked row. Otherwise only the current row is changed.
                    If iSelected > 1 Then
                        For Each r In dgvSubjects.Rows
                            If r.Cells("Selected").Value = True Then
                                ExecuteQuery("Update Subjects set  " & strColumnCode & "= " & ToSqLTextOLE(Pickcolour.Color.ToArgb, "String") & "  where Subjectsid= " & ToSqLTextOLE(r.Cells(dgvSubjects.Columns.Count - 1).Value, "integer"), dcSchool, False)
                                dgvSubjects(e.ColumnIndex, r.Index).Style.BackColor = Pickcolour.Color
                                ' Column 0 previews the result: its fore colour comes from column
                                ' 1's back colour and its back colour from column 2's back colour.
                                dgvSubjects(0, r.Index).Style.ForeColor = dgvSubjects(1, r.Index).Style.BackColor
                                dgvSubjects(0, r.Index).Style.BackColor = dgvSubjects(2, r.Index).Style.BackColor

                            End If
                        Next
                    Else
                        ExecuteQuery("Update Subjects set  " & strColumnCode & "= " & ToSqLTextOLE(Pickcolour.Color.ToArgb, "String") & "  where Subjectsid= " & ToSqLTextOLE(dgv.CurrentRow.Cells(dgvSubjects.Columns.Count - 1).Value, "integer"), dcSchool, False)
                        dgvSubjects(e.ColumnIndex, e.RowIndex).Style.BackColor = Pickcolour.Color
                        dgvSubjects(0, e.RowIndex).Style.ForeColor = dgvSubjects(1, e.RowIndex).Style.BackColor
                        dgvSubjects(0, e.RowIndex).Style.BackColor = dgvSubjects(2, e.RowIndex).Style.BackColor

                    End If
            End Select
        End If


    End Sub

    ''' <summary>
    ''' Rebuilds dgvTimetableDates with one row per school date, showing whether AM and PM sessions
    ''' exist, and advances pbTimetableDates as rows are filled. It then reloads the start-week list
    ''' ordered by weekorder and resets the term and progress bar.
    ''' </summary>
    Private Sub FillTimetableDates()

        Dim dt As DataTable, j As Integer, dgv As DataGridView
        dgv = dgvTimetableDates
        dgv.SuspendLayout()
        dgv.Columns.Clear()
        dgv.Columns.Add(New DataGridViewTextBoxColumn() With {.Name = "SchoolDate", .HeaderText = "School Date"})
        dgv.Columns.Add(New DataGridViewTextBoxColumn() With {.Name = "Day", .HeaderText = "Day"})
        dgv.Columns.Add(New DataGridViewTextBoxColumn() With {.Name = "Week", .HeaderText = "Week"})
        dgv.Columns.Add(New DataGridViewCheckBoxColumn() With {.Name = "AM", .HeaderText = "AM Session"})
        dgv.Columns.Add(New DataGridViewCheckBoxColumn() With {.Name = "PM", .HeaderText = "PM Session"})
        ' Two left joins attach the date's AM and PM rows if they exist. DISTINCT collapses the
        ' duplicates that come from joining every TimetableDates row of the same date.
        dt = GetDatabaseTable("SELECT DISTINCT TimetableDates.SchoolDate,Days.day,days.Week, TimetableDates_1.Sessions AS [AMSession], TimetableDates_2.Sessions AS [PMSession] FROM ((TimetableDates inner join days on TimetableDates.DayID = Days.dayid) LEFT JOIN (Select * From timetabledates where sessions='AM') AS TimetableDates_1 ON TimetableDates.SchoolDate = TimetableDates_1.SchoolDate) LEFT JOIN (Select * from  Timetabledates where sessions='PM') AS TimetableDates_2 ON TimetableDates.SchoolDate = TimetableDates_2.SchoolDate WHERE (((TimetableDates_1.Sessions)='AM' Or (TimetableDates_1.Sessions) Is Null) AND ((TimetableDates_2.Sessions)='PM' Or (TimetableDates_2.Sessions) Is Null))", dcSchool)
        If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
            pbTimetableDates.Maximum = dt.Rows.Count
            dgv.Rows.Add(dt.Rows.Count)
            For j = 0 To dt.Rows.Count - 1
                dgv.Rows(j).Cells("SchoolDate").Value = FormatDateTime(dt.Rows(j).Item("SchoolDate"), DateFormat.ShortDate)
                dgv.Rows(j).Cells("Day").Value = dt.Rows(j).Item("Day")
                dgv.Rows(j).Cells("Week").Value = dt.Rows(j).Item("Week")
                ' A date with no session row gives DBNull, and appending "" turns it into an empty
                ' string so the checkbox is false.
                dgv.Rows(j).Cells("AM").Value = ((dt.Rows(j).Item("AMSession") & "") = "AM")
                dgv.Rows(j).Cells("PM").Value = ((dt.Rows(j).Item("PMSession") & "") = "PM")
                ' The bar reaches dt.Rows.Count - 1 in the loop and is set back to 0 after the
                ' fill.
                pbTimetableDates.Value = j
            Next
        End If
        dgv.ResumeLayout(True)
        dgv = Nothing
        FillListControl(cmbStartWeek, "Select  weekcode from weeks order by weekorder", dcSchool, 0)

        If cmbStartWeek.Items.Count > 0 Then
            cmbStartWeek.SelectedIndex = 0
        End If
        ' cmbTerm must already hold at least one item, because index 0 is set without a count
        ' check.
        cmbTerm.SelectedIndex = 0
        pbTimetableDates.Value = 0

    End Sub
    Private Sub LoadDayPatterns()

        ' Column 1 (PatternDescription) is shown in lstDays, and the lessonpatternid values fill
        ' plist in the same order for lstDays_SelectedIndexChanged.
        FillListControlwithID(lstDays, "Select lessonpatternid,PatternDescription from LessonPattern order by lessonpatternid", dcSchool, 1, plist)
        ' The first pattern is selected by its text.
        If lstDays.Items.Count > 0 Then lstDays.Text = lstDays.Items(0)

    End Sub
    Private Sub LoadTerms()
        'Load the existing Terms into the dgvTerms DataGridView
        FillTable(dgvTerms, "Select * from Terms order by StartDate", dcSchool)
        ' The first column returned by Select * is hidden.
        If dgvTerms.Rows.Count > 0 Then dgvTerms.Columns(0).Visible = False
    End Sub




End Class
