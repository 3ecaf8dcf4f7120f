' Creates and edits day patterns, which are named sets of periods kept in the LessonPattern and
' Lessons tables through dcSchool. Adding a pattern asks three questions in dlgChange, inserts the
' pattern row, then inserts lesson rows spread evenly from 08:00 to 16:00. Right-clicking a grid
' cell makes it current and opens mnuLessons. One shared menu handler then inserts or removes a
' row next to that current row and renumbers every lesson of the pattern by start time. Both paths
' assume that grid row index + 1 equals the row's Lesson number, and both finish by reloading the
' display.
Partial Public Class frmSetupWizard
    Inherits SAForm

    Sub ButAddDayPattern_Click(sender As Object, e As EventArgs) Handles ButAddPatternDay.Click
        Dim lq As New List(Of QuestionStructure)
        Dim list As New dlgChange
        Dim l As New List(Of String)
        Dim q As New QuestionStructure
        ' The answers are read back from list.q by position (0 description, 1 period count, 2
        ' before/after flag), so the order in which questions are added to lq must not change.
        list.lblInstructions.Text = "Choose a name for the pattern and the number of periods in the day"
        list.Text = "Create New Day Pattern"
        ' The list offers period counts from 4 to 15. The chosen text is later turned into a
        ' number with Val.
        l.AddRange({"4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15"})
        With q
            .InitialValue = "New Pattern Description"
            .FinalValue = ""
            .QuestionLabel = "Pattern Description"
            .Type = "T"
        End With
        lq.Add(q)
        q = New QuestionStructure
        With q
            .InitialValue = "10"
            .FinalValue = ""
            .QuestionLabel = "Number of teaching periods in the day"
            .Type = "L"
            .OptionList = l
        End With
        lq.Add(q)

        ' Boolean question that starts as "1". The handler tests FinalValue directly, and VB
        ' converts "1" to True and "0" to False.
        q = New QuestionStructure
        With q
            .InitialValue = "1"
            .FinalValue = "1"
            .QuestionLabel = "Include before and after school periods"
            .Type = "B"
        End With
        lq.Add(q)

        ' CreateSections builds the dialog controls from lq. After OK, the answers come back in
        ' list.q(n).FinalValue.
        list.CreateSections(lq)
        Select Case list.ShowDialog()
            Case Windows.Forms.DialogResult.OK
                ' The string comparison only passes for a non-empty description. A blank name
                ' creates nothing.
                If list.q(0).FinalValue > "" Then
                    Dim lessonPatternID As Integer
                    ExecuteQuery("Insert into LessonPattern (PatternDescription) values(" & Database.ToSqLTextOLE(list.q(0).FinalValue, "String") & ")", dcSchool, False)
                    ' The new pattern's ID is taken as the first row of a descending sort, which
                    ' is the highest LessonPatternID and is treated as the row just inserted.
                    lessonPatternID = LookUpInfo("Select LessonPatternID from LessonPattern order by LessonPatternID DESC", 0, 0, dcSchool)
                    Dim i As Integer
                    ' The teaching day is 480 minutes long, and it is divided equally among the
                    ' chosen number of periods.
                    Dim startTime As Date = TimeValue("08:00")
                    Dim endTime As Date = TimeValue("16:00")
                    Dim startNo As Integer = 0
                    ' Before-school takes Lesson 1 from 07:00 to 08:00 as a break period, so
                    ' teaching periods are pushed up by one number.
                    If list.q(2).FinalValue Then
                        ExecuteQuery("Insert into Lessons (Lesson,PatternID,Code,Description,tstart,tfinish,BreakPeriod,DaySession) values (1," & _
                                     Database.ToSqLTextOLE(lessonPatternID, "Integer") & ",'BS','Before School'," & _
                                     Database.ToSqLTextOLE(TimeValue("07:00"), "TimeSpan") & "," & _
                                     Database.ToSqLTextOLE(TimeValue("08:00"), "TimeSpan") & "," & _
                                     "true,'AM')", dcSchool, False)
                    End If


                    ' Period i has number i, or i+1 with before-school. With 10 periods each lasts
                    ' 48 minutes, so period 3 runs from 08:00+96 = 09:36 to 10:24. Every teaching
                    ' row is marked AM.
                    For i = 1 To Val(list.q(1).FinalValue)
                        ExecuteQuery("Insert into Lessons (Lesson,PatternID,Code,Description,tstart,tfinish,TeachingPeriod,DaySession) values(" & _
                                     Database.ToSqLTextOLE(i + IIf(list.q(2).FinalValue, 1, 0), "Integer") & "," & _
                                     Database.ToSqLTextOLE(lessonPatternID, "Integer") & "," & _
                                     Database.ToSqLTextOLE("L" & i, "String") & "," & _
                                     Database.ToSqLTextOLE("Lesson " & i, "String") & "," & _
                        Database.ToSqLTextOLE(DateAdd(DateInterval.Minute, (i - 1) * (endTime - startTime).TotalMinutes / Val(list.q(1).FinalValue), startTime), "TimeSpan") & "," & _
                                     Database.ToSqLTextOLE(DateAdd(DateInterval.Minute, i * (endTime - startTime).TotalMinutes / Val(list.q(1).FinalValue), startTime), "TimeSpan") & "," & _
                                     "true,'AM')", dcSchool, False)
                    Next
                    ' This block only runs when the flag is true, so the IIf always adds 1 here.
                    ' The after-school number is N+2, for example 12 for 10 periods, and it runs
                    ' from 16:00 to 17:00 as PM.
                    If list.q(2).FinalValue Then
                        ExecuteQuery("Insert into Lessons (Lesson,PatternID,Code,Description,tstart,tfinish,BreakPeriod,DaySession) values (" & _
                                     (1 + IIf(list.q(2).FinalValue, 1, 0) + Val(list.q(1).FinalValue)) & "," & _
                                     Database.ToSqLTextOLE(lessonPatternID, "Integer") & ",'AS','After School'," & _
                                     Database.ToSqLTextOLE(TimeValue("16:00"), "TimeSpan") & "," & _
                                     Database.ToSqLTextOLE(TimeValue("17:00"), "TimeSpan") & "," & _
                                     "true,'PM')", dcSchool, False)
                    End If
                    ' Both the pattern list and the grid are reloaded so that the new pattern and
                    ' its lessons appear.
                    LoadDayPatterns()
                    LoadDayGrid()
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Each button is placed relative to the one before it, 10 px apart, so the rename button must
    ''' be placed before the remove button.
    ''' </summary>
    Sub MoveDayButtons()
        butRenameDayPattern.Left = ButAddPatternDay.Right + 10
        butRemovePattern.Left = butRenameDayPattern.Right + 10
    End Sub
#Region "lesson context menu"
    ''' <summary>
    ''' Only a right click on a real cell counts, because header clicks give index -1. Setting
    ''' CurrentCell makes the clicked row the CurrentRow that the menu handler works on. The menu
    ''' opens 10 px right of the pointer.
    ''' </summary>
    Private Sub dgvDayPattern_CellMouseDown(sender As Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvDayPattern.CellMouseDown
        If e.Button = Windows.Forms.MouseButtons.Right AndAlso e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then
            dgvDayPattern.CurrentCell = dgvDayPattern(e.ColumnIndex, e.RowIndex)
            dgvDayPattern.CurrentCell.Selected = True
            mnuLessons.Show(MousePosition + New Point(10, 0))
        End If
    End Sub
#Region "Day pattern Grid and menu"
    ''' <summary>
    ''' Seven menu items share this handler, which branches on the sender's Name. Every name
    ''' containing "Add" inserts a row, and the remaining item, mnuRemoveLesson, deletes the current
    ''' row.
    ''' </summary>
    Private Sub mnuAddLessonAbove_Click(sender As Object, e As System.EventArgs) Handles mnuAddLessonAbove.Click, mnuAddLessonBelow.Click, mnuRemoveLesson.Click, mnuAddBreak.Click, mnuAddLunch.Click, mnuAddBeforeSchool.Click, mnuAddAfterSchool.Click
        ' Without a current row nothing is changed.
        Dim r = dgvDayPattern.CurrentRow
        Dim lessonPatternID As Integer
        If r Is Nothing Then Exit Sub
        ' The pattern ID comes from plist at the index selected in lstDays.
        lessonPatternID = plist(lstDays.SelectedIndex)
        Dim newTime As Date
        Dim rowtime As Date = TimeValue(r.Cells("tStart").Value)
        Dim finishTime = TimeValue(r.Cells("tfinish").Value)
        ' newTime is the midpoint of the current row. A row from 09:00 to 10:00 gives 09:30, and
        ' new rows split the row at that point.
        newTime = DateAdd(DateInterval.Minute, (finishTime - rowtime).TotalMinutes / 2, rowtime)
        Dim i As Integer

        If sender.name.ToString.Contains("Add") Then
            Select Case sender.name.ToString
                ' Inserting above splits the current row in half. For grid index 2 (Lesson 3,
                ' 09:00–10:00), the old row first gets start time 09:30. It is then renumbered to
                ' 4, and the new Lesson 3 takes 09:00–09:30. The start time must be updated before
                ' renumbering, because its WHERE clause finds the old row by its old number.
                Case "mnuAddLessonAbove", "mnuAddLunch", "mnuAddBreak"
                    'Move up rest of lessons
                    ExecuteQuery("Update lessons set tstart= " & Database.ToSqLTextOLE(newTime, "TimeSpan") & " where lesson =" & (r.Index + 1) & " AND patternid= " & lessonPatternID, dcSchool, False)
                    ' After the shift, the inserted row takes the freed number. TeachingPeriod is
                    ' True only for names containing "Lesson"; break and lunch rows get
                    ' BreakPeriod True instead.
                    ExecuteQuery("Update lessons set lesson= lesson+1 where lesson >=" & (r.Index + 1) & " AND patternid= " & lessonPatternID, dcSchool, False)
                    'create lesson 
                    ExecuteQuery("Insert into Lessons (Lesson,PatternID,Code,Description,tstart,tfinish,TeachingPeriod,BreakPeriod,[DaySession]) values(" & _
                             Database.ToSqLTextOLE(r.Index + 1, "Integer") & "," & _
                             Database.ToSqLTextOLE(lessonPatternID, "Integer") & "," & _
                             Database.ToSqLTextOLE("E", "String") & "," & _
                             Database.ToSqLTextOLE("Extra Lesson", "String") & "," & _
                             Database.ToSqLTextOLE(rowtime, "TimeSpan") & "," & _
                             Database.ToSqLTextOLE(newTime, "TimeSpan") & "," & _
                             IIf(sender.name.ToString.Contains("Lesson"), "True", "False") & "," & _
                             IIf(sender.name.ToString.Contains("Lesson"), "False", "True") & ",'AM')", dcSchool, False)
                    ' The new row is relabelled as lunch. Rows after it become PM and rows before
                    ' it become AM, while the lunch row keeps the AM it was inserted with.
                    If sender.name.ToString = "mnuAddLunch" Then
                        ExecuteQuery("Update lessons set Description= 'Lunch',Code='LU' where lesson =" & (r.Index + 1) & " AND patternid= " & lessonPatternID, dcSchool, False)
                        ExecuteQuery("Update lessons set DaySession= 'PM' where lesson >" & (r.Index + 1) & " AND patternid= " & lessonPatternID, dcSchool, False)
                        ExecuteQuery("Update lessons set DaySession= 'AM' where lesson <" & (r.Index + 1) & " AND patternid= " & lessonPatternID, dcSchool, False)
                    End If
                    ' A break only changes its label and code. Sessions are left as they are.
                    If sender.name.ToString = "mnuAddBreak" Then
                        ExecuteQuery("Update lessons set Description= 'Break',Code='BR' where lesson =" & (r.Index + 1) & " AND patternid= " & lessonPatternID, dcSchool, False)
                    End If
                ' Inserting below also splits the current row. The current row now ends at the
                ' midpoint, later rows move down one number, and the new row at r.Index+2 covers
                ' the time from the midpoint to the old finish.
                Case "mnuAddLessonBelow"
                    'Move up rest of lessons
                    ExecuteQuery("Update lessons set tfinish= " & Database.ToSqLTextOLE(newTime, "TimeSpan") & " where lesson =" & (r.Index + 1) & " AND patternid= " & lessonPatternID, dcSchool, False)
                    ExecuteQuery("Update lessons set lesson= lesson+1 where lesson >=" & (r.Index + 2) & " AND patternid= " & lessonPatternID, dcSchool, False)
                    'create lesson 
                    ExecuteQuery("Insert into Lessons (Lesson,PatternID,Code,Description,tstart,tfinish,TeachingPeriod,BreakPeriod,[DaySession]) values(" & _
                                             Database.ToSqLTextOLE(r.Index + 2, "Integer") & "," & _
                                             Database.ToSqLTextOLE(lessonPatternID, "Integer") & "," & _
                                             Database.ToSqLTextOLE("E", "String") & "," & _
                                             Database.ToSqLTextOLE("Extra Lesson", "String") & "," & _
                                             Database.ToSqLTextOLE(newTime, "TimeSpan") & "," & _
                                             Database.ToSqLTextOLE(finishTime, "TimeSpan") & "," & _
                                             IIf(sender.name.ToString.Contains("Lesson"), "True", "False") & "," & _
                                             IIf(sender.name.ToString.Contains("Lesson"), "False", "True") & ",'AM')", dcSchool, False)

                ' Before-school always goes first, whichever row was clicked. All rows move down
                ' one, and the new Lesson 1 runs for the 60 minutes ending at the first grid row's
                ' start.
                Case "mnuAddBeforeSchool"
                    'Move up rest of lessons
                    ExecuteQuery("Update lessons set lesson= lesson+1 where lesson >=1 AND patternid= " & lessonPatternID, dcSchool, False)
                    'create lesson 
                    ExecuteQuery("Insert into Lessons (Lesson,PatternID,Code,Description,tstart,tfinish,TeachingPeriod,BreakPeriod,[DaySession]) values(" & _
                                             Database.ToSqLTextOLE(1, "Integer") & "," & _
                                             Database.ToSqLTextOLE(lessonPatternID, "Integer") & "," & _
                                             Database.ToSqLTextOLE("BS", "String") & "," & _
                                             Database.ToSqLTextOLE("Before School", "String") & "," & _
                                             Database.ToSqLTextOLE(DateAdd(DateInterval.Minute, -60, CDate(dgvDayPattern.Rows(0).Cells("tStart").Value)), "TimeSpan") & "," & _
                                             Database.ToSqLTextOLE(dgvDayPattern.Rows(0).Cells("tStart").Value, "TimeSpan") & "," & _
                                             IIf(sender.name.ToString.Contains("Lesson"), "True", "False") & "," & _
                                             IIf(sender.name.ToString.Contains("Lesson"), "False", "True") & ",'AM')", dcSchool, False)
                ' After-school is added after the last grid row, starting at that row's finish and
                ' running 60 minutes as PM. Because it is numbered Rows.Count+1, no rows need to
                ' shift.
                Case "mnuAddAfterSchool"
                    ExecuteQuery("Insert into Lessons (Lesson,PatternID,Code,Description,tstart,tfinish,TeachingPeriod,BreakPeriod,[DaySession]) values(" & _
                                             Database.ToSqLTextOLE(dgvDayPattern.Rows.Count + 1, "Integer") & "," & _
                                             Database.ToSqLTextOLE(lessonPatternID, "Integer") & "," & _
                                             Database.ToSqLTextOLE("AS", "String") & "," & _
                                             Database.ToSqLTextOLE("After School", "String") & "," & _
                                             Database.ToSqLTextOLE(dgvDayPattern.Rows(dgvDayPattern.Rows.Count - 1).Cells("tFinish").Value, "TimeSpan") & "," & _
                                             Database.ToSqLTextOLE(DateAdd(DateInterval.Minute, 60, CDate(dgvDayPattern.Rows(dgvDayPattern.Rows.Count - 1).Cells("tFinish").Value)), "TimeSpan") & "," & _
                                             IIf(sender.name.ToString.Contains("Lesson"), "True", "False") & "," & _
                                             IIf(sender.name.ToString.Contains("Lesson"), "False", "True") & ",'PM')", dcSchool, False)
            End Select
        Else
            ' The confirmation defaults to No. The row is deleted by the ID column, and then later
            ' rows move down one number to close the gap.
            If MsgBox("Do you wish to remove " & r.Cells("Description").Value & " from this day pattern?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.DefaultButton2, "Lesson removal") = MsgBoxResult.Yes Then
                ExecuteQuery("Delete  from lessons where lessonsid = " & r.Cells("ID").Value, dcSchool, False)
                ExecuteQuery("Update lessons set lesson= lesson-1 where lesson >" & (r.Index + 1) & " AND patternid= " & lessonPatternID, dcSchool, False)
            End If
        End If
        ' All lessons of the pattern are renumbered 1, 2, 3… in start-time order. This keeps the
        ' numbers contiguous and matching time order whatever the branch above did. A null or
        ' empty table is skipped.
        Dim dtsort As DataTable = GetDatabaseTable("Select * from lessons where patternid= " & lessonPatternID & " order by  tstart", dcSchool)
        If Not dtsort Is Nothing Then
            If dtsort.Rows.Count > 0 Then
                For i = 0 To dtsort.Rows.Count - 1
                    ExecuteQuery("Update lessons set lesson=" & (i + 1) & " where lessonsid=" & dtsort.Rows(i).Item("lessonsid"), dcSchool, False)
                Next
            End If
        End If
        ' The day list's selection handler is rerun once all changes have been written.
        lstDays_SelectedIndexChanged(sender, e)
    End Sub
#End Region
#End Region
End Class
