' Shows the setup wizard's review-date grid and its timetabling progress counts, and edits lesson
' patterns for school days. The grid and each count are built from database queries against the
' school connection. The year loaders split the school's NCYears value on "/" to get one entry per
' year. The pattern handlers change grid cells and pass each change through the grid's validation
' handler, then reload through lstDays_SelectedIndexChanged.
Imports System.Data.OleDb

Partial Public Class frmSetupWizard
    Inherits SAForm

    ''' <summary>
    ''' Rebuilds dgvReviews from scratch, so it can be called again without duplicating columns or
    ''' rows.
    ''' </summary>
    Private Sub LoadReviewsReports()

        With dgvReviews
            .Columns.Clear()
            .Columns.Add("HTRDatesID", "HTRDatesID")
            .Columns(0).Visible = False
            .Columns.Add(New CalendarColumn() With {.Name = "StartDate", .HeaderText = "Start Date"})
            .Columns.Add(New CalendarColumn() With {.Name = "EndDate", .HeaderText = "End Date"})
            .Columns.Add(New CalendarColumn() With {.Name = "PublishDate", .HeaderText = "Publish Date"})
            .Columns.Add("HTRRound", "HTR Round")
            ' NCYears is a slash-separated list; each non-empty piece becomes a checkbox column
            ' named "Y" plus the year, placed after the five fixed columns.
            Dim s As String = CStr(LookUpInfo("Select NCYears from currentschool ", 0, 0, dcSchool) & "")
            Dim NCYears() As String = s.Split("/")
            If NCYears.Length > 0 Then
                For i As Integer = 0 To NCYears.Length - 1
                    If CStr(NCYears(i) & "") > "" Then .Columns.Add(New DataGridViewCheckBoxColumn() With {.Name = "Y" & NCYears(i)})
                Next
            End If
            Dim dt As DataTable = GetDatabaseTable("Select * from HTRDates order by startdate", dcSchool)

            If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
                For Each dr As DataRow In dt.Rows
                    .Rows.Add()
                    .Rows(.Rows.Count - 1).Cells("HTRDatesID").Value = dr("HTRDatesID")
                    .Rows(.Rows.Count - 1).Cells("StartDate").Value = dr("StartDAte")
                    .Rows(.Rows.Count - 1).Cells("Enddate").Value = dr("Enddate")
                    .Rows(.Rows.Count - 1).Cells("PublishDate").Value = dr("PublishDate")
                    .Rows(.Rows.Count - 1).Cells("HTRROUND").Value = dr("HTRround")
                    ' Column 5 is the first year column (0 is the hidden ID, 1 to 3 the dates, 4
                    ' the round). Years must be stored with slashes on both sides: for column
                    ' "Y9", Mid gives "9" and the test looks for "/9/", so "/9/10/" ticks it and
                    ' "9/10" does not.
                    For k As Integer = 5 To .Columns.Count - 1
                        If dr("Years").ToString.Contains("/" & Mid(.Columns(k).Name, 2) & "/") Then
                            .Rows(.Rows.Count - 1).Cells(k).Value = True
                        Else
                            .Rows(.Rows.Count - 1).Cells(k).Value = False
                        End If
                    Next

                Next
            End If
        End With
    End Sub
    ''' <summary>
    ''' Refreshes every progress label in turn; each loader queries the database on its own and does
    ''' not depend on the others.
    ''' </summary>
    Private Sub LoadTimetablingStats()
        LoadStaffSubjectStats()
        LoadBlockStats()
        LoadMatrixStats()
        LoadOverviewStats()
        LoadAssignedStats()
        LoadBlockFitStats()
        LoadPopulateStats()
        LoadSummaryStats()
    End Sub
    Private Sub LoadSummaryStats()
        ' Only teaching staff with lessons on options that belong to a block appear, so staff with
        ' no such lessons are never listed as under.
        Dim dt As DataTable = GetDatabaseTable("SELECT Staff.STFFCODE, Staff.Teaching, Sum(OptionSplit.Lessons) AS SumOfLessons, Staff.FTE FROM ((Options INNER JOIN OptionSplit ON Options.OptionsID = OptionSplit.OptionsID) INNER JOIN Staff ON OptionSplit.STFFCODE = Staff.STFFCODE) INNER JOIN Blocks ON Options.BlockID =  Blocks.BlocksID GROUP BY Staff.STFFCODE, Staff.Teaching, Staff.FTE HAVING (((Staff.Teaching)=True))", dcSchool)
        Dim s1 As String = ""
        Dim i As Integer
        Dim s As String
        Dim ii As Integer
        If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
            s = ""
            s1 = ""
            For Each dr As DataRow In dt.Rows
                ' StaffFTE times the person's FTE is their lesson allowance. With StaffFTE 25 and
                ' FTE 0.8 the allowance is 20: 18 lessons goes to s1 (under), 22 goes to s (over),
                ' and exactly 20 goes to neither list.
                If (StaffFTE * Val(dr("FTE") & "")) > Val(dr("SumOfLessons") & "") Then
                    s1 = s1 & dr("STFFCODE") & ", "
                    ii = ii + 1
                ElseIf (StaffFTE * Val(dr("FTE") & "")) < Val(dr("SumOfLessons") & "") Then
                    s = s & dr("STFFCODE") & ", "
                    i = i + 1
                End If

            Next
            ' i and s hold the over-allocated staff, and ii and s1 the under-allocated ones. Each
            ' code list keeps a trailing ", ". With no rows, s1 stays empty and the label is
            ' cleared.
            s1 = "Staff Over: (" & i & ") " & s & _
            vbNewLine & "Staff Under: (" & ii & ") " & s1
        End If
        lblSummary.Text = s1 & ""
    End Sub
    Private Sub LoadPopulateStats()
        Dim St As String
        ' Counts distinct current students who have option choices, matched to a year by
        ' registration group prefix.
        Dim s As String = CStr(LookUpInfo("Select NCYears from currentschool", 0, 0, dcSchool) & "")
        Dim NCYears() As String = s.Split("/")
        St = "Students Assigned to Classes by Year: " & vbNewLine
        For Each Y As String In NCYears

            If CStr(Y & "") > "" Then
                ' The prefix is one less than the year: Y=12 matches groups like "11%".
                St = St & "Y" & Y & "=" &
                     FindRecords("Select distinct students.studcode  from " &
                                 "(options inner join optionchoices on options.optionsid=optionchoices.optionsid ) " &
                                 "inner join students  on optionchoices.studcode=students.studcode where students.registrationgroup like " &
                                 ToSqLTextOLE(CStr(Val(Y) - 1) & "%", "string") &
                                 " and students.currentstudent=true  ", dcSchool) & ", "
            End If
        Next
        ' Drops the final ", ". If no year is non-empty, it removes the header's line break
        ' instead.
        St = St.Substring(0, St.Length - 2)
        lblPopulate.Text = St
    End Sub
    Private Sub LoadBlockFitStats()
        Dim St As String
        ' Counts distinct period/day pairs in newtt for blocks of each year.
        Dim s As String = CStr(LookUpInfo("Select NCYears from currentschool", 0, 0, dcSchool) & "")
        Dim NCYears() As String = s.Split("/")
        St = "Periods Used in Timetable By Year: " & vbNewLine
        For Each Y As String In NCYears

            If CStr(Y & "") > "" Then
                ' The joins to days and lessons keep only periods that exist in that day's lesson
                ' pattern.
                St = St & "Y" & Y & "=" &
                     FindRecords("Select distinct period,newtt.day from ((newtt inner join blocks on newtt.bid = blocks.blocksid) inner join days on newtt.day=days.dayid) inner join lessons on newtt.period=lessons.lesson and days.lessonpatternid = lessons.patternid  where blocks.byear=" & ToSqLTextOLE(Y, "Integer") & "  ", dcSchool) & ", "
            End If
        Next
        St = St.Substring(0, St.Length - 2)
        lblFitBlocks.Text = St
    End Sub
    Private Sub LoadAssignedStats()
        Dim St As String
        ' Like LoadBlockFitStats, but it adds two counts per year: plain blocks (superblockid=0)
        ' and superblocks of that year.
        Dim s As String = CStr(LookUpInfo("Select NCYears from currentschool", 0, 0, dcSchool) & "")
        Dim NCYears() As String = s.Split("/")
        St = "Blocks Assigned in Timetable By Year: " & vbNewLine
        For Each Y As String In NCYears

            If CStr(Y & "") > "" Then
                ' + binds tighter than &, so the two counts are summed before the ", " is
                ' appended: 10 and 4 give "14". A period/day used by both a block and a superblock
                ' is counted in each.
                St = St & "Y" & Y & "=" &
                     FindRecords("Select distinct period,newtt.day from ((newtt inner join blocks on newtt.bid = blocks.blocksid) inner join days on newtt.day=days.dayid) inner join lessons on newtt.period=lessons.lesson and days.lessonpatternid = lessons.patternid  where blocks.byear=" & ToSqLTextOLE(Y, "Integer") & " and superblockid=0 ", dcSchool) + FindRecords("Select distinct period,newtt.day from ((newtt inner join superblocks on newtt.sid = superblocks.superblocksid) inner join days on newtt.day=days.dayid) inner join lessons on newtt.period=lessons.lesson and days.lessonpatternid = lessons.patternid  where superblocks.sbyear=" & ToSqLTextOLE(Y, "Integer") & "  ", dcSchool) & ", "
            End If
        Next
        St = St.Substring(0, St.Length - 2)
        lblAssign.Text = St
    End Sub
    Private Sub LoadOverviewStats()
        ' Counts distinct blocks whose description starts with "Not In" and that appear in newtt;
        ' this number is shown as the part-time staff figure.
        Dim i As Integer = FindRecords("Select distinct blocksid from blocks inner join newtt on blocks.blocksid=newtt.bid where blocks.description like 'Not In%' ", dcSchool)
        ' Counts distinct block/subject rows where an option's subject matches a special block
        ' description and has staff assigned through OptionSplit, excluding the "Not In" subject.
        Dim i1 As Integer = FindRecords("SELECT DISTINCT blocks.blocksid, specialblocks.Description, Options.Subject FROM ( ((specialblocks INNER JOIN Options ON specialblocks.Description = Options.Subject) INNER JOIN blocks ON Options.BlockID = blocks.BlocksID) inner join optionsplit on options.optionsid=optionsplit.optionsid) inner join staff on optionsplit.stffcode=staff.stffcode where not options.subject = '" & _
                        "Not In" & _
                        "'", dcSchool)
        lblOverview.Text = "Parttime Staff: " & i & vbNewLine & vbNewLine _
                            & "Other Special Blocks Assigned:  " & i1
    End Sub
    Private Sub LoadMatrixStats()
        ' Year 12 and 13 block counts, shown for the sixth-form matrix.
        Dim i12 As Integer = FindRecords("Select distinct blocksid from blocks where byear=12", dcSchool)
        Dim i13 As Integer = FindRecords("Select distinct blocksid from blocks where byear=13", dcSchool)

        lblVIMatrix.Text = "No of Year 12 Blocks: " & i12 & vbNewLine & vbNewLine _
                    & "No of Year 13 Blocks: " & i13
    End Sub
    Private Sub LoadStaffSubjectStats()
        ' Counts staff linked to at least one existing subject, and subjects linked to at least
        ' one staff member.
        lblStaffSubjects.Text = "Staff Allocated to Subjects: " & FindRecords("Select  distinct staff.stffcode from (staff inner join staffsubjects on staff.stffcode = staffsubjects.stffcode) inner join subjects on staffsubjects.subject=subjects.subject", dcSchool) & vbNewLine & vbNewLine _
                    & "Subjects Allocated to Staff: " & FindRecords("Select  distinct subjects.subject from (staff inner join staffsubjects on staff.stffcode = staffsubjects.stffcode) inner join subjects on staffsubjects.subject=subjects.subject", dcSchool)

        ' The same two queries run again here. If either count is zero, the group is highlighted
        ' so the missing step stands out.
        If FindRecords("Select  distinct staff.stffcode from (staff inner join staffsubjects on staff.stffcode = staffsubjects.stffcode) inner join subjects on staffsubjects.subject=subjects.subject", dcSchool) = 0 Or FindRecords("Select  distinct subjects.subject from (staff inner join staffsubjects on staff.stffcode = staffsubjects.stffcode) inner join subjects on staffsubjects.subject=subjects.subject", dcSchool) = 0 Then
            gbStaffSubjects.BackColor = Color.LightSteelBlue
            lblStaffSubjects.ForeColor = Color.Red
        Else
            gbStaffSubjects.BackColor = SystemColors.Control
            lblStaffSubjects.ForeColor = Color.Black
        End If

    End Sub
    Private Sub LoadBlockStats()
        ' Only blocks with byear below 99 count as created blocks.
        lblBlocks.Text = "Blocks Created: " & FindRecords("Select  distinct blocksid from Blocks where byear<99", dcSchool) & vbNewLine & vbNewLine _
                    & "SuperBlocks Created: " & FindRecords("Select  distinct Superblocksid from SuperBlocks", dcSchool)
        ' Highlighting depends only on the block count; having no superblocks does not trigger it.
        If FindRecords("Select  distinct blocksid from Blocks where byear<99", dcSchool) = 0 Then
            gbBlocks.BackColor = Color.LightSteelBlue
            lblBlocks.ForeColor = Color.Red
        Else
            gbBlocks.BackColor = SystemColors.Control
            lblBlocks.ForeColor = Color.Black
        End If
    End Sub
    Private Sub butRemovePattern_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butRemovePattern.Click

        ' At least one pattern must remain, so removing the only pattern is refused.
        If lstDays.Items.Count = 0 Then Exit Sub
        If lstDays.Items.Count = 1 Then
            MsgBox("This is your last lesson pattern. Cannot remove", , "Warning")
            Exit Sub
        End If
        ' plist maps list positions to LessonPatternID values, so it must stay in step with
        ' lstDays.
        Dim currpatternid As Integer = plist(lstDays.SelectedIndex)
        ' The default button is No, so pressing Enter cancels.
        If MsgBox("Are you sure you wish to remove day pattern " & lstDays.Text, MsgBoxStyle.Critical Or vbYesNo Or vbDefaultButton2, "Day Pattern Removal") = MsgBoxResult.Yes Then
            If FindRecords("SeLEct * from DAys where LessonPatternID=" & currpatternid, dcSchool) > 0 Then
                ' Days that use the pattern are moved to the lowest other pattern ID (the first
                ' row of the ordered lookup) before the pattern is deleted, so no day is left
                ' pointing at a deleted pattern.
                Dim ID As Integer = CInt(LookUpInfo("SeLEct LessonPatternID from lessonpattern where not LessonPatternID =" & currpatternid & " Order by LessonPatternID ", 0, 0, dcSchool))
                ExecuteQuery("update days set LessonPatternID=" & ID & "  where LessonPatternID=" & currpatternid, dcSchool, False)
            End If
            ' The pattern's lessons are deleted before the pattern row itself.
            ExecuteQuery("Delete  from Lessons where patternid=" & currpatternid, dcSchool, False)
            ExecuteQuery("Delete  from lessonpattern where lessonpatternid=" & currpatternid, dcSchool, False)
            LoadDayPatterns()
            LoadDayGrid()
        End If


    End Sub
    Private Sub butRenameDayPattern_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butRenameDayPattern.Click
        Dim currpatternid As Integer = plist(lstDays.SelectedIndex)
        ' InputBox returns an empty string on cancel, and the check below treats that the same as
        ' a blank name.
        Dim s As String = InputBox("Change Name and Press OK", "Rename Day Pattern", CStr(lstDays.Text))
        If s > "" Then
            ExecuteQuery("Update lessonpattern set PatternDescription = " & ToSqLTextOLE(s, "String") & " where lessonpatternID= " & currpatternid, dcSchool, False)
            LoadDayPatterns()
            LoadDayGrid()
            ' Reselects the renamed pattern after the reload by its new text.
            Me.lstDays.Text = s
        End If
    End Sub
    Private Sub butEqual_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butEqual.Click
        EqualiseLessons()
    End Sub
    ''' <summary>
    ''' Spreads the lessons between each pair of break rows evenly across the time between the
    ''' breaks. Lessons before the first break or after the last break are not changed. No value is
    ''' ever assigned, so the function returns False.
    ''' </summary>
    Private Function EqualiseLessons() As Boolean
        Dim StartPeriod As Integer = -1
        Dim EndPeriod As Integer = 0
        Dim EndTime As Date = Nothing
        Dim StartTime As Date = Nothing
        Dim LessonLength As Integer
        Dim TotalSlots As Integer
        For Each dr As DataGridViewRow In dgvDayPattern.Rows
            ' Each break row closes the span opened by the previous break and then opens the next
            ' span.
            If dr.Cells("BreakPeriod").Value Then
                If StartPeriod = -1 Then
                    StartPeriod = dr.Index
                Else
                    EndPeriod = dr.Index
                    If EndPeriod - StartPeriod > 1 Then
                        ' Despite their names, EndTime is where the span begins and StartTime is
                        ' where it ends. In continuous mode the span runs from the first break's
                        ' finish to the next break's start. Otherwise it runs from the first
                        ' lesson's start to the last lesson's finish.
                        If chkContinuous.Checked Then
                            EndTime = dgvDayPattern.Rows(StartPeriod).Cells("tFinish").Value
                            StartTime = dgvDayPattern.Rows(EndPeriod).Cells("tStart").Value
                        Else
                            EndTime = dgvDayPattern.Rows(StartPeriod + 1).Cells("tStart").Value
                            StartTime = dgvDayPattern.Rows(EndPeriod - 1).Cells("tFinish").Value
                        End If
                        TotalSlots = EndPeriod - StartPeriod - 1
                        ' Floor division can leave minutes over after the last lesson. Example:
                        ' 10:45 to 12:45 over 3 slots gives 40 minutes each (10:45-11:25,
                        ' 11:25-12:05, 12:05-12:45); 100 minutes over 3 slots gives 33 each,
                        ' ending 1 minute early.
                        LessonLength = CInt(Math.Floor(StartTime.Subtract(EndTime).TotalMinutes / TotalSlots))
                        For i As Integer = 1 To TotalSlots
                            dgvDayPattern.Rows(StartPeriod + i).Cells("tStart").Value = Format(DateAdd(DateInterval.Minute, LessonLength * (i - 1), EndTime), "HH:mm")
                            ' Calling the validation handler for columns 3 (start) and 4 (finish)
                            ' applies each new time as if the user had typed it.
                            dgvDayPattern_CellValidated(Me, New DataGridViewCellEventArgs(3, StartPeriod + i))
                            dgvDayPattern.Rows(StartPeriod + i).Cells("tFinish").Value = Format(DateAdd(DateInterval.Minute, LessonLength * (i), EndTime), "HH:mm")
                            dgvDayPattern_CellValidated(Me, New DataGridViewCellEventArgs(4, StartPeriod + i))
                        Next
                    End If
                    StartPeriod = EndPeriod
                    EndPeriod = 0
                End If
            End If
        Next
        ' Reloads the grid for the current pattern so it shows the saved values.
        lstDays_SelectedIndexChanged(Me, New EventArgs)
    End Function
    Private Sub butSync_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butSync.Click
        RenameLessons()
    End Sub
    ''' <summary>
    ''' Numbers non-break rows in order as "Lesson n" with code "Ln". Break rows keep their names
    ''' and do not use up a number. It also never assigns a return value.
    ''' </summary>
    Private Function RenameLessons() As Boolean
        Dim lesscount As Integer = 1
        For Each dr As DataGridViewRow In dgvDayPattern.Rows
            If Not dr.Cells("BreakPeriod").Value Then
                dr.Cells("Description").Value = "Lesson " & lesscount
                ' Columns 1 and 2 are the description and code; validating them applies the new
                ' values.
                dgvDayPattern_CellValidated(Me, New DataGridViewCellEventArgs(1, dr.Index))

                dr.Cells("Code").Value = "L" & lesscount
                dgvDayPattern_CellValidated(Me, New DataGridViewCellEventArgs(2, dr.Index))

                lesscount += 1
            End If
        Next
        lstDays_SelectedIndexChanged(Me, New EventArgs)
    End Function
    Private Sub chkContinuous_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkContinuous.CheckedChanged
        ' Runs only when the box is ticked; unticking leaves times as they are.
        If chkContinuous.Checked Then ContinuousLessons()
    End Sub
    ''' <summary>
    ''' Sets each row's start time to the previous row's finish time. The first row and all finish
    ''' times are unchanged, so lesson lengths can shift. Like the other helpers, it never assigns a
    ''' return value.
    ''' </summary>
    Private Function ContinuousLessons() As Boolean
        With dgvDayPattern
            For i As Integer = 1 To .Rows.Count - 1
                With .Rows(i)
                    .Cells("tStart").Value = dgvDayPattern.Rows(i - 1).Cells("tFinish").Value
                    ' Column 3 is the start time; validating it applies the copied value.
                    dgvDayPattern_CellValidated(Me, New DataGridViewCellEventArgs(3, i))
                End With
            Next
        End With
        lstDays_SelectedIndexChanged(Me, New EventArgs)
    End Function
End Class
