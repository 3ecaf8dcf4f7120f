' Fills this setup form's grids from the school database through dcSchool: one day's lesson
' pattern, the subject, week and house colour lists, and the timetable dates. The three colour
' grids share one layout, built once and then refilled: a read-only name cell tinted with the
' stored back and font colours, plus a "Selected" checkbox column. One click handler serves all
' six colour buttons. It finds the grid, table and key column from the button's name, starts a
' colour dialog from the checked rows' current colour, writes the choice to every checked row, and
' calls the matching Fill method to redraw. UpdateColourButtons enables and labels a grid's two
' buttons according to how many rows are checked.
Partial Public Class frmSetupBasics
    Inherits SAForm

#Region "Timetable patterns"


    Private Sub lstDays_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstDays.SelectedIndexChanged
        ' SelectedIndex is -1 when nothing is selected, for example while the list is being
        ' cleared, and plist could not be indexed then.
        If lstDays.SelectedIndex = -1 Then Exit Sub

        With dgvDayPattern
            Dim dtPattern As DataTable
            Dim colnew As DataGridViewCheckBoxColumn
            Dim sTotTime As TimeSpan
            Dim TotMins, k, iStyle As Integer

            .Columns.Clear()
            ' plist runs parallel to lstDays, so the list position gives the pattern id. The id is
            ' kept in CurrentPattern for other code on the form.
            CurrentPattern = plist(lstDays.SelectedIndex)
            ' Ordering by tstart makes the first row the earliest start and the last row the
            ' latest finish, which the total span below relies on.
            dtPattern = Database.GetDatabaseTable("Select lessons.* from lessons where patternid = " & CurrentPattern & " order by tstart", dcSchool)
            If dtPattern.Rows.Count > 0 Then
                .Columns.Add("ID", "LessonsID")
                .Columns("ID").Visible = False
                .Columns.Add("Description", "Description")
                .Columns.Add("Code", "Short Name")
                .Columns.Add("tStart", "Start Time")
                .Columns.Add("tFinish", "Finish Time")
                colnew = New DataGridViewCheckBoxColumn
                colnew.HeaderText = "Teaching Period?"
                colnew.Name = "TeachingPeriod"
                .Columns.Add(colnew)
                colnew = New DataGridViewCheckBoxColumn
                colnew.HeaderText = "Break?"
                colnew.Name = "BreakPeriod"
                .Columns.Add(colnew)
                .Columns.Add("DaySession", "Session")
                ' Programmatic sort mode stops a header click from re-sorting the rows, so they
                ' stay in time order to match the height layout.
                For Each col As DataGridViewColumn In dgvDayPattern.Columns
                    col.SortMode = DataGridViewColumnSortMode.Programmatic
                Next
                ' Adds one blank row per lesson; the loop then fills them by index k, which
                ' matches the DataTable row index.
                .Rows.Add(dtPattern.Rows.Count)
                ' The day's span runs from the first lesson's start to the last lesson's finish,
                ' so any gaps between lessons count toward it.
                sTotTime = dtPattern.Rows(dtPattern.Rows.Count - 1).Item("tFinish") - dtPattern.Rows(0).Item("tstart")
                TotMins = sTotTime.TotalMinutes
                iStyle = 0
                For k = 0 To dtPattern.Rows.Count - 1
                    ' Each row gets a share of 95% of the grid height in proportion to its length,
                    ' with a 20-pixel minimum. For example, with a 400-pixel grid and a 360-minute
                    ' day, a 60-minute lesson gets 0.95*400*60/360 = 63.3, stored as 63. A
                    ' 15-minute break computes to 15.8, so it is raised to 20.
                    If 0.95 * .Height * CType(dtPattern.Rows(k).Item("tFinish") - dtPattern.Rows(k).Item("tstart"), TimeSpan).TotalMinutes / (TotMins) < 20 Then
                        .Rows(k).Height = 20
                    Else
                        .Rows(k).Height = 0.95 * .Height * CType(dtPattern.Rows(k).Item("tFinish") - dtPattern.Rows(k).Item("tstart"), TimeSpan).TotalMinutes / (TotMins)
                    End If
                    .Rows(k).Cells("ID").Value = dtPattern.Rows(k).Item("LessonsID")
                    .Rows(k).Cells("Description").Value = dtPattern.Rows(k).Item("Description")
                    .Rows(k).Cells("Code").Value = dtPattern.Rows(k).Item("Code")
                    ' Times show as 24-hour hours and minutes, and the date part of the stored
                    ' value is dropped.
                    .Rows(k).Cells("tStart").Value = Format(dtPattern.Rows(k).Item("tStart"), "HH:mm")
                    .Rows(k).Cells("tFinish").Value = Format(dtPattern.Rows(k).Item("tFinish"), "HH:mm")
                    .Rows(k).Cells("TeachingPeriod").Value = dtPattern.Rows(k).Item("TeachingPeriod")
                    .Rows(k).Cells("BreakPeriod").Value = dtPattern.Rows(k).Item("BreakPeriod")
                    .Rows(k).Cells("DaySession").Value = dtPattern.Rows(k).Item("DaySession")
                    ' Breaks get their own style and do not advance iStyle. Lessons on either side
                    ' of a break therefore keep alternating as if the break were absent.
                    If dtPattern.Rows(k).Item("BreakPeriod") Then
                        .Rows(k).DefaultCellStyle = stBreaks
                    Else
                        ' iStyle flips between 0 and 1 on each lesson. The first lesson sets it to
                        ' 1 and so takes stLessonsAlternate.
                        iStyle = 1 - iStyle
                        .Rows(k).DefaultCellStyle = IIf(iStyle = 0, stLessons, stLessonsAlternate)
                    End If
                Next
                .Visible = True
            Else
                ' A pattern with no lessons hides the grid and leaves it with no columns.
                .Visible = False
            End If
        End With
    End Sub
#End Region


#Region "Subjects & Priorities "
    ''' <summary>
    ''' Any change to the sort order radio buttons or the teaching-subjects filter rebuilds the
    ''' subject list.
    ''' </summary>
    Private Sub rbPriority_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbPriority.CheckedChanged, chkTeachingSubjects.CheckedChanged, rbName.CheckedChanged
        FillSubjectColours()
    End Sub

    Private Sub FillSubjectColours()
        'Display subjects in list for assigning priorities and colours.
        Dim dtPriority As DataTable
        Dim colnew As DataGridViewCheckBoxColumn
        Dim row As Integer

        With dgvSubjectColour
            .Visible = False
            .RowHeadersVisible = False
            ' Columns are created only on the first call. Later calls just drop the rows, which
            ' also clears every "Selected" tick.
            If .Columns.Count > 0 Then
                .Rows.Clear()
            Else
                .Columns.Clear()
                .Columns.Add("Subject", "Subjects")
                .Columns(0).Width = 180
                colnew = New DataGridViewCheckBoxColumn
                colnew.HeaderText = "Selected"
                colnew.Name = "Selected"
                colnew.Width = "60"
                .Columns.Add(colnew)
            End If
            ' The checkbox limits the list to rows with AcademicSubject true, and rbName picks
            ' ordering by name or by priority.
            dtPriority = Database.GetDatabaseTable("Select * from subjects " & IIf(chkTeachingSubjects.Checked, " WHERE AcademicSubject=true ", "") & " order by " & IIf(rbName.Checked, " Subject", " Priority"), dcSchool)

            If dtPriority.Rows.Count > 0 Then
                For row = 0 To dtPriority.Rows.Count - 1
                    .Rows.Add()
                    .Rows(row).Cells(0).Value = dtPriority.Rows(row).Item("Subject") & ""
                    ' Val of a null or empty field is 0, which counts as False. A stored colour of
                    ' zero is therefore shown with the control defaults, just like a missing one.
                    If Val(dtPriority.Rows(row).Item("BackColour") & "") Then
                        .Rows(row).Cells(0).Style.BackColor = Color.FromArgb(dtPriority.Rows(row).Item("BackColour"))
                    Else
                        .Rows(row).Cells(0).Style.BackColor = System.Windows.Forms.Control.DefaultBackColor
                    End If
                    If Val(dtPriority.Rows(row).Item("FontColour") & "") Then
                        .Rows(row).Cells(0).Style.ForeColor = Color.FromArgb(dtPriority.Rows(row).Item("fontColour"))
                    Else
                        .Rows(row).Cells(0).Style.ForeColor = System.Windows.Forms.Control.DefaultForeColor
                    End If

                Next
                .Columns(0).ReadOnly = True

                ' This runs only when at least one row exists. The grid stays hidden when the
                ' query returns nothing.
                .CurrentCell = .Rows(0).Cells(1)
                .Visible = True
            End If
        End With
    End Sub
#End Region

#Region "Weeks"
    ''' <summary>
    ''' Same pattern as the subject list. The difference is a hidden WeeksID column at index 0,
    ''' which pushes the week code to index 1.
    ''' </summary>
    Private Sub FillWeeksColours()
        Dim dtWeeksColour As DataTable
        Dim colnew As DataGridViewCheckBoxColumn
        Dim row As Integer

        With dgvWeeksColour
            .Visible = False
            .RowHeadersVisible = False
            If .Columns.Count > 0 Then
                .Rows.Clear()
            Else
                .Columns.Clear()
                .Columns.Add("WeeksID", "WeeksID")
                .Columns(0).Visible = False
                .Columns.Add("Weeks", "Weeks")
                .Columns(1).Width = 180
                colnew = New DataGridViewCheckBoxColumn
                colnew.HeaderText = "Selected"
                colnew.Name = "Selected"
                colnew.Width = "60"
                .Columns.Add(colnew)
            End If
            dtWeeksColour = Database.GetDatabaseTable("Select * from Weeks  order by weekcode", dcSchool)
            If dtWeeksColour.Rows.Count > 0 Then

                For row = 0 To dtWeeksColour.Rows.Count - 1
                    .Rows.Add()
                    .Rows(row).Cells(0).Value = dtWeeksColour.Rows(row).Item("WeeksID") & ""
                    ' The visible week code sits in cell 1. The colour handler therefore reads
                    ' cell 1 (iName = 1) as the key for weeks.
                    .Rows(row).Cells(1).Value = dtWeeksColour.Rows(row).Item("Weekcode") & ""

                    If Val(dtWeeksColour.Rows(row).Item("BackColour") & "") Then
                        .Rows(row).Cells(1).Style.BackColor = Color.FromArgb(dtWeeksColour.Rows(row).Item("BackColour"))
                    Else
                        .Rows(row).Cells(1).Style.BackColor = System.Windows.Forms.Control.DefaultBackColor
                    End If
                    If Val(dtWeeksColour.Rows(row).Item("FontColour") & "") Then
                        .Rows(row).Cells(1).Style.ForeColor = Color.FromArgb(dtWeeksColour.Rows(row).Item("fontColour"))
                    Else
                        .Rows(row).Cells(1).Style.ForeColor = System.Windows.Forms.Control.DefaultForeColor
                    End If
                Next
                .Columns(0).ReadOnly = True
                .Columns(1).ReadOnly = True
                .CurrentCell = .Rows(0).Cells(1)
                .Visible = True
            End If
        End With
        ' Also fills the separate dgvWeeks grid from the same table, with its id column hidden.
        Database.FillTable(dgvWeeks, "Select WeeksID,WeekCode,WeekOrder from Weeks order by weekcode", dcSchool)
        dgvWeeks.Columns(0).Visible = False
    End Sub
#End Region

#Region "Timetable Dates set-up"
    Private Sub FillTimetableDates()
        Dim dtDates As DataTable
        Dim iCell As DataGridViewTextBoxColumn
        Dim bAM As DataGridViewCheckBoxColumn
        Dim irow As Integer
        With dgvTimetableDates
            ' Layout is suspended while every column and row is rebuilt, and resumed with a forced
            ' layout at the end.
            .SuspendLayout()
            .Columns.Clear()
            iCell = New DataGridViewTextBoxColumn()
            iCell.Name = "SchoolDate"
            iCell.HeaderText = "School Date"
            .Columns.Add(iCell)
            iCell = New DataGridViewTextBoxColumn()
            iCell.Name = "Day"
            iCell.HeaderText = "Day"
            .Columns.Add(iCell)
            iCell = New DataGridViewTextBoxColumn()
            iCell.Name = "Week"
            iCell.HeaderText = "Week"
            .Columns.Add(iCell)
            bAM = New DataGridViewCheckBoxColumn
            bAM.Name = "AM"
            bAM.HeaderText = "AM Session"
            .Columns.Add(bAM)
            bAM = New DataGridViewCheckBoxColumn
            bAM.Name = "PM"
            bAM.HeaderText = "PM Session"
            .Columns.Add(bAM)

            ' Each date is joined separately to its AM row and its PM row, so a date with both
            ' sessions comes back as one row carrying both values. DISTINCT collapses the
            ' duplicates produced by the base table's one row per session.
            dtDates = Database.GetDatabaseTable("SELECT DISTINCT TimetableDates.SchoolDate,Days.day,days.Week, TimetableDates_1.Sessions AS [AMSession], " & _
"TimetableDates_2.Sessions AS [PMSession] FROM ((TimetableDates inner join days on TimetableDates.DayID = Days.dayid) LEFT JOIN (Select * From timetabledates where sessions='AM') AS TimetableDates_1 ON TimetableDates.SchoolDate = TimetableDates_1.SchoolDate) " & _
"LEFT JOIN (Select * from  Timetabledates where sessions='PM') AS TimetableDates_2 ON TimetableDates.SchoolDate = TimetableDates_2.SchoolDate WHERE (((TimetableDates_1.Sessions)='AM' Or (TimetableDates_1.Sessions) Is Null) AND " & _
"((TimetableDates_2.Sessions)='PM' Or (TimetableDates_2.Sessions) Is Null))", dcSchool)
            If dtDates IsNot Nothing And dtDates.Rows.Count > 0 Then
                pbTimetableDates.Maximum = dtDates.Rows.Count
                .Rows.Add(dtDates.Rows.Count)
                For irow = 0 To dtDates.Rows.Count - 1
                    ' Dates are shown in the system short-date format.
                    .Rows(irow).Cells("SchoolDate").Value = FormatDateTime(dtDates.Rows(irow)("SchoolDate"), DateFormat.ShortDate)
                    .Rows(irow).Cells("Day").Value = dtDates.Rows(irow)("Day")
                    .Rows(irow).Cells("Week").Value = dtDates.Rows(irow)("Week")
                    ' A null session joined with "" becomes "", so a missing session shows as
                    ' unticked and only the exact text "AM" or "PM" ticks the box.
                    .Rows(irow).Cells("AM").Value = (dtDates.Rows(irow)("AMSession") & "" = "AM")
                    .Rows(irow).Cells("PM").Value = (dtDates.Rows(irow)("PMSession") & "" = "PM")
                    ' The bar reaches Maximum - 1 at most and is reset to 0 once loading finishes.
                    pbTimetableDates.Value = irow
                Next
            End If
            .ResumeLayout(True)
        End With
        ' Start weeks are listed in WeekOrder, not in the code order used by the weeks grids.
        Database.FillListControl(cmbStartWeek, "Select  weekcode from weeks order by weekorder", dcSchool, 0, New String() {})
        If cmbStartWeek.Items.Count > 0 Then cmbStartWeek.SelectedIndex = 0
        ' cmbTerm must already hold at least one item, or setting index 0 throws.
        cmbTerm.SelectedIndex = 0
        pbTimetableDates.Value = 0

    End Sub


#End Region

#Region "House Colours"
    ''' <summary>
    ''' Same build-once, refill-rows pattern as the subject list, keyed by House name in cell 0.
    ''' </summary>
    Private Sub FillHousesColours()
        Dim dtHouseColour As DataTable
        Dim colnew As DataGridViewCheckBoxColumn
        Dim row As Integer

        With dgvHouseColour
            .Visible = False
            .RowHeadersVisible = False
            If .Columns.Count > 0 Then
                .Rows.Clear()
            Else
                .Columns.Clear()
                .Columns.Add("Houses", "Houses")
                .Columns(0).Width = 180
                colnew = New DataGridViewCheckBoxColumn
                colnew.HeaderText = "Selected"
                colnew.Name = "Selected"
                colnew.Width = "60"
                .Columns.Add(colnew)
            End If
            dtHouseColour = Database.GetDatabaseTable("Select * from Houses  order by House", dcSchool)
            If dtHouseColour.Rows.Count > 0 Then

                For row = 0 To dtHouseColour.Rows.Count - 1
                    .Rows.Add()
                    .Rows(row).Cells(0).Value = dtHouseColour.Rows(row).Item("House") & ""
                    If Val(dtHouseColour.Rows(row).Item("BackColour") & "") Then
                        .Rows(row).Cells(0).Style.BackColor = Color.FromArgb(dtHouseColour.Rows(row).Item("BackColour"))
                    Else
                        .Rows(row).Cells(0).Style.BackColor = System.Windows.Forms.Control.DefaultBackColor
                    End If
                    If Val(dtHouseColour.Rows(row).Item("FontColour") & "") Then
                        .Rows(row).Cells(0).Style.ForeColor = Color.FromArgb(dtHouseColour.Rows(row).Item("fontColour"))
                    Else
                        .Rows(row).Cells(0).Style.ForeColor = System.Windows.Forms.Control.DefaultForeColor
                    End If
                Next
                .Columns(0).ReadOnly = True

                .CurrentCell = .Rows(0).Cells(1)
                .Visible = True
            End If
        End With
    End Sub
#End Region

#Region "colours"


    Private Sub butBackColourChange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butSubjectsFontColourChange.Click, butHousesBackColourChange.Click, butSubjectsBackColourChange.Click, butWeeksBackColourChange.Click, butWeeksFontColourChange.Click, butHousesFontColourChange.Click
        Dim x As DataGridView
        Dim TheColour As New Color
        Dim dgObject As ColorDialog
        Dim r As DataGridViewRow
        Dim newColour As DataGridViewRow
        Dim col, colname As String
        Dim sColour As String
        Dim iName As Integer
        sColour = ""
        ' The button's name chooses the grid, the key column (col), the table (colname) and which
        ' cell holds the key (iName). iName stays 0 except for weeks, where the key is in cell 1.
        Select Case sender.name
            Case "butSubjectsFontColourChange", "butSubjectsBackColourChange"
                x = dgvSubjectColour
                col = "Subject"
                colname = "Subjects"
            Case "butWeeksFontColourChange", "butWeeksBackColourChange"
                x = dgvWeeksColour
                col = "Weekcode"
                colname = "Weeks"
                iName = 1
            Case "butHousesFontColourChange", "butHousesBackColourChange"
                x = dgvHouseColour
                col = "House"
                colname = "Houses"
            Case Else
                x = dgvSubjectColour
                col = "Subject"
                colname = "Subjects"
        End Select

        ' Finds a starting colour for the dialog. A new Color has ARGB 0, which stands for "not
        ' yet set", so the first checked row with a non-zero colour sets it.
        For Each r In x.Rows
            If CType(r.Cells("Selected"), DataGridViewCheckBoxCell).Value Then
                ' "Back" or "Font" in the button name picks the BackColour or FontColour column of
                ' the table.
                sColour = LookUpInfo("Select " & IIf(sender.name.ToString.Contains("Back"), "Back", "Font") & "colour from " & colname & " where " & col & "= " & Database.ToSqLTextOLE(r.Cells(iName).Value, "String"), 0, 0, dcSchool) & ""
                If TheColour.ToArgb = 0 Then
                    If Val(sColour) Then TheColour = (Color.FromArgb(Val(sColour)))
                Else
                    ' A later checked row whose colour differs, including one with no stored
                    ' colour (which reads as 0), makes the dialog open on black. Scanning then
                    ' stops. For example, two checked subjects that are both red open on red,
                    ' while red and blue open on black.
                    If TheColour = Color.FromArgb(Val(sColour)) Or TheColour.ToArgb = 0 Then
                    Else
                        TheColour = Color.Black
                        Exit For
                    End If
                End If
            End If

        Next
        dgObject = New ColorDialog
        dgObject.Color = TheColour
        dgObject.FullOpen = True
        If dgObject.ShowDialog() = Windows.Forms.DialogResult.OK Then
            For Each newColour In x.Rows
                ' The chosen ARGB value is written as text to the matching colour column of every
                ' checked row, looked up by the key cell.
                If newColour.Cells("Selected").Value Then Database.ExecuteQuery("Update " & colname & " set  " & IIf(sender.name.ToString.Contains("Back"), "Back", "Font") & "colour= " & Database.ToSqLTextOLE(dgObject.Color.ToArgb, "String") & "  where " & col & "= " & Database.ToSqLTextOLE(newColour.Cells(iName).Value, "String"), dcSchool, False)
            Next
            ' Refilling reloads the colours from the database and leaves every row unticked.
            Select Case sender.name
                Case "butSubjectsFontColourChange", "butSubjectsBackColourChange"
                    FillSubjectColours()
                Case "butWeeksFontColourChange", "butWeeksBackColourChange"
                    FillWeeksColours()
                Case "butHousesFontColourChange", "butHousesBackColourChange"
                    FillHousesColours()
                Case Else
                    FillSubjectColours()
            End Select
        End If

    End Sub
    ''' <summary>
    ''' Works out which pair of buttons belongs to the grid, falling back to the subject buttons for
    ''' any other grid name.
    ''' </summary>
    Private Sub UpdateColourButtons(ByVal x As DataGridView)
        With x
            Dim NoOfRows As Integer
            Dim WhatOnf_Back, WhatOnf_font As String
            Dim btnBack, btnFont As Button
            WhatOnf_Back = ""
            WhatOnf_font = ""
            Select Case x.Name
                Case "dgvHouseColour"
                    btnBack = butHousesBackColourChange
                    btnFont = butHousesFontColourChange
                Case "dgvSubjectColour"
                    btnBack = butSubjectsBackColourChange
                    btnFont = butSubjectsFontColourChange
                Case "dgvWeeksColour"
                    btnBack = butWeeksBackColourChange
                    btnFont = butWeeksFontColourChange
                Case Else
                    btnBack = butSubjectsBackColourChange
                    btnFont = butSubjectsFontColourChange
            End Select
            Dim r As DataGridViewRow
            For Each r In x.Rows
                ' True converts to -1 in Visual Basic, so subtracting a True comparison adds one.
                ' Unticked cells add nothing, which leaves NoOfRows as the count of checked rows.
                NoOfRows = NoOfRows - (CType(r.Cells("Selected"), DataGridViewCheckBoxCell).Value = True)
            Next
            ' No checked rows disables both buttons. One or more enables them, and for more than
            ' one the count goes into the label, for example "Change 3 Back Colours".
            Select Case NoOfRows
                Case 0
                    btnBack.Enabled = False
                    btnFont.Enabled = False
                    btnBack.Text = "Change Back Colour"
                    btnFont.Text = "Change Font Colour"
                Case 1
                    btnBack.Enabled = True
                    btnFont.Enabled = True
                    btnBack.Text = "Change " & WhatOnf_Back & " Back Colour"
                    btnFont.Text = "Change " & WhatOnf_font & " Font Colour"
                Case Else
                    btnBack.Enabled = True
                    btnFont.Enabled = True
                    btnBack.Text = "Change " & NoOfRows & " Back Colours"
                    btnFont.Text = "Change " & NoOfRows & " Font Colours"
            End Select
        End With
    End Sub

#End Region

End Class
