' Keeps the school setup's weeks, days, terms and timetable dates, writing each change straight to
' the school database and then reloading the grids and lists that depend on it. Weeks are ordered
' by weekorder and days by dayid, and CreateWeek inserts a new week by first shifting the later
' weeks and dayids and then inserting the week and its day rows. The week and week-type add
' buttons call CreateWeek directly, and the term dialog calls it when the user types a start week
' that is not in its list. The removal handlers ask for confirmation, delete rows by id, code or
' date, and refresh the related views.
Partial Public Class frmSetupBasics
    Inherits SAForm

    ''' <summary>
    ''' Acts only when w is not already an item of cmbStartWeek; otherwise nothing happens. The
    ''' return value is never assigned, so callers get False, and butTermAdd_Click checks the weeks
    ''' table afterwards instead of this result.
    ''' </summary>
    Private Function CreateWeek(ByVal w As String) As Boolean
        If Not cmbStartWeek.Items.Contains(w) Then
            Dim dlg As New dlgChange
            Dim q As New List(Of QuestionStructure)
            Dim Weeklist As New List(Of String)
            Dim days As New List(Of String)
            Dim lineno As Integer

            dlg.lblInstructions.Text = "You have typed in a new week label. " & _
            "Choose its position within the existing weeks"
            dlg.Text = "New Week"

            Dim dt As DataTable = Database.GetDatabaseTable("Select * from Weeks order by weekorder", Database.dcSchool)

            ' Position options are "First Week" plus one "After <code>" entry per existing week in
            ' weekorder. The last entry is the default, which places the new week after every
            ' existing one.
            Weeklist.Add("First Week")
            For Each dr As DataRow In dt.Rows
                Weeklist.Add("After " & dr("WeekCode"))
            Next

            days.AddRange(New String() {"Monday", "Tuesday", "Wednesday", "Thursday", "Friday", "Saturday", "Sunday"})

            ' The dialog answers are read back by index after it closes: q(0) code, q(1) position,
            ' q(2) first day, q(3) last day.
            q.Add(New QuestionStructure With {.InitialValue = w, .FinalValue = w, .QuestionLabel = "Week Code", .Type = "T"c})
            q.Add(New QuestionStructure With {.InitialValue = Weeklist.Item(Weeklist.Count - 1), .FinalValue = Weeklist.Item(Weeklist.Count - 1), .QuestionLabel = "Position in Weeks", .Type = "L"c, .OptionList = Weeklist})
            q.Add(New QuestionStructure With {.InitialValue = days.Item(0), .FinalValue = days.Item(0), .QuestionLabel = "First Day of Week", .Type = "L"c, .OptionList = days})
            ' The day span defaults to Monday to Friday, indexes 0 and 4 of days.
            q.Add(New QuestionStructure With {.InitialValue = days.Item(4), .FinalValue = days.Item(4), .QuestionLabel = "Last Day of Week", .Type = "L"c, .OptionList = days})


            dlg.CreateSections(q)
            Dim response As DialogResult = dlg.ShowDialog
            If response = DialogResult.OK Then
                ' Takes the lowest lessonpatternid and attaches it to every day row inserted
                ' below.
                Dim currpatternid As Integer = LookUpInfo("Select lessonpatternid from lessonpattern order by lessonpatternid", 0, 0, Database.dcSchool)

                ' Number of days the new week adds, counting both ends. When both choices are
                ' found in days, Monday (0) to Friday (4) gives 4 - 0 + 1 = 5. Existing dayids are
                ' shifted up by this amount to make room.
                Dim dayencnt = (days.FindIndex(Function(x) x Is dlg.q(3).FinalValue) - _
                                days.FindIndex(Function(x) x Is dlg.q(2).FinalValue)) + 1
                If dlg.q(1).FinalValue = "First Week" Then
                    lineno = 1
                    ' New first week: every existing week moves down one place so the new one can
                    ' take weekorder 1, and every dayid moves up by dayencnt so the new days can
                    ' take ids starting at 1.
                    ExecuteQuery("Update wEEKS SET weekorder=weekorder +1", Database.dcSchool, False)
                    ExecuteQuery("Insert into  wEEKS (Weekcode,Weekorder) " _
                                    & "Values (" & ToSqLTextOLE(dlg.q(0).FinalValue, "String") & ",1) ", Database.dcSchool, False)
                    ExecuteQuery("Update days SET dayid=dayid +" & dayencnt, Database.dcSchool, False)
                    ' Loops over the span held in dlg.days. Both dayid and daynumber count from 1,
                    ' so a Tuesday to Thursday span inserts ids and day numbers 1, 2 and 3.
                    For ctr As Integer = days.FindIndex(Function(a) a = dlg.days.StartDay) To days.FindIndex(Function(a) a = dlg.days.EndDay)
                        ExecuteQuery("Insert into  Days (dayid,week,daynumber,[day],LessonPatternID) " _
                              & "Values (" & ToSqLTextOLE(CStr(ctr - days.FindIndex(Function(a) a = dlg.days.StartDay) + 1), "Integer") & "," & ToSqLTextOLE(dlg.q(0).FinalValue, "String") & "," & ToSqLTextOLE(CStr(ctr - days.FindIndex(Function(a) a = dlg.days.StartDay) + 1), "Integer") & "," & ToSqLTextOLE(days.Item(ctr), "String") & "," & currpatternid & ") ", Database.dcSchool, False)
                    Next
                Else
                    ' Mid from position 7 drops the six-character "After " prefix to get the
                    ' chosen week code. The new week goes one place after it, so after a week with
                    ' weekorder 2, lineno is 3.
                    lineno = LookUpInfo("Select weekorder from weeks where weekcode= " & ToSqLTextOLE(Mid(dlg.q(1).FinalValue, 7), "String"), 0, 0, Database.dcSchool) + 1
                    ' Lowest dayid among weeks at or after the insertion point, which is where the
                    ' new days will start.
                    Dim nextdayid As Integer = CInt(LookUpInfo("Select dayid from days inner join weeks on days.week=weeks.weekcode where  " & "weeks.weekorder >=" & lineno & " order by dayid ", 0, 0, Database.dcSchool))
                    ' A lookup result of 0 means no later week has days, so the new days go after
                    ' the highest existing dayid.
                    If nextdayid = 0 Then
                        nextdayid = LookUpInfo("Select dayid from days order by dayid desc ", 0, 0, Database.dcSchool) + 1
                    End If
                    ' Weeks and days are shifted before the inserts so the new weekorder and
                    ' dayids are free. With lineno 3, nextdayid 11 and five days, old days 11
                    ' onward become 16 onward and the new week takes 11 to 15.
                    ExecuteQuery("Update wEEKS SET weekorder=weekorder +1 where weekorder >=" & lineno, Database.dcSchool, False)
                    ExecuteQuery("Insert into  wEEKS (Weekcode,Weekorder) " _
                                    & "Values (" & ToSqLTextOLE(dlg.q(0).FinalValue, "String") & ", " & lineno & ")", Database.dcSchool, False)
                    ExecuteQuery("Update days SET dayid=dayid +" & dayencnt & " where dayid >= " & nextdayid, Database.dcSchool, False)
                    ' The dayid continues from nextdayid, while daynumber restarts at 1 within the
                    ' new week.
                    For ctr As Integer = days.FindIndex(Function(a) a = dlg.days.StartDay) To days.FindIndex(Function(a) a = dlg.days.EndDay)
                        ExecuteQuery("Insert into  Days (dayid,week,daynumber,[day],LessonPatternID) " _
                               & "Values (" & ToSqLTextOLE(CStr(ctr - days.FindIndex(Function(a) a = dlg.days.StartDay) + nextdayid), "Integer") & "," & ToSqLTextOLE(dlg.q(0).FinalValue, "String") & "," & ToSqLTextOLE(CStr(ctr - days.FindIndex(Function(a) a = dlg.days.StartDay) + 1), "Integer") & "," & ToSqLTextOLE(days.Item(ctr), "String") & "," & currpatternid & ") ", Database.dcSchool, False)
                    Next
                End If
                FillWeeksColours()


                ' The list is reloaded in weekorder, so the new week sits at index lineno - 1.
                Database.FillListControl(cmbStartWeek, "Select  weekcode from weeks order by weekorder", Database.dcSchool, 0, New String() {})
                cmbStartWeek.SelectedIndex = lineno - 1
            Else
                ' On cancel the first week is selected instead.
                cmbStartWeek.SelectedIndex = 0
            End If
            ' These refreshes run whether the dialog was confirmed or cancelled.
            FillTimetableDates()

            FillSubjectColours()
            FillHousesColours()
            FillWeeksColours()
            LoadDayPatterns()
            LoadDayGrid()
        End If

    End Function

    Private Sub butWeekAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butWeekAdd.Click
        ' If cmbStartWeek already holds "New Week", CreateWeek does nothing.
        CreateWeek("New Week")
    End Sub

    Private Sub butTermAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butTermAdd.Click
        Dim dlg As New dlgChange
        Dim termlist As New List(Of String)
        termlist.AddRange(New String() {"AUTUMN", "SPRING", "SUMMER"})
        Dim weeklist As New List(Of String)
        ' Start week options are sorted by code here, not by weekorder.
        Dim dt As DataTable = Database.GetDatabaseTable("Select * from Weeks order by weekcode", Database.dcSchool)
        For c = 0 To dt.Rows.Count - 1
            weeklist.Add(dt.Rows(c).Item("weekcode"))
        Next
        Dim q As New List(Of QuestionStructure)

        ' Both dates start at today. FinalValue is filled in by the dialog.
        q.Add(New QuestionStructure With {.InitialValue = Now.Date, .FinalValue = "", .QuestionLabel = "Start of Half Term", .Type = "D"c})
        q.Add(New QuestionStructure With {.InitialValue = Now.Date, .FinalValue = "", .QuestionLabel = "Finish of Half Term", .Type = "D"c})
        q.Add(New QuestionStructure With {.InitialValue = termlist(0), .FinalValue = termlist(0), .QuestionLabel = "School Term", .Type = "L"c, .OptionList = termlist})
        q.Add(New QuestionStructure With {.InitialValue = If(weeklist.Count > 0, weeklist(0), ""), .FinalValue = If(weeklist.Count > 0, weeklist(0), ""), .QuestionLabel = "Start Week", .Type = "L"c, .OptionList = weeklist})

        dlg.lblInstructions.Text = "Fill in the details of the half term."
        dlg.Text = "Half Term"
        dlg.CreateSections(q)
        Dim response As DialogResult = dlg.ShowDialog
        If response = DialogResult.OK Then
            ' If the start date is after the finish date, this handler is called again, which
            ' reopens an empty dialog. Each retry nests one call deeper.
            If DateValue(dlg.q(0).FinalValue) > DateValue(dlg.q(1).FinalValue) Then
                MsgBox("Invalid Dates")
                dlg.Dispose()
                butTermAdd_Click(sender, e)
                Exit Sub
            End If
            ' w is the local question whose OptionList holds the weeks that existed when the
            ' dialog opened.
            Dim w = q(3)

            ' A typed start week that is not in that list is created first through CreateWeek,
            ' which opens its own week dialog.
            If Not w.OptionList.Contains(dlg.q(3).FinalValue) Then
                CreateWeek(dlg.q(3).FinalValue)
                ' The term is inserted only if the week now exists, because the user may have
                ' cancelled the week dialog.
                Dim cnt = Database.FindRecords("Select * from weeks where weekcode=" & Database.ToSqLTextOLE(dlg.q(3).FinalValue, "String"), Database.dcSchool)
                If cnt > 0 Then
                    Database.ExecuteQuery("Insert into terms (StartDate,Finishdate,Term,StartWeek) " _
                                  & "VALUES (" & ToSqLTextOLE(dlg.q(0).FinalValue, "DATE") _
                                  & "," & ToSqLTextOLE(dlg.q(1).FinalValue, "DATE") _
                                  & "," & ToSqLTextOLE(dlg.q(2).FinalValue, "String") _
                                  & "," & ToSqLTextOLE(dlg.q(3).FinalValue, "String") & ")", Database.dcSchool, False)
                    LoadTerms()
                End If
            Else
                ' The start week was already in the list, so the term is inserted directly.
                Database.ExecuteQuery("Insert into terms (StartDate,Finishdate,Term,StartWeek) " _
                                  & "VALUES (" & ToSqLTextOLE(dlg.q(0).FinalValue, "DATE") _
                                  & "," & ToSqLTextOLE(dlg.q(1).FinalValue, "DATE") _
                                  & "," & ToSqLTextOLE(dlg.q(2).FinalValue, "String") _
                                  & "," & ToSqLTextOLE(dlg.q(3).FinalValue, "String") & ")", Database.dcSchool, False)
                LoadTerms()
            End If

        End If
    End Sub
    Private Sub butDayRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butDayRemove.Click
        Dim dgvr As DataGridViewRow = dgvDays.CurrentRow
        If dgvr Is Nothing Then Exit Sub
        If MsgBox("Are you sure you wish to remove   " & dgvr.Cells("day").Value, MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.DefaultButton2, "Day Removal") = MsgBoxResult.Yes Then
            ' If the day is the only one left in its week, the week row is deleted as well. The
            ' week code is looked up again from daysid for each query.
            If FindRecords("Select * from days where week = " & ToSqLTextOLE(LookUpInfo("Select Week from days where daysid=" & dgvr.Cells("daysid").Value, 0, 0, Database.dcSchool), "String"), Database.dcSchool) = 1 Then
                ExecuteQuery("Delete  from weeks where weekcode=" & ToSqLTextOLE(LookUpInfo("Select Week from days where daysid=" & dgvr.Cells("daysid").Value, 0, 0, Database.dcSchool), "String"), Database.dcSchool, False)
            End If
            ExecuteQuery("Delete  from days where daysid=" & dgvr.Cells("DAysID").Value, Database.dcSchool, False)
            LoadDayPatterns()

            LoadDayGrid()
        End If

        dgvr = Nothing
    End Sub


    Private Sub butDateRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butDateRemove.Click
        ' With no full-row selection, only the current row is removed. Otherwise every selected
        ' row is removed after a single confirmation.
        If dgvTimetableDates.SelectedRows.Count = 0 Then

            Dim dgvr As DataGridViewRow = dgvTimetableDates.CurrentRow
            If dgvr Is Nothing Then Exit Sub

            If MsgBox("Are you sure you wish to remove " & Format(DateValue(dgvr.Cells("SchoolDate").Value), "dddd dd MMMM yyyy"), MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.DefaultButton2, "School Date Removal") = MsgBoxResult.Yes Then
                ExecuteQuery("Delete  from timetabledates where schooldate=" & ToSqLTextOLE(dgvr.Cells("SchoolDate").Value, "Date"), Database.dcSchool, False)
                dgvTimetableDates.Rows.RemoveAt(dgvr.Index)
            End If
            dgvr = Nothing
        Else
            ' Builds the range text with the earlier date first, whichever end of the selection it
            ' came from.
            Dim rng As String = IIf(DateValue(dgvTimetableDates.SelectedRows(0).Cells("SchoolDate").Value) < DateValue(dgvTimetableDates.SelectedRows(dgvTimetableDates.SelectedRows.Count - 1).Cells("SchoolDate").Value), _
                                            Format(DateValue(dgvTimetableDates.SelectedRows(0).Cells("SchoolDate").Value), "dddd dd MMMM yyyy") & " to " & Format(DateValue(dgvTimetableDates.SelectedRows(dgvTimetableDates.SelectedRows.Count - 1).Cells("SchoolDate").Value), "dddd dd MMMM yyyy"), _
                                            Format(DateValue(dgvTimetableDates.SelectedRows(dgvTimetableDates.SelectedRows.Count - 1).Cells("SchoolDate").Value), "dddd dd MMMM yyyy") & " to " & Format(DateValue(dgvTimetableDates.SelectedRows(0).Cells("SchoolDate").Value), "dddd dd MMMM yyyy"))
            ' If the first and last selected rows share a date, that single date is shown instead
            ' of a range.
            If MsgBox("Are you sure you wish to remove " & IIf( _
                     dgvTimetableDates.SelectedRows(0).Cells("SchoolDate").Value = dgvTimetableDates.SelectedRows(dgvTimetableDates.SelectedRows.Count - 1).Cells("SchoolDate").Value, _
                     Format(DateValue(dgvTimetableDates.SelectedRows(0).Cells("SchoolDate").Value), "dddd dd MMMM yyyy"), _
                     "the date range: " & vbCrLf & rng), _
                         MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.DefaultButton2, _
                         "School Date Removal") = MsgBoxResult.Yes Then
                ' The progress bar moves one step per selected row and is reset to 0 when the
                ' handler ends.
                With pbTimetableDates
                    .Minimum = 0
                    .Maximum = dgvTimetableDates.SelectedRows.Count
                    .Value = 0
                End With
                For Each dgvr As DataGridViewRow In dgvTimetableDates.SelectedRows

                    With dgvr
                        pbTimetableDates.Value += 1

                        ' Each date is deleted from timetabledates, and its grid row is removed
                        ' right away.
                        ExecuteQuery("Delete  from timetabledates where schooldate=" & ToSqLTextOLE(.Cells("SchoolDate").Value, "Date"), Database.dcSchool, False)
                        dgvTimetableDates.Rows.RemoveAt(.Index)
                    End With
                Next
            End If
        End If
        pbTimetableDates.Value = 0

    End Sub

    ''' <summary>
    ''' Deletes the current term after confirmation, only if its termsid is still in Terms, and then
    ''' reloads the term grid.
    ''' </summary>
    Private Sub butTermRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butTermRemove.Click
        Dim dgvr As DataGridViewRow = dgvTerms.CurrentRow
        If MsgBox("Are you sure you wish to remove Half Term/Term beginning " & vbCrLf & dgvr.Cells("StartDate").Value, MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.DefaultButton2, "Term Removal") = MsgBoxResult.Yes Then
            If FindRecords("Select * from Terms where termsid = " & dgvr.Cells("Termsid").Value, Database.dcSchool) > 0 Then
                ExecuteQuery("Delete  from Terms where termsid = " & dgvr.Cells("Termsid").Value, Database.dcSchool, False)
            End If
            LoadTerms()
        End If


        dgvr = Nothing
    End Sub

    ''' <summary>
    ''' Removing a week also deletes every day row whose week matches its code. Both deletes run
    ''' only if the weeksid is still present.
    ''' </summary>
    Private Sub butWeekTypeRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butWeekTypeRemove.Click
        Dim dgvr As DataGridViewRow = dgvWeeks.CurrentRow
        If MsgBox("Are you sure you wish to remove Week " & vbCrLf & dgvr.Cells("Weekcode").Value, MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.DefaultButton2, "Week Removal") = MsgBoxResult.Yes Then
            If FindRecords("Select * from Weeks where weeksid = " & dgvr.Cells("weeksid").Value, Database.dcSchool) > 0 Then
                ExecuteQuery("Delete  from Weeks where weeksid   = " & dgvr.Cells("weeksid").Value, Database.dcSchool, False)
                ExecuteQuery("Delete  from days where week = " & ToSqLTextOLE(dgvr.Cells("Weekcode").Value, "String"), Database.dcSchool, False)
            End If
            ' The week colours, day patterns and day grid are refreshed whether or not anything
            ' was deleted.
            FillWeeksColours()
            LoadDayPatterns()
            LoadDayGrid()
        End If


        dgvr = Nothing
    End Sub

    Private Sub butWeekTypeAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butWeekTypeAdd.Click
        ' An empty code opens the week dialog with a blank Week Code, unless cmbStartWeek already
        ' holds an empty item, in which case CreateWeek does nothing.
        CreateWeek("")

        FillWeeksColours()

    End Sub


End Class
