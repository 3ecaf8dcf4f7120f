' Builds the timetable views of the timetabling summary form and their print data from the school
' database (dcSchool). CreatePrintData loads one staff member's, room's or student's lessons into
' a DialogWord, ordered by day and period. Picking a staff member fills their timetable, their
' responsibilities, a per-class spread table and a period total checked against their FTE. The
' Activated handler rebuilds the dictionaries and grids when the form regains focus, or hides
' summary tabs and controls when StartFlag is not "A". DisplayProblems lists split lessons and
' lessons that have no room.
Imports EvbeTo.Database

Partial Public Class frmTimetablingSummary
    Inherits SAForm

#Region "Excel Details"
    ''' <summary>
    ''' Picks the query from the dialog's cmbWhat text and leaves d.t unchanged for any other
    ''' choice. For staff and room lists, x must hold a colon, because the code is the text before
    ''' the first one.
    ''' </summary>
    Public Sub CreatePrintData(ByVal d As DialogWord, ByVal x As String)
        Dim StaffCode As String

        Select Case d.cmbWhat.Text
            Case "Staff Timetables"
                ' For "ABC: Name", InStr gives 4, so Mid takes the 3 characters "ABC".
                StaffCode = Mid(x, 1, InStr(x, ":") - 1)
                d.t = GetDatabaseTable(" SELECT     Days.DAYID, Lessons.Lesson, Days.LessonPatternID, Options.Subject, ( blocks.byear) & '  ' & Blocks.Description & '[' & (options.Item) &']' AS clsscode, OptionSplit.STFFCODE," & _
                                                        " Subjects.Code, Subjects.BackColour, Subjects.FontColour, newtt.ROOM FROM   (   ( ( ( Days INNER JOIN NewTT ON Days.DAYID = NewTT.DAY ) INNER JOIN Lessons ON Days.LessonPatternID = Lessons.PatternID AND NewTT.PERIOD = Lessons.Lesson)" & _
                                                        " INNER JOIN OptionSplit INNER JOIN Options ON OptionSplit.OptionsID = Options.OptionsID)  INNER JOIN Blocks ON Options.BlockID = Blocks.BlocksID ON NewTT.OSID = OptionSplit.OptionSplitID) INNER JOIN Subjects ON Options.Subject = Subjects.Subject where optionsplit.STFFCODE = " & ToSqLTextOLE(StaffCode, "String") _
                                                        & " ORDER BY newtt.DAY, newtt.PERIOD", dcSchool)
            Case "Room Timetables"
                ' The StaffCode variable holds the room code here, which filters on newtt.room
                ' rather than on the teacher.
                StaffCode = Mid(x, 1, InStr(x, ":") - 1)
                d.t = GetDatabaseTable(" SELECT     Days.DAYID, Lessons.Lesson, Days.LessonPatternID, Options.Subject, ( blocks.byear) & '  ' & Blocks.Description AS clsscode, OptionSplit.STFFCODE, Subjects.Code, Subjects.BackColour, Subjects.FontColour, newtt.ROOM FROM     (((    Days INNER JOIN NewTT ON Days.DAYID = NewTT.DAY INNER JOIN Lessons ON Days.LessonPatternID = Lessons.PatternID AND NewTT.PERIOD = Lessons.Lesson)" & _
                                                        " INNER JOIN OptionSplit INNER JOIN Options ON OptionSplit.OptionsID = Options.OptionsID ) INNER JOIN Blocks ON Options.BlockID = Blocks.BlocksID ON NewTT.OSID = OptionSplit.OptionSplitID ) INNER JOIN Subjects ON Options.Subject = Subjects.Subject where newtt.room = " & ToSqLTextOLE(StaffCode, "String") _
                                                        & " ORDER BY newtt.DAY, newtt.PERIOD", dcSchool)
            Case "Student Timetables"
                ' Student entries carry no colon suffix, so the whole string is the student code,
                ' matched through optionchoices.
                StaffCode = x
                d.t = GetDatabaseTable(" SELECT     Days.DAYID, Lessons.Lesson, Days.LessonPatternID, Options.Subject, ( blocks.byear) & '  ' & Blocks.Description & '[' & (options.Item) &']' AS clsscode, OptionSplit.STFFCODE, Subjects.Code, Subjects.BackColour, Subjects.FontColour, newtt.ROOM" & _
                                        " FROM   (( (((   Days INNER JOIN NewTT ON Days.DAYID = NewTT.DAY ) INNER JOIN Lessons ON Days.LessonPatternID = Lessons.PatternID AND NewTT.PERIOD = Lessons.Lesson)" & _
                                        "  INNER JOIN OptionSplit INNER JOIN Options ON OptionSplit.OptionsID = Options.OptionsID) INNER JOIN Blocks ON Options.BlockID = Blocks.BlocksID ON NewTT.OSID = OptionSplit.OptionSplitID) INNER JOIN Subjects ON Options.Subject = Subjects.Subject)" & _
                                        " inner join optionchoices on options.optionsid=optionchoices.optionsid where optionchoices.studcode = " & ToSqLTextOLE(x, "String") _
                                        & " ORDER BY newtt.DAY, newtt.PERIOD", dcSchool)
        End Select

    End Sub

    Sub ConstructExcelDocument(ByVal d As DialogWord, ByVal x As String, ByVal oSheet As Microsoft.Office.Interop.Excel.Worksheet)



    End Sub

#End Region

    ''' <summary>
    ''' Entries without a colon are ignored. Otherwise the grids and label for the code before the
    ''' colon are refilled.
    ''' </summary>
    Private Sub lstStaff_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstStaff.SelectedIndexChanged
        If InStr(lstStaff.Text, ":") > 0 Then
            Dim code As String = Mid(lstStaff.Text, 1, InStr(lstStaff.Text, ":") - 1)
            FillTimetable(lstStaff.Text, True, dgvTimetableStaff, code, "S", Now().Date, chkBreak.Checked, "N"c)
            FillTable(dgvResponsibilities, "Select  Responsibility, Periods,timetabled as T from responsibility inner join responsibilities on responsibility.responsibilityid=responsibilities.responsibilityid where stffcode =" & ToSqLTextOLE(code, "string"), dcSchool)
            ' Adds up only the responsibility periods that are not yet timetabled. Appending ""
            ' turns a null SUM into an empty string, so Val yields 0.
            Dim used As Integer = Val(LookUpInfo("Select sum(Periods) from responsibility inner join responsibilities on responsibility.responsibilityid=responsibilities.responsibilityid where stffcode =" & ToSqLTextOLE(code, "string") & "  and (timetabled=false or timetabled is null)", 0, 0, dcSchool) & "")
            ' Each distinct option split taught by this teacher becomes one row of the spread
            ' table, ordered by year, block, subject and item.
            Dim dtos As DataTable = GetDatabaseTable("Select distinct optionsplitID,blocks.Byear,options.subject,options.item,blocks.description from (optionsplit inner join options on optionsplit.optionsid=options.optionsid) inner join blocks on options.blockid=blocks.blocksid where stffcode=" & ToSqLTextOLE(code, "String") & " order by blocks.Byear,blocks.description, options.subject,options.item", dcSchool)
            dgvSpread.Columns.Clear()
            dgvSpread.Columns.Add("Class", "Class")
            dgvSpread.Columns.Add("Allocated", "Allocated")
            dgvSpread.Columns.Add("Spread", "Spread")
            dgvSpread.Columns.Add("Lessons", "Lessons")
            Dim totall As Integer = 0
            Dim totalD As Integer
            Dim totalS As Integer
            Dim meand As Single
            Dim stdevd As Single
            For Each row As DataRow In dtos.Rows
                ' With chkOption unchecked, the split ID is used directly. With it checked, the
                ' parent options ID is looked up so that every split of that option is measured
                ' together.
                Dim opid As Integer = IIf(chkOption.Checked = False, row(0), LookUpInfo("Select optionsid from optionsplit where optionsplitid=" & row(0), 0, 0, dcSchool))
                ' In option mode only rows with osid > 0 are kept. Sorting by day then period is
                ' required by the walk below.
                Dim dtot As DataTable = GetDatabaseTable("Select * from newtt where " & IIf(chkOption.Checked, "oid", "osid") & "=" & opid & " " & IIf(chkOption.Checked, " and osid > 0 ", "") & " order by day,period", dcSchool)
                ' The counters are reset for each class, so a class with no timetable rows ends
                ' with all four at zero.
                totalD = 0
                totalS = 0
                meand = 0
                stdevd = 0
                If dtot.Rows.Count > 0 Then
                    Dim sqa As New List(Of Integer)
                    Dim lastday As Integer = 0
                    Dim lastperiod As Integer = 0
                    ' Counts single and double lessons, and stores in sqa the slot distance
                    ' between lessons on different days, using 11 slots per day.
                    For Each rr As DataRow In dtot.Rows
                        ' lastday starts at 0, so the first row only seeds the state and counts
                        ' one single.
                        If lastday = 0 Then
                            lastday = rr("day")
                            lastperiod = rr("period")
                            totalS += 1
                        Else
                            ' lastperiod is updated only on a day change, so later lessons on the
                            ' same day are compared with the first lesson recorded for that day.
                            If rr("day") = lastday Then ' Check for double Lesson
                                If Math.Abs(lastperiod - rr("period")) = 1 Then
                                    totalD += 1
                                    ' A double turns the single already counted for its first half
                                    ' into one double, so "2 1 2" periods on one day give 1D.
                                    totalS -= 1
                                ElseIf Math.Abs(lastperiod - rr("period")) = 2 And LookUpInfo("Select breakperiod from days inner join lessons on days.LessonPatternID= lessons.patternid where days.dayid = " & lastday & " AND lesson = " & lastperiod + 1, 0, 0, dcSchool) = True Then 'Treat double lesson over break as block
                                    totalD += 1
                                    totalS -= 1
                                Else
                                    totalS += 1
                                End If
                            Else
                                totalS += 1
                                ' VB's True is -1, so the last term adds 10 whenever the step
                                ' crosses between days 1–5 and 6+. Day 1 period 3 to day 2 period
                                ' 3 gives 22+3-11-3 = 11. Day 5 period 5 to day 6 period 1 gives
                                ' 66+1-55-5+10 = 17.
                                sqa.Add((((rr("day") * 11) + rr("period")) - (lastday * 11)) - lastperiod - (10 * ((rr("day") > 5 And lastday < 6) Or (rr("day") < 6 And lastday > 5))))
                                lastperiod = rr("period")
                                lastday = rr("day")
                            End If
                        End If

                    Next
                    If sqa.Count >= 1 Then
                        ' Adds the wrap-around gap from the last lesson back to the first across a
                        ' 110-slot cycle, with the same +10. A first lesson on day 1 period 2 and
                        ' a last lesson on day 10 period 4 give 0+2+(110-110-4)+10 = 8.
                        sqa.Add(((dtot.Rows(0)("day") - 1) * 11) + dtot.Rows(0)("period") + ((110 - (lastday * 11)) - lastperiod) + 10)
                    End If
                    ' The population standard deviation needs at least two gaps. It is computed as
                    ' sqrt(mean of squares − mean²) and rounded to a whole number. Gaps 11, 11, 22
                    ' give a mean of 14.67, a mean square of 242 and sqrt(26.9) ≈ 5.
                    If sqa.Count > 1 Then
                        For i As Integer = 0 To sqa.Count - 1
                            meand += sqa(i)
                            stdevd += sqa(i) ^ 2
                        Next
                        meand = meand / sqa.Count
                        stdevd = Math.Round(Math.Sqrt((stdevd / sqa.Count) - meand ^ 2), 0)
                    Else
                        stdevd = 0
                    End If
                End If
                ' Classes in year 99 get no row and add nothing to the lesson total.
                If LookUpInfo("Select blocks.byear from ((optionsplit inner join options on optionsplit.optionsid=options.optionsid) inner join blocks on options.blockid=blocks.blocksid) inner join subjects on options.subject=subjects.subject where optionsplit.optionsplitid =" & row(0), 0, 0, dcSchool) = 99 Then
                Else
                    dgvSpread.Rows.Add()
                    With dgvSpread.Rows(dgvSpread.Rows.Count - 1)
                        .Cells("Class").Value = LookUpInfo("Select 'Y' & (blocks.byear) & ' ' & blocks.description & '[' & (options.Item) &']: ' & subjects.code from ((optionsplit inner join options on optionsplit.optionsid=options.optionsid) inner join blocks on options.blockid=blocks.blocksid) inner join subjects on options.subject=subjects.subject where optionsplit.optionsplitid =" & row(0), 0, 0, dcSchool)
                        .Cells("Allocated").Value = LookUpInfo("Select optionsplit.lessons from ((optionsplit inner join options on optionsplit.optionsid=options.optionsid) inner join blocks on options.blockid=blocks.blocksid) inner join subjects on options.subject=subjects.subject where optionsplit.optionsplitid =" & row(0), 0, 0, dcSchool)
                        ' When a class has no timetable rows, Spread and Lessons stay blank, but
                        ' its allocation still counts toward the total.
                        If stdevd = 0 And totalS = 0 And meand = 0 And totalD = 0 Then
                        Else
                            .Cells("Spread").Value = stdevd
                            ' Lower values mean the class's lessons are spaced more evenly. Up to
                            ' 16 is green, 17–20 is orange and anything higher is red.
                            Select Case stdevd
                                Case Is <= 16
                                    .Cells("Spread").Style.BackColor = Color.Green
                                Case Is <= 20
                                    .Cells("Spread").Style.BackColor = Color.Orange
                                Case Else
                                    .Cells("Spread").Style.BackColor = Color.Red
                            End Select
                            ' For example, two doubles and one single show as "2D 1S".
                            .Cells("Lessons").Value = IIf(totalD > 0, totalD & "D ", "") & IIf(totalS > 0, totalS & "S", "")
                        End If
                        totall += .Cells("Allocated").Value
                    End With
                End If
            Next
            ' Capacity is the global Database.StaffFTE multiplied by the staff member's FTE. A
            ' missing FTE becomes 0 through Val of "".
            Dim stafftot As Integer = Database.StaffFTE * Val(LookUpInfo("Select FTE from staff where stffcode=" & Database.ToSqLTextOLE(code, "String"), 0, 0, dcSchool) & "")
            lblPeriods.Text = "Responsibilities: " & used & " + Lessons: " & totall & " = " & used + totall & " (" & stafftot & ")"
            ' Red means the responsibilities plus allocated lessons exceed capacity. Exactly equal
            ' counts as green.
            If stafftot < totall + used Then
                lblPeriods.BackColor = Color.Red
            Else
                lblPeriods.BackColor = Color.Green
            End If

            ' Column 0 is skipped. Cells whose text has an empty line, or "No Room" on its own
            ' line, are shown in dark red.
            For i As Integer = 0 To dgvTimetableStaff.Rows.Count - 1
                For j As Integer = 1 To dgvTimetableStaff.Columns.Count - 1
                    If dgvTimetableStaff.Item(j, i).Value IsNot Nothing Then
                        If (dgvTimetableStaff.Item(j, i).Value.ToString & "").Contains(vbCrLf & vbCrLf) Or (dgvTimetableStaff.Item(j, i).Value.ToString & "").Contains(vbCrLf & "No Room" & vbCrLf) = True Then
                            dgvTimetableStaff.Item(j, i).Style.ForeColor = Color.DarkRed
                        End If
                    End If
                Next
            Next

        End If

    End Sub

    Private Sub frmTimetablingSummary_ContextMenuStripChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ContextMenuStripChanged

    End Sub

    Private Sub frmTimetablingSummary_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.DoubleClick

    End Sub

    Private Sub frmTimetablingSummary_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If Me.IsHandleCreated Then
            ' Only in mode "A" are the summary tabs kept and refreshed. In any other mode they are
            ' removed and the clash and roomless checkboxes are hidden.
            If StartFlag = "A" Then
                Me.tabSummary.TabPages.RemoveByKey("tbProblems")
                Me.tabSummary.TabPages.RemoveByKey("tbMeetings")

                ' The subject-to-colour dictionary is rebuilt on each activation, so colour
                ' changes made elsewhere take effect. Add throws if a subject appears twice with
                ' different colours.
                Dim dt As DataTable = GetDatabaseTable("Select distinct subject,backcolour from subjects order by subject", dcSchool)
                scDictionary.Clear()
                For Each row As DataRow In dt.Rows
                    scDictionary.Add(row("Subject") & "", row("backcolour") & "")
                Next
                ' Calling the selection handlers directly redraws the room and staff views with
                ' current data.
                lstRooms_SelectedIndexChanged(lstRooms, e)
                lstStaff_SelectedIndexChanged(lstStaff, e)

                If datachanged Then
                    ' The flag is cleared before the rebuild, so the next activation skips it
                    ' unless data changes again.
                    datachanged = False
                    FillSummarySheet()
                    ClassSummary()
                End If

                If updatestaff.Count > 0 Then
                    ' Only summary rows whose first cell equals a queued staff code are
                    ' recalculated. The queue is then emptied so they are not done again.
                    For Each st As String In updatestaff
                        For Each row As DataGridViewRow In dgvStaffSummary.Rows
                            If row.Cells(0).Value = st Then
                                UpdateCurrentSummaryRow(row.Index)
                            End If
                        Next
                    Next
                    updatestaff.Clear()
                End If

                ' The class summary is rebuilt when its tab is showing, even if it was just
                ' rebuilt above.
                If Me.tabSummary.SelectedTab Is Me.tbClassSummary Then
                    ClassSummary()
                End If

                If Me.tabSummary.SelectedTab Is Me.tbProblems Then
                    DisplayProblems()
                End If
            Else
                Me.tabSummary.TabPages.RemoveByKey("tbStaffSummary")
                Me.tabSummary.TabPages.RemoveByKey("tbclassSummary")
                Me.tabSummary.TabPages.RemoveByKey("tbProblems")
                Me.tabSummary.TabPages.RemoveByKey("tbMeetings")
                Me.scStaff.Panel2Collapsed = True
                Me.chkRoomClashes.Visible = False
                Me.chkStaffClashes.Visible = False
                Me.chkRoomless.Visible = False
            End If
        End If


    End Sub

    Private Sub DisplayProblems()
        ' Finds classes with more than one lesson on a day whose period codes, as read by
        ' Database.SQLMID from position 2 for 2 characters, span more than one step, meaning the
        ' lessons are not back to back. Year 99 is excluded.
        Database.FillTable(Me.dgvSplit, "SELECT     days.DAY & ' ' & days.Week ,(blocks.byear ) & ' ' & Blocks.Description & ' ' & Optionsplit.STFFCODE  " & _
"FROM   ((((  Lessons INNER JOIN NewTT ON Lessons.Lesson = NewTT.PERIOD ) INNER JOIN OptionSplit ON NewTT.OSID = OptionSplit.OptionSplitID) INNER JOIN Days ON NewTT.DAY = Days.DAYID and Lessons.PatternID = Days.LessonPatternID ) INNER JOIN Blocks ON NewTT.BID = Blocks.BlocksID ) INNER JOIN Options ON NewTT.OID = Options.OptionsID " & _
"GROUP BY NewTT.DAY, OptionSplit.OptionSplitID, blocks.byear, NewTT.OID, Blocks.Description, Options.Subject, days.DAY ,days.Week, days.DAY & ' ' & days.Week ,(blocks.byear ) & ' ' & Blocks.Description & ' ' & Optionsplit.STFFCODE " & _
"  HAVING      (blocks.byear < 99) " & _
"AND (COUNT(NewTT.NewTTID) > 1) " & _
"AND (MAX(" & Database.SQLMID("Lessons.Code", 2, 2) & ") > MIN(" & Database.SQLMID("Lessons.Code", 2, 2) & ") + 1)", dcSchool)
        ' Lists each non-year-99 lesson whose room is the text "No Room", the string '0' or null.
        Database.FillTable(Me.dgvNoRoom, "SELECT     days.DAY &' ' & dAYS.Week & ' ' & Lessons.Description & ': ' & (blocks.byear)  & ' ' & options.Subject &  ' ' & OptionSplit.STFFCODE " & _
"FROM        ((((Lessons INNER JOIN NewTT ON Lessons.Lesson = NewTT.PERIOD) INNER JOIN OptionSplit ON NewTT.OSID = OptionSplit.OptionSplitID) INNER JOIN Days ON NewTT.DAY = Days.DAYID  AND Lessons.PatternID = Days.LessonPatternID )  INNER JOIN Blocks ON NewTT.BID = Blocks.BlocksID) INNER JOIN Options ON NewTT.OID = Options.OptionsID " & _
"Where (blocks.byear < 99) and (Room = 'No Room' or ROOM='0' or ROOM is null) ", dcSchool)


    End Sub


End Class
