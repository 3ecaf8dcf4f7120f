' Edits the school's Days, Weeks, Terms, TimetableDates and pre-test KAD rows from the setup form
' by building SQL text with ToSqLTextOLE and running it through ExecuteQuery against dcSchool.
' Edits in the day text boxes are written back to the row selected in dgvDays. The add-day dialog
' creates the week first if needed, then the day. The term button walks a date range and inserts
' AM and PM timetable dates, each mapped to a day by weekday name and a rotating week code. After
' inserting, the handlers call the Fill and Load routines so the lists and grids show the new
' rows.
Partial Public Class frmSetupBasics
    Inherits SAForm

    Private Sub txtDayID_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWeek.Validated, txtDay.Validated, txtDayID.Validated, txtDayNumber.Validated
        ' Every branch keys its update on the DaysID of the current row, so with no selected row
        ' nothing is written.
        If dgvDays.CurrentRow Is Nothing Then Exit Sub
        If sender.name = "txtDayID" Then
            ExecuteQuery("Update Days set DayID=" & ToSqLTextOLE(sender.text, "Integer") & " WHERE daysid = " & dgvDays.CurrentRow.Cells("DAysID").Value, dcSchool, False)

        ElseIf sender.name = "txtWeek" Then
            ' CreateWeek reloads the grid, so the day's row is kept by its DaysID.
            Dim daysid As Object = dgvDays.CurrentRow.Cells("DAysID").Value
            ' need to check weekcode in table
            If FindRecords("Select * from weeks where weekcode=" & ToSqLTextOLE(sender.text, "String"), dcSchool) = 0 Then
                CreateWeek(sender.text)
                If FindRecords("Select * from weeks where weekcode=" & ToSqLTextOLE(sender.text, "String"), dcSchool) = 0 Then
                    ' error creating week so exit
                    Exit Sub
                End If


            End If
            ExecuteQuery("Update Days set Week=" & ToSqLTextOLE(sender.text, "String") & " WHERE daysid = " & daysid, dcSchool, False)
            ' Reselects the Day cell of the row carrying the saved DaysID, so the caption update
            ' below lands on the same day after the reload.
            dgvDays.CurrentCell = dgvDays.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells("DAysID").Value = daysid).Cells("Day")
        Else  ' day or daynumber
            ' The column name is the control name after its three-letter prefix, so
            ' Mid("txtDayNumber", 4) gives [DayNumber], which is sent as an Integer; txtDay gives
            ' [Day] as a String.
            ExecuteQuery("Update Days set [" & Mid(sender.name, 4) & "]=" & ToSqLTextOLE(sender.text, IIf(sender.name = "txtDayNumber", "Integer", "String")) & " WHERE daysid = " & dgvDays.CurrentRow.Cells("DAysID").Value, dcSchool, False)
        End If
        ' The grid's Day column shows the day and week together, e.g. "Monday" and "A" give
        ' "Monday A".
        If sender.name = "txtDay" Or sender.name = "txtWeek" Then
            dgvDays.CurrentRow.Cells("Day").Value = txtDay.Text & " " & txtWeek.Text
        End If

    End Sub

    Private Sub butDayAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butDayAdd.Click
        Dim d As New dlgChange
        Dim innerlist() As String = {"Monday", "Tuesday", "Wednesday", "Thursday", "Friday", "Saturday", "Sunday"}
        ' Both counts are the next free position, e.g. 10 existing days give a proposed timetable
        ' position of 11.
        Dim currentdays As Integer = FindRecords("Select * from days", dcSchool) + 1
        Dim currentweeks As Integer = FindRecords("Select * from weeks", dcSchool) + 1
        Dim thislist As New List(Of QuestionStructure)
        Dim options As New List(Of String)
        Dim result As DialogResult
        Dim outerlist As Integer
        Dim weekid As Integer


        d.lblInstructions.Text = "Choose a day. week and its day position and position in the timetable"
        d.Text = "Create New Day"
        options.AddRange(innerlist)

        thislist.Add((New QuestionStructure With {
        .InitialValue = "Monday",
        .FinalValue = "",
        .QuestionLabel = "Day of the day",
        .Type = "L"c,
        .OptionList = options
    }))

        thislist.Add((New QuestionStructure With {
         .InitialValue = currentdays,
         .FinalValue = currentdays,
         .QuestionLabel = "Position in timetable (1= first day of timetable etc)",
         .Type = "T"c
     }))


        thislist.Add((New QuestionStructure With {
        .InitialValue = "",
        .FinalValue = "",
        .QuestionLabel = "Week",
        .Type = "T"c
    }))
        d.CreateSections(thislist)
        ' The position is fixed to the next slot; only the day name and week code come from the
        ' user.
        d.q(1).TextBox1.Enabled = False ' day position in timetable not editable
        result = d.ShowDialog

        ' Saving depends on the day question having a value, not on the dialog result.
        If d.q(0).FinalValue > "" Then
            If FindRecords("Select * from weeks where Weekcode = " & ToSqLTextOLE(d.q(2).FinalValue, "String"), dcSchool) = 0 Then
                ' A new week gets the next Weekorder and fixed colour values 1 and 0.
                ExecuteQuery("Insert into weeks (Weekcode,backcolour,fontcolour,Weekorder) Values(" & ToSqLTextOLE(d.q(2).FinalValue, "String") & ",1,0," & currentweeks & ") ", dcSchool, False)
                FillWeeksColours()
            End If


            ' DayNumber is the weekday's place in the list, so Monday gives 1 and Sunday gives 7.
            weekid = d.q(0).ComboBox1.SelectedIndex + 1
            ' LessonPatternID comes from plist at the lstDays selection, or 1 when there is no
            ' list or selection.
            If Not plist Is Nothing And lstDays.SelectedIndex >= 0 Then
                outerlist = plist(lstDays.SelectedIndex)
            Else

                outerlist = 1

            End If
            ExecuteQuery("Insert into Days (DAYID,Week,DayNumber,[Day],LessonPatternID) values(" & ToSqLTextOLE(d.q(1).FinalValue, "Integer") & "," & ToSqLTextOLE(d.q(2).FinalValue, "String") & "," & ToSqLTextOLE(CStr(weekid), "Integer") & "," & ToSqLTextOLE(d.q(0).FinalValue, "String") & "," & ToSqLTextOLE(CStr(outerlist), "Integer") & ")", dcSchool, False)
            ' All colour, pattern and grid lists are reloaded so the new day and any new week
            ' appear everywhere.
            FillTimetableDates()
            FillSubjectColours()
            FillHousesColours()
            FillWeeksColours()
            LoadDayPatterns()
            LoadDayGrid()

        End If


    End Sub


    Private Sub dtpFrom_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpFrom.ValueChanged
        ' The two pickers keep From no later than To: moving one past the other drags the other
        ' along.
        If dtpTo.Value < dtpFrom.Value Then
            dtpTo.Value = dtpFrom.Value
        End If

    End Sub

    Private Sub dtpTo_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpTo.ValueChanged
        If dtpTo.Value < dtpFrom.Value Then
            dtpFrom.Value = dtpTo.Value
        End If

    End Sub

    Private Sub butAddTermDays_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butAddTermDays.Click
        ' True only when the range holds no existing timetable dates; it also decides below
        ' whether a term row is written.
        Dim datesok As Boolean = FindRecords("Select * from Timetabledates where Schooldate>=" & ToSqLTextOLE(dtpFrom.Value, "Date") & " AND Schooldate<=" & ToSqLTextOLE(dtpTo.Value, "Date"), dcSchool) = 0
        Dim WorkDate As Date
        Dim d As String
        Dim dayold As Integer

        ' The warning defaults to No; declining skips both the date inserts and the term insert.
        If datesok OrElse MsgBox("Date range selected overlaps with existing term dates. Existing dates will be retained and new dates added. Do you wish to continue?", MsgBoxStyle.DefaultButton2 Or MsgBoxStyle.Critical Or MsgBoxStyle.YesNo, "Date Range Warning") = MsgBoxResult.Yes Then
            Dim dayid As Integer
            Dim s As String
            Dim listw() As String = {"AM", "PM"}
            ' The rotation starts at the week chosen in cmbStartWeek and steps through its items
            ' in order.
            Dim weekindex As Integer = cmbStartWeek.FindStringExact(cmbStartWeek.Text)
            d = ""
            WorkDate = dtpFrom.Value
            Do While WorkDate <= dtpTo.Value
                For Each s In listw
                    ' Sessions already present are skipped, so existing dates are kept and only
                    ' gaps are filled.
                    If FindRecords("Select * from Timetabledates where schooldate = " & ToSqLTextOLE(WorkDate, "Date") & " AND sessions = '" & s & "' ", dcSchool) = 0 Then
                        ' Weekday with Monday first runs 1 to 7; a drop, e.g. from Sunday 7 to
                        ' Monday 1, means a new week has begun. dayold starts at 0, so the first
                        ' inserted date never advances the week.
                        If Weekday(WorkDate, FirstDayOfWeek.Monday) < dayold Then
                            ' have gone back to monday of new week
                            weekindex = weekindex + 1
                            ' Past the last week code the rotation wraps back to the first.
                            If weekindex > cmbStartWeek.Items.Count - 1 Then
                                weekindex = 0
                            End If
                        End If
                        dayold = Weekday(WorkDate, FirstDayOfWeek.Monday)
                        d = WeekdayName(dayold, , FirstDayOfWeek.Monday)
                        dayid = Val(LookUpInfo("Select dayid from days where day=" & ToSqLTextOLE(d.ToString, "String") & " and week = " & ToSqLTextOLE(cmbStartWeek.Items(weekindex), "String"), 0, 0, dcSchool) & "")



                        ' Val of an empty lookup is 0, so weekdays with no matching Days row for
                        ' this week get no timetable date.
                        If dayid > 0 Then
                            ExecuteQuery("Insert into TimetableDates (SchoolDate,Sessions,DayID) Values (" & ToSqLTextOLE(WorkDate, "Date") & "," & ToSqLTextOLE(s, "String") & "," & dayid & ")", dcSchool, False)
                        End If
                    End If

                Next
                WorkDate = DateAdd(DateInterval.Day, 1, WorkDate)
            Loop

        End If


        ' A Terms row is recorded only for a named term whose range did not overlap existing
        ' dates.
        If cmbTerm.Text <> "[Extra Date Range]" And datesok Then
            ExecuteQuery("Insert into Terms (StartDate,FinishDate,StartWeek,Term) VALUES (" & ToSqLTextOLE(dtpFrom.Value, "Date") & "," & ToSqLTextOLE(dtpTo.Value, "Date") & "," & ToSqLTextOLE(cmbStartWeek.Text, "String") & "," & ToSqLTextOLE(cmbTerm.Text, "String") & ")", dcSchool, False)

        End If

        ' The lists are refreshed even when the user declined or nothing was inserted.
        FillTimetableDates()
        LoadDayPatterns()
        LoadDayGrid()
        LoadTerms()
    End Sub


    Private Sub butPreTestAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butPreTestAdd.Click
        Dim d As New dlgChange
        Dim NewPreTest As String = ""
        Dim newitem As New List(Of QuestionStructure)
        Dim result As DialogResult
        newitem.Add((New QuestionStructure With {
        .InitialValue = "New Pre Test",
        .FinalValue = "New Pre Test",
        .QuestionLabel = "Pre Test",
        .Type = "T"c
    }))
        d.lblInstructions.Text = "Enter the Pre Test description and click on OK to add"
        d.Text = "Adding Pre Test"
        d.CreateSections(newitem)
        result = d.ShowDialog
        If result = DialogResult.OK Then

            NewPreTest = d.q(0).FinalValue


            If NewPreTest > "" Then
                ' insert the new pretest into the KAD table
                Dim newindex = LookUpInfo("Select NCIndex from NCStrand where  Year = '1' order by NCIndex DESC", 0, 0, dcSchool) + 1
                ExecuteQuery("Insert Into KAD (Subject,Description, KAIndex,Year) values ('PreTest'," & ToSqLTextOLE(NewPreTest, "String") & "," & newindex & ",'1')", dcSchool, False)
            End If
        End If

        ' Runs whether or not a pre-test was added, so the list always reflects the KAD table.
        FillPreTests()



    End Sub
    Private Sub FillPreTests()
        ' Lists the year 1 KAD rows with subject PreTest in KAIndex order, which is insertion
        ' order for rows added above.
        FillListControl(lstPreTest, "Select Description from KAD where year =1 and subject ='PreTest' order by KAIndex", dcSchool, 0, New String() {})
    End Sub

    Private Sub cmbStartWeek_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbStartWeek.Validated
        ' Leaving the start week combo makes sure its code exists as a week before term dates use
        ' it.
        CreateWeek(cmbStartWeek.Text)
    End Sub

End Class
