' Handles events for the setup form's colour, day, day-pattern and year controls. The day-pattern
' grid saves the old cell text on entry and checks start and finish times on validation, restoring
' that text if a check fails. Each accepted edit is written straight to the Lessons table. In
' continuous mode, a changed time is also copied to the neighbouring lesson and saved, and row
' heights are rescaled so each lesson's height matches its share of the day.
Partial Public Class frmSetupBasics
    Inherits SAForm

#Region "Subject Colours"
    Private Sub dgvSubjectColours_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvSubjectColour.CellContentClick, dgvHouseColour.CellContentClick, dgvWeeksColour.CellContentClick
        ' sender is late-bound, so EndEdit is called on whichever colour grid raised the click; it
        ' commits the clicked cell's value before UpdateColourButtons reads it.
        sender.EndEdit()
        UpdateColourButtons(sender)
    End Sub
#End Region

#Region "Days of the week"
    Private Sub dgvDays_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvDays.Resize
    End Sub

#End Region

#Region "Day pattern"
    Private Sub dgvDayPattern_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvDayPattern.CellEnter
        ' Appending "" turns a Nothing cell value into an empty string; CellValidated writes this
        ' back into the cell when it rejects an edit.
        CurrentCellvalue = dgvDayPattern.CurrentCell.Value & ""
    End Sub

    Private Sub dgvDayPattern_CellValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvDayPattern.CellValidated
        Dim fdmessage As String = ""
        Dim bError As Boolean = False
        Dim iNeighbour As Integer = -1
        Dim oNeighbour As Object = Nothing
        ' LoadedFlag must be True for anything to be checked or saved; otherwise the handler does
        ' nothing.
        If e.RowIndex = -1 Then Exit Sub ' they selected the header row
        If LoadedFlag Then
            Dim sSQL As String
            With dgvDayPattern
                ' Column 0 holds the lessonsID used in the WHERE clause. Columns 1, 2 and 7 are
                ' saved as text, 3 (start) and 4 (finish) as times, and 5 and 6 as booleans; any
                ' other column is not saved.
                Select Case e.ColumnIndex
                    Case 1, 2, 7
                        sSQL = .Columns(e.ColumnIndex).Name & "= " & ToSqLTextOLE(.Rows(e.RowIndex).Cells(e.ColumnIndex).Value & "", "String")
                    Case 3, 4
                        ' Start and finish are only checked when the cell parses as a date and
                        ' yields a time; otherwise the edit is rejected as an invalid time.
                        If IsDate(.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) = True AndAlso TimeValue(.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) <> Nothing Then
                            If e.ColumnIndex = 3 And e.RowIndex > 0 Then
                                ' if start time then set previous lesson end time to same
                                If chkContinuous.Checked Then
                                    bError = False
                                    iNeighbour = e.RowIndex - 1
                                    ' The neighbour's old finish time is kept so it can be put
                                    ' back if a later check in this handler rejects the edit.
                                    oNeighbour = .Rows(iNeighbour).Cells(e.ColumnIndex + 1).Value
                                    .Rows(e.RowIndex - 1).Cells(e.ColumnIndex + 1).Value = .Rows(e.RowIndex).Cells(e.ColumnIndex).Value
                                Else
                                    ' otherwise check no overlap or gap
                                    If TimeValue(.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) < TimeValue(.Rows(e.RowIndex - 1).Cells(e.ColumnIndex + 1).Value) Then
                                        bError = True
                                        fdmessage = "Lesson starts before previous lesson ends"
                                    End If
                                End If
                            ElseIf e.ColumnIndex = 4 And e.RowIndex < .Rows.Count - 1 Then
                                ' if finish time then set next lesson start to same
                                If chkContinuous.Checked Then
                                    bError = False
                                    iNeighbour = e.RowIndex + 1
                                    oNeighbour = .Rows(iNeighbour).Cells(e.ColumnIndex - 1).Value
                                    .Rows(e.RowIndex + 1).Cells(e.ColumnIndex - 1).Value = .Rows(e.RowIndex).Cells(e.ColumnIndex).Value
                                Else
                                    'otherwise check no overlap or gap
                                    If TimeValue(.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) > TimeValue(.Rows(e.RowIndex + 1).Cells(e.ColumnIndex - 1).Value) Then
                                        bError = True
                                        fdmessage = "Lesson ends after next lesson starts"
                                    End If
                                End If
                            End If
                            ' This same-row check runs after the neighbour logic, so its message
                            ' replaces any earlier one when both checks fail.
                            If e.ColumnIndex = 3 Then
                                If TimeValue(.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) >= TimeValue(.Rows(e.RowIndex).Cells(e.ColumnIndex + 1).Value) Then
                                    bError = True
                                    fdmessage = "Lesson starts after it finishes"
                                End If
                            Else
                                If TimeValue(.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) <= TimeValue(.Rows(e.RowIndex).Cells(e.ColumnIndex - 1).Value) Then
                                    bError = True
                                    fdmessage = "Lesson finishes before it starts"
                                End If
                            End If
                        Else
                            bError = True
                            fdmessage = "Invalid Time Entered"
                        End If
                        If bError = True Then
                            MsgBox(fdmessage)
                            .CurrentCell.Value = CurrentCellvalue
                            ' 7 - ColumnIndex gives the neighbour's other time column: editing a
                            ' start (3) overwrote the previous row's finish (4), and editing a
                            ' finish (4) overwrote the next row's start (3).
                            If iNeighbour >= 0 Then .Rows(iNeighbour).Cells(7 - e.ColumnIndex).Value = oNeighbour
                            Exit Sub
                        End If
                        sSQL = .Columns(e.ColumnIndex).Name & "= " & ToSqLTextOLE(.Rows(e.RowIndex).Cells(e.ColumnIndex).Value, "TimeSpan")
                    Case 5, 6
                        sSQL = .Columns(e.ColumnIndex).Name & "= " & ToSqLTextOLE(.Rows(e.RowIndex).Cells(e.ColumnIndex).Value, "boolean")
                    Case Else
                        sSQL = ""
                        Exit Sub
                End Select
                ' Only the edited cell's column is updated, for the row whose lessonsID is in
                ' column 0.
                ExecuteQuery("Update Lessons set " & sSQL & " WHERE lessonsID = " & .Rows(e.RowIndex).Cells(0).Value, dcSchool, True)
                ' In continuous mode the neighbour row's overwritten time is saved too, using the
                ' same 7 - ColumnIndex column mapping.
                If iNeighbour >= 0 AndAlso sender Is dgvDayPattern Then ExecuteQuery("Update Lessons set " & .Columns(7 - e.ColumnIndex).Name & "= " & ToSqLTextOLE(.Rows(iNeighbour).Cells(7 - e.ColumnIndex).Value, "TimeSpan") & " WHERE lessonsID = " & .Rows(iNeighbour).Cells(0).Value, dcSchool, True)
                If e.ColumnIndex = 6 Then
                    ' update background colours
                    Dim c As Integer = 0
                    ' Break rows get stBreaks and do not advance the alternation, so lessons keep
                    ' alternating across a break. The first non-break row flips c from 0 to 1 and
                    ' gets stLessonsAlternate, the next gets stLessons, and so on.
                    For s As Integer = 0 To .Rows.Count - 1
                        If .Rows(s).Cells("BreakPeriod").Value = True Then
                            .Rows(s).DefaultCellStyle = stBreaks
                        Else
                            c = 1 - c
                            .Rows(s).DefaultCellStyle = IIf(c = 0, stLessons, stLessonsAlternate)
                        End If
                    Next

                End If
                If e.ColumnIndex = 3 Or e.ColumnIndex = 4 Then
                    ' The day's span runs from the first row's start to the last row's finish; for
                    ' example, 09:00 to 15:00 gives 360 minutes.
                    Dim timeUsed As TimeSpan = TimeValue(.Rows(.Rows.Count - 1).Cells("tFinish").Value) - TimeValue(.Rows(0).Cells("tstart").Value)
                    Dim lessontminsUsed As Integer = timeUsed.TotalMinutes
                    Dim c As Integer = 0
                    For s As Integer = 0 To .Rows.Count - 1
                        ' Each row's height is 95% of the grid height, multiplied by the lesson's
                        ' share of the day. For example, a 60-minute lesson in a 360-minute day on
                        ' a 400-pixel grid gets 0.95 × 400 × 60 / 360 ≈ 63 pixels.
                        .Rows(s).Height = 0.95 * .Height * (TimeValue(.Rows(s).Cells("tFinish").Value) - TimeValue(.Rows(s).Cells("tstart").Value)).TotalMinutes / lessontminsUsed

                    Next

                End If
            End With
        End If
    End Sub

    Private Sub dgvDayPattern_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvDayPattern.Resize
        ' Resizing re-runs the day selection handler to redraw the pattern, but only while a day
        ' is selected in lstDays.
        If lstDays.SelectedIndex >= 0 Then lstDays_SelectedIndexChanged(sender, e)
    End Sub

    Private Sub dgvDayPattern_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvDayPattern.CellContentClick

    End Sub
#End Region

    Private Sub chkLocked_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkLocked.CheckedChanged
        ' Only direct child controls of each tab page are toggled. Checking chkLocked disables
        ' them and unchecking enables them again.
        For Each t1 As TabPage In tbSetup.TabPages
            For Each c1 As Control In t1.Controls
                c1.Enabled = Not chkLocked.Checked
            Next
        Next
    End Sub

    Private Sub lstYears_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstYears.Validated
        ' Checked years are joined with "/" on both sides, for example "/7/8/", so each entry is
        ' delimited at both ends. With nothing checked, "/" is stored.
        Dim s As String = "/"
        For Each x As String In lstYears.CheckedItems
            s &= x & "/"
        Next
        ' The update has no WHERE clause, so it sets NCYears on every row of currentschool.
        ExecuteQuery("Update currentschool set NCYears =" & ToSqLTextOLE(s, "String"), dcSchool, False)
    End Sub

    Private Sub dgvDayPattern_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgvDayPattern.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' A right-click highlights only the grid's existing current cell; the menu then opens
            ' 10 pixels to the right of the cursor.
            If dgvDayPattern.CurrentCell IsNot Nothing Then dgvDayPattern.CurrentCell.Selected = True
            mnuLessons.Show(MousePosition + New Point(10, 0))
        End If
    End Sub

    Private Sub dgvDays_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgvDays.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' Works the same way as the lesson grid: the current day cell is highlighted and
            ' mnuDays opens just right of the cursor.
            If dgvDays.CurrentCell IsNot Nothing Then dgvDays.CurrentCell.Selected = True
            mnuDays.Show(MousePosition + New Point(10, 0))
        End If
    End Sub

End Class
