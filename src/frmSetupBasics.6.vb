' Handles the editing actions for a day pattern on the setup form. Menu items insert or remove
' rows in the Lessons table, and buttons renumber lessons, space them evenly or chain their times
' in the day pattern grid. The menu handler writes straight to the database through ExecuteQuery
' on dcSchool. It keys rows by the pattern id chosen in lstDays and treats each lesson number as
' grid position plus one. The grid routines change cell values instead and call
' dgvDayPattern_CellValidated for each edited cell. Each editing action ends by re-running
' lstDays_SelectedIndexChanged for the current day.
Imports System.Data.SqlClient
Partial Class frmSetupBasics
    Inherits SAForm

    ''' <summary>
    ''' One handler serves seven menu items and picks its action from the sender's name. It works on
    ''' the selected row of dgvDayPattern and does nothing when no row is selected.
    ''' </summary>
    Private Sub mnuAddLessonAbove_Click(ByVal sender As System.Object, _
   ByVal e As System.EventArgs) Handles mnuAddLunch.Click, mnuAddBreak.Click, mnuAddLessonAbove.Click, _
   mnuAddLessonBelow.Click, mnuRemoveLesson.Click, mnuAddBeforeSchool.Click, mnuAddAfterSchool.Click

        Dim starttime, newtime As Date
        Dim thistime, prevtime As Date
        Dim rw As DataGridViewRow
        Dim rwCount As Integer
        Dim pID As Integer

        Dim StartDatePrv As Date
        Dim EndDatePrv As Date
        rw = dgvDayPattern.CurrentRow
        If rw Is Nothing Then Exit Sub

        ' The pattern id is looked up in plist by the position of the day selected in lstDays.
        pID = plist(lstDays.SelectedIndex)

        thistime = TimeValue(rw.Cells("tStart").Value)
        prevtime = TimeValue(rw.Cells("tfinish").Value)
        ' The midpoint of the selected row is where a new row splits it, so 09:00 to 10:00 gives
        ' 09:30. Despite its name, prevtime holds the row's finish.
        starttime = DateAdd(DateInterval.Minute, (prevtime - thistime).TotalMinutes / 2, thistime)

        ' Every name containing "Add" inserts a row, so only mnuRemoveLesson reaches the delete
        ' branch.
        If sender.name.ToString.Contains("Add") Then

            Select Case sender.name.ToString
                Case "mnuAddLessonAbove", "mnuAddLunch", "mnuAddBreak"
                    ' The order matters. The selected row is shortened while it still carries
                    ' number rw.Index + 1. Rows from that number up are then shifted, and the new
                    ' row takes the freed number and the first half of the slot, so 09:00 to 10:00
                    ' becomes 09:00 to 09:30 (new) and 09:30 to 10:00.
                    ExecuteQuery("Update lessons set tstart= " & ToSqLTextOLE(starttime, "TimeSpan") & " where lesson =" & rw.Index + 1 & " AND patternid= " & pID, dcSchool, False)
                    ExecuteQuery("Update lessons set lesson= lesson+1 where lesson >=" & rw.Index + 1 & " AND patternid= " & pID, dcSchool, False)

                    ' TeachingPeriod and BreakPeriod are set from whether the sender's name
                    ' contains "Lesson", so lunch and break rows are stored as breaks. DaySession
                    ' is always written as AM here.
                    ExecuteQuery("Insert into Lessons (Lesson,PatternID,Code,Description,tstart,tfinish,TeachingPeriod,BreakPeriod,[DaySession]) values(" & _
                   ToSqLTextOLE(rw.Index + 1, "Integer") & "," & _
                   ToSqLTextOLE(pID, "Integer") & "," & _
                   ToSqLTextOLE("E", "String") & "," & _
                   ToSqLTextOLE("Extra Lesson", "String") & "," & _
                   ToSqLTextOLE(thistime, "TimeSpan") & "," & _
                   ToSqLTextOLE(starttime, "TimeSpan") & "," & _
                   IIf(sender.name.ToString.Contains("Lesson"), "True", "False") & "," & _
                   IIf(sender.name.ToString.Contains("Lesson"), "False", "True") & _
                   ",'AM')", dcSchool, False)
                    ' Lunch becomes the dividing row of the day: later rows are set to PM and
                    ' earlier rows to AM.
                    If sender.name.ToString = "mnuAddLunch" Then
                        ExecuteQuery("Update lessons set Description= 'Lunch',Code='LU' where lesson =" & rw.Index + 1 & " AND patternid= " & pID, dcSchool, False)
                        ExecuteQuery("Update lessons set DaySession= 'PM' where lesson >" & rw.Index + 1 & " AND patternid= " & pID, dcSchool, False)
                        ExecuteQuery("Update lessons set DaySession= 'AM' where lesson <" & rw.Index + 1 & " AND patternid= " & pID, dcSchool, False)
                    End If
                    If sender.name.ToString = "mnuAddBreak" Then ExecuteQuery("Update lessons set Description= 'Break',Code='BR' where lesson =" & rw.Index + 1 & " AND patternid= " & pID, dcSchool, False)
                Case "mnuAddLessonBelow"
                    ' For an insert below, the selected row keeps its number and the first half of
                    ' its slot. The new row at rw.Index + 2 takes the midpoint up to the old
                    ' finish.
                    ExecuteQuery("Update lessons set tfinish= " & ToSqLTextOLE(starttime, "TimeSpan") & " where lesson =" & rw.Index + 1 & " AND patternid= " & pID, dcSchool, False)
                    ' Shifting starts at rw.Index + 2 so the selected row is not renumbered.
                    ExecuteQuery("Update lessons set lesson= lesson+1 where lesson >=" & rw.Index + 2 & " AND patternid= " & pID, dcSchool, False)

                    ExecuteQuery("Insert into Lessons (Lesson,PatternID,Code,Description,tstart,tfinish,TeachingPeriod,BreakPeriod,[DaySession]) values(" & _
                      ToSqLTextOLE(rw.Index + 2, "Integer") & "," & _
                      ToSqLTextOLE(pID, "Integer") & "," & _
                      ToSqLTextOLE("E", "String") & "," & _
                      ToSqLTextOLE("Extra Lesson", "String") & "," & _
                      ToSqLTextOLE(starttime, "TimeSpan") & "," & _
                      ToSqLTextOLE(prevtime, "TimeSpan") & "," & _
                      IIf(sender.name.ToString.Contains("Lesson"), "True", "False") & "," & _
                      IIf(sender.name.ToString.Contains("Lesson"), "False", "True") & _
                      ",'AM')", dcSchool, False)
                Case "mnuAddBeforeSchool"
                    'move all lessons down the list
                    ExecuteQuery("Update lessons set lesson= lesson+1 where lesson >=1 AND patternid= " & pID, dcSchool, False)

                    ' A before-school row is given number 1 and runs for the 60 minutes before the
                    ' first grid row starts, so a 09:00 start gives 08:00 to 09:00. The name lacks
                    ' "Lesson", so the row is stored as a break.
                    ExecuteQuery("Insert into Lessons (Lesson,PatternID,Code,Description,tstart,tfinish,TeachingPeriod,BreakPeriod,[DaySession]) values(" & _
                   ToSqLTextOLE(1, "Integer") & "," & _
                   ToSqLTextOLE(pID, "Integer") & "," & _
                   ToSqLTextOLE("BS", "String") & "," & _
                   ToSqLTextOLE("Before School", "String") & "," & _
                   ToSqLTextOLE(DateAdd(DateInterval.Minute, -60, CDate(dgvDayPattern.Rows(0).Cells("tStart").Value)), "TimeSpan") & "," & _
                   ToSqLTextOLE(dgvDayPattern.Rows(0).Cells("tStart").Value, "TimeSpan") & "," & _
                   IIf(sender.name.ToString.Contains("Lesson"), "True", "False") & "," & _
                   IIf(sender.name.ToString.Contains("Lesson"), "False", "True") & _
                   ",'AM')", dcSchool, False)
                Case "mnuAddAfterSchool"
                    ' An after-school row is appended after the last grid row, so no renumbering
                    ' is needed. It covers the 60 minutes after the last row's finish and is
                    ' marked PM.
                    ExecuteQuery("Insert into Lessons (Lesson,PatternID,Code,Description,tstart,tfinish,TeachingPeriod,BreakPeriod,[DaySession]) values(" & _
                  ToSqLTextOLE(dgvDayPattern.Rows.Count + 1, "Integer") & "," & _
                  ToSqLTextOLE(pID, "Integer") & "," & _
                  ToSqLTextOLE("AS", "String") & "," & _
                  ToSqLTextOLE("After School", "String") & "," & _
                  ToSqLTextOLE(dgvDayPattern.Rows(dgvDayPattern.Rows.Count - 1).Cells("tFinish").Value, "TimeSpan") & "," & _
                  ToSqLTextOLE(DateAdd(DateInterval.Minute, 60, CDate(dgvDayPattern.Rows(dgvDayPattern.Rows.Count - 1).Cells("tFinish").Value)), "TimeSpan") & "," & _
                  IIf(sender.name.ToString.Contains("Lesson"), "True", "False") & "," & _
                  IIf(sender.name.ToString.Contains("Lesson"), "False", "True") & _
                  ",'PM')", dcSchool, False)

            End Select
        Else
            If MsgBox("Do you wish to remove " & rw.Cells("Description").Value & " from this day pattern?", _
                   MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Lesson removal") = MsgBoxResult.Yes Then

                ' The row is deleted by its ID. Lesson numbers above it then drop by one so the
                ' numbering stays in step with grid positions.
                ExecuteQuery("Delete  from lessons where lessonsid = " & rw.Cells("ID").Value, dcSchool, False)

                ExecuteQuery("Update lessons set lesson= lesson-1 where lesson >" & rw.Index + 1 & " AND patternid= " & pID, dcSchool, False)

            End If
        End If
        ' The day's selection handler is re-run after the database changes, whichever branch ran.
        lstDays_SelectedIndexChanged(sender, e)
    End Sub

    Private Sub butSync_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butSync.Click
        RenameLessons()
    End Sub

    Private Function RenameLessons() As Boolean
        'goes through the rows in the daypattern, at every lesson 
        'find the description and code,if not break, add 1

        Dim j As Integer = 1
        With dgvDayPattern
            For r As Integer = 0 To .Rows.Count - 1
                With .Rows(r)
                    ' Break rows are skipped and do not advance the counter. For example, Lesson,
                    ' Break, Lesson becomes Lesson 1/L1, unchanged, Lesson 2/L2.
                    If Not .Cells("BreakPeriod").Value Then


                        .Cells("Description").Value = "Lesson " & j
                        ' Each cell edit is passed to dgvDayPattern_CellValidated with its column
                        ' index (1 for the description, 2 for the code), as if the user had edited
                        ' that cell.
                        dgvDayPattern_CellValidated(Me, New System.Windows.Forms.DataGridViewCellEventArgs(1, r))
                        .Cells("Code").Value = "L" & j
                        dgvDayPattern_CellValidated(Me, New System.Windows.Forms.DataGridViewCellEventArgs(2, r))
                        j = j + 1

                    End If
                End With
            Next
        End With
        lstDays_SelectedIndexChanged(Me, New System.EventArgs)

    End Function

    Private Sub butEqual_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butEqual.Click
        EqualiseLessons()
    End Sub


    Private Function EqualiseLessons() As Boolean

        Dim idx As Integer = -1
        Dim rwCount As Integer = 0
        Dim prevBreak As Date = Nothing
        Dim currbreak As Date = Nothing

        With dgvDayPattern
            For r As Integer = 0 To .Rows.Count - 1
                With .Rows(r)
                    ' Only break rows act as boundaries. Rows before the first break and after the
                    ' last break are never re-timed.
                    If .Cells("BreakPeriod").Value Then
                        If idx = -1 Then 'the first break
                            idx = r
                        Else
                            rwCount = r
                            ' A gap is re-timed only when at least one row lies between the two
                            ' breaks.
                            If rwCount - idx > 1 Then
                                ' With continuous lessons the span runs from the earlier break's
                                ' finish to the later break's start. Otherwise it runs from the
                                ' first enclosed row's start to the last enclosed row's finish.
                                If chkContinuous.Checked Then
                                    prevBreak = CDate(dgvDayPattern.Rows(idx).Cells("tFinish").Value)
                                    currbreak = CDate(dgvDayPattern.Rows(rwCount).Cells("tStart").Value)
                                Else
                                    prevBreak = CDate(dgvDayPattern.Rows(idx + 1).Cells("tStart").Value)
                                    currbreak = CDate(dgvDayPattern.Rows(rwCount - 1).Cells("tFinish").Value)
                                End If
                                Dim interval As Integer = rwCount - idx - 1
                                ' Every enclosed row gets the same whole number of minutes. For
                                ' example, 10:30 to 12:30 with 3 rows gives 40 minutes each. With
                                ' 100 minutes and 3 rows each gets 33, so the last row ends 1
                                ' minute early.
                                Dim change As Integer = CInt(Math.Floor((currbreak - prevBreak).TotalMinutes / interval))

                                For i As Integer = 1 To interval

                                    ' Row i starts change × (i − 1) minutes after the span start
                                    ' and ends change × i minutes after it, so consecutive rows
                                    ' touch. Times are stored as HH:mm text.
                                    dgvDayPattern.Rows(idx + i).Cells("tStart").Value = Format(DateAdd( _
                             DateInterval.Minute, _
                             change * (i - 1), prevBreak), "HH:mm")
                                    dgvDayPattern_CellValidated(Me, New System.Windows.Forms.DataGridViewCellEventArgs(3, idx + i))
                                    dgvDayPattern.Rows(idx + i).Cells("tFinish").Value = Format(DateAdd( _
                             DateInterval.Minute, _
                             change * i, prevBreak), "HH:mm")
                                    dgvDayPattern_CellValidated(Me, New System.Windows.Forms.DataGridViewCellEventArgs(4, idx + i))
                                Next
                            End If
                            ' The current break becomes the start of the next gap.
                            idx = rwCount
                            rwCount = 0
                        End If
                    End If
                End With
            Next
        End With
        lstDays_SelectedIndexChanged(Me, New System.EventArgs)

    End Function

    Private Sub chkContinuous_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkContinuous.CheckedChanged
        ' Chaining runs only when the box is checked; unchecking leaves the times as they are.
        If chkContinuous.Checked Then ContinuousLessons()
    End Sub

    Private Function ContinuousLessons() As Boolean
        'secondrow.tstart=firstrow.tfinish
        'this moves the start of the lesson
        With dgvDayPattern
            ' The loop starts at the second row, so the first row keeps its start time. Each later
            ' start is set to the row above's finish, and finish times are left unchanged.
            For r As Integer = 1 To .Rows.Count - 1
                With .Rows(r)
                    .Cells("tStart").Value = dgvDayPattern.Rows(r - 1).Cells("tFinish").Value
                    dgvDayPattern_CellValidated(Me, New System.Windows.Forms.DataGridViewCellEventArgs(3, r))
                End With
            Next
        End With
        lstDays_SelectedIndexChanged(Me, New System.EventArgs)

    End Function

    Private Sub dgvDays_CellEnter(ByVal sender As System.Object, _
                ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvDays.CellEnter
        ' Entering a header cell gives row index −1, which is ignored.
        If e.RowIndex >= 0 Then FillDayData(e)
    End Sub


End Class
