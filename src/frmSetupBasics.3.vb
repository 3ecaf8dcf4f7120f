' Drives the school setup form: choosing an LA code and school from SchoolList, recording file
' paths in currentschool, and managing day patterns. A day pattern is a LessonPattern row with its
' generated Lessons rows, and each day is assigned to one pattern. plist is shared state:
' LoadDayPatterns fills it in step with lstDays, and the rename and remove handlers turn the
' selected index into a pattern ID through it. After any change to the patterns, LoadDayPatterns
' runs before LoadDayGrid, so the list, plist and the grid's per-pattern columns all reflect the
' same LessonPattern rows.
Partial Public Class frmSetupBasics
    Inherits SAForm


    ''' <summary>
    ''' Only the direct children of each tab page are switched, and nested controls follow their
    ''' container's Enabled state. When chkLocked is ticked at load, every tab's contents become
    ''' read-only.
    ''' </summary>
    Private Sub frmSetupBasics_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        For Each tp As TabPage In tbSetup.TabPages
            For Each c As Control In tp.Controls
                c.Enabled = Not chkLocked.Checked
            Next
        Next
        DPCount = 0
        Me.WindowState = FormWindowState.Maximized
        dgvDayPattern.DefaultCellStyle = stLessons
        dgvDayPattern.AlternatingRowsDefaultCellStyle = stLessonsAlternate


    End Sub

    ''' <summary>
    ''' "Independent" replaces the school list with that single entry. The placeholder prompt leaves
    ''' the list alone. Any other value is placed unquoted in the SQL as the LEA to match, and the
    ''' first list item is then shown.
    ''' </summary>
    Private Sub cmbLA_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbLA.SelectedIndexChanged
        If cmbLA.Text = "Independent" Then
            cmbSchool.Items.Clear()
            cmbSchool.Items.Add("Independent")
            cmbSchool.Text = "Independent"
        ElseIf cmbLA.Text <> "[Choose an LA code]" Then
            FillListControl(cmbSchool, "Select Distinct Estab from SchoolList where LEA = " & cmbLA.Text & " order by Estab", dcSchool, 0, "[Choose a school number]")
            cmbSchool.Text = cmbSchool.Items(0)
        End If

    End Sub

    ''' <summary>
    ''' Both radio buttons share this handler, and the branch depends on which button raised the
    ''' event, not on its Checked value. Switching between them raises it once for each button.
    ''' </summary>
    Private Sub optState_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optPrivate.CheckedChanged, optState.CheckedChanged
        If sender Is optState Then
            SetupLists()

        Else

            cmbLA.Items.Clear()
            cmbLA.Items.Add("Independent")
            cmbLA.Text = "Independent"
        End If
    End Sub

    ''' <summary>
    ''' The years list holds "N" followed by 1 to 13, fourteen entries in all.
    ''' </summary>
    Private Sub SetupLists()
        FillListControl(cmbLA, "Select Distinct LEA from SchoolList order by LEA", dcSchool, 0, "[Choose an LA code]")
        cmbLA.Text = cmbLA.Items(0)
        lstYears.Items.Clear()
        lstYears.Items.Add("N")
        For count As Integer = 1 To 13
            lstYears.Items.Add(count)
        Next
    End Sub

    ''' <summary>
    ''' Each of the seven text boxes names its SchoolList column in its Tag. The matching row's
    ''' value for that column is copied into the box. For Independent, or when no table comes back,
    ''' all seven boxes are blanked.
    ''' </summary>
    Private Sub cmbSchool_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSchool.SelectedIndexChanged
        If cmbSchool.Text = "[Choose a school number]" Then
            Exit Sub
        End If
        Dim dt As DataTable = Nothing
        If cmbSchool.Text <> "Independent" Then dt = GetDatabaseTable("Select * from SchoolList where LEA= " & cmbLA.Text & " AND Estab = " & cmbSchool.Text, dcSchool)
        If cmbSchool.Text = "Independent" Or dt Is Nothing Then
            ' Controls are found by name, so gbSchool must contain txtSchool1 to txtSchool7.
            For count As Integer = 1 To 7
                gbSchool.Controls("txtSchool" & count).Text = ""
            Next
        Else


            For count As Integer = 1 To 7
                gbSchool.Controls("txtSchool" & count).Text = dt.Rows(0).Item(gbSchool.Controls("txtSchool" & count).Tag).ToString & ""
            Next
        End If


    End Sub


    ''' <summary>
    ''' plist turns the list position into the LessonPattern ID. Cancelling the InputBox returns an
    ''' empty string, which fails the &gt; "" test, so nothing is changed.
    ''' </summary>
    Private Sub butRenameDayPattern_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butRenameDayPattern.Click
        Dim id As Integer = plist(lstDays.SelectedIndex)
        Dim newname As String = InputBox("Change Name and Press OK", "Rename Day Pattern", lstDays.Text)
        If newname > "" Then
            ExecuteQuery("Update lessonpattern set PatternDescription = " & ToSqLTextOLE(newname, "String") & " where lessonpatternID= " & id, dcSchool, False)

            LoadDayPatterns()
            LoadDayGrid()
            ' The reload resets the selection to the first pattern, so this puts it back on the
            ' renamed entry.
            lstDays.Text = newname
        End If
    End Sub


    Private Sub hsDays_Validated(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub


    ''' <summary>
    ''' Columns 0 to 2 are fixed: a hidden DaysID, then Day and DayID. Day and DayID are frozen so
    ''' they stay visible while scrolling. From column 3 onward there is one checkbox column per
    ''' pattern, and the column Name holds that pattern's ID. The inner join leaves out any day
    ''' whose pattern row is missing.
    ''' </summary>
    Private Sub LoadDayGrid()
        dgvDays.Columns.Clear()
        dgvDays.Columns.Add("DaysID", "DaysID")
        dgvDays.Columns("DaysID").Visible = False
        dgvDays.Columns.Add("Day", "Day")
        dgvDays.Columns.Add("DayID", "DayID")
        dgvDays.Columns("Day").Frozen = True
        dgvDays.Columns("DayID").Frozen = True
        Dim cbx As New DataGridViewCheckBoxColumn

        Dim dt As DataTable = GetDatabaseTable("Select * from LessonPattern order by LessonPatternID", dcSchool)
        For Each dr As DataRow In dt.Rows
            ' Each pattern column is a clone of one blank checkbox template.
            Dim mbx As DataGridViewCheckBoxColumn = cbx.Clone
            mbx.Name = dr.Item("LessonPatternID")
            mbx.HeaderText = dr.Item("PatternDescription")
            dgvDays.Columns.Add(mbx)
        Next
        dt = GetDatabaseTable("Select days.*,lessonpattern.*,days.lessonpatternid as DayPatternID from days inner join lessonpattern on days.lessonpatternid = lessonpattern.lessonpatternid order by dayid", dcSchool)
        For counter = 0 To dt.Rows.Count - 1
            dgvDays.Rows.Add()
            dgvDays.Rows(counter).Cells("DaysID").Value = dt.Rows(counter).Item("DaysID")
            ' The shown label joins day and week, for example "Monday" and "A" become "Monday A".
            dgvDays.Rows(counter).Cells("Day").Value = dt.Rows(counter).Item("Day") & " " & dt.Rows(counter).Item("Week")
            dgvDays.Rows(counter).Cells("DayID").Value = Val(dt.Rows(counter).Item("dayid"))
            For coloffset As Integer = 3 To dgvDays.Columns.Count - 1
                ' The tick is matched on the pattern ID held in the column Name, so only the
                ' assigned pattern is ticked and locked.
                dgvDays.Rows(counter).Cells(coloffset).Value = dgvDays.Columns(coloffset).Name = dt.Rows(counter).Item("DayPatternID").ToString
                dgvDays.Rows(counter).Cells(coloffset).ReadOnly = dgvDays.Columns(coloffset).Name = dt.Rows(counter).Item("DayPatternID").ToString
            Next

        Next
    End Sub

    ''' <summary>
    ''' OpenFileDialog keeps FileName after a cancel, so cancelling after an earlier pick writes the
    ''' same path again. With no pick, FileName is empty, File.Exists fails and nothing is saved.
    ''' The text box changes only when the update reports Success.
    ''' </summary>
    Private Sub butBrowseExams_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butBrowseExams.Click
        With ofdExams
            .ShowDialog()
            If System.IO.File.Exists(.FileName) Then
                If ExecuteQuery("update currentschool set ExamSeason = " & ToSQL(.FileName, .FileName.GetType, "S"), dcSchool, False).Success Then
                    txtExams.Text = .FileName
                End If

            End If

        End With
    End Sub

    ''' <summary>
    ''' Follows the same rule as the exams browse: the path is saved to AdminDatabase, and the text
    ''' box is updated only after a successful write.
    ''' </summary>
    Private Sub butBrowseAdmin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butBrowseAdmin.Click

        With ofdAdmin
            .ShowDialog()
            If System.IO.File.Exists(.FileName) Then
                If ExecuteQuery("update currentschool set AdminDatabase = " & ToSQL(.FileName, .FileName.GetType, "S"), dcSchool, False).Success Then
                    txtAdmin.Text = .FileName
                End If

            End If

        End With

    End Sub

    ''' <summary>
    ''' Follows the same rule again, here for LunchDetentionsLocation.
    ''' </summary>
    Private Sub butBrowseDetentions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butBrowseDetentions.Click
        With ofdDetentions
            .ShowDialog()
            If System.IO.File.Exists(.FileName) Then
                If ExecuteQuery("update currentschool set LunchDetentionsLocation = " & ToSQL(.FileName, .FileName.GetType, "S"), dcSchool, False).Success Then
                    txtDetentions.Text = .FileName
                End If

            End If

        End With
    End Sub

    ''' <summary>
    ''' Asks three questions in dlgChange: a text description, a period count from 4 to 15 (default
    ''' 10), and a boolean for before/after-school periods (default on). The DialogResult is not
    ''' consulted, and the insert goes ahead whenever the description answer is non-empty.
    ''' </summary>
    Public Sub ButAddDay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButAddDay.Click
        Dim dlgx As New dlgChange
        Dim sections As New List(Of QuestionStructure)
        Dim year As List(Of String) = New List(Of String)

        dlgx.lblInstructions.Text = "Choose a name for the pattern and the number of periods in the day"
        dlgx.Text = "Create New Day Pattern"
        year.AddRange(New String() {"4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15"})


        With sections
            Dim t As New QuestionStructure
            t.InitialValue = "New Pattern Description"
            t.FinalValue = ""
            t.QuestionLabel = "Pattern Description"
            t.Type = "T"c
            .Add(t)
            t = New QuestionStructure
            t.InitialValue = "10"
            t.FinalValue = ""
            t.QuestionLabel = "Number of teaching periods in the day"
            t.Type = "L"c
            t.OptionList = year
            .Add(t)
            t = New QuestionStructure
            t.InitialValue = "1"
            t.FinalValue = "1"
            t.QuestionLabel = "Include before and after school periods"
            t.Type = "B"c
            .Add(t)
        End With
        dlgx.CreateSections(sections)
        Dim drx As DialogResult = dlgx.ShowDialog

        If dlgx.q(0).FinalValue > "" Then
            ExecuteQuery("Insert into LessonPattern (PatternDescription) values(" & ToSqLTextOLE(dlgx.q(0).FinalValue, "String") & ")", dcSchool, False)
            ' The new pattern's ID is taken as the highest LessonPatternID, which is the first row
            ' of the descending query.
            Dim patid As Integer = LookUpInfo("Select LessonPatternID from LessonPattern order by LessonPatternID DESC", 0, 0, dcSchool)
            ' Teaching periods split 08:00 to 16:00 evenly. For example, with 10 periods each
            ' lasts 480/10 = 48 minutes, so lesson 3 runs from 08:00 + 96 min = 09:36 to 10:24.
            Dim st As Date = TimeValue("08:00")
            Dim fi As Date = TimeValue("16:00")
            Dim count As Integer
            ' The before-school period takes lesson number 1 and runs from 07:00 to 08:00 as a
            ' break period.
            If dlgx.q(2).FinalValue Then
                ExecuteQuery("Insert into Lessons (Lesson,PatternID,Code,Description,tstart,tfinish,BreakPeriod,DaySession) values (1," & ToSqLTextOLE(patid, "Integer") & ",'BS','Before School'," & ToSqLTextOLE(TimeValue("07:00"), "TimeSpan") & "," & ToSqLTextOLE(TimeValue("08:00"), "TimeSpan") & ",true,'AM')", dcSchool, False)
            End If
            ' When before-school is included, teaching lesson numbers shift up by one: code L1 is
            ' stored as lesson 2. All teaching periods are marked AM.
            For count = 1 To CInt(Val(dlgx.q(1).FinalValue))
                ExecuteQuery("Insert into Lessons (Lesson,PatternID,Code,Description,tstart,tfinish,TeachingPeriod,DaySession) values(" & ToSqLTextOLE((count + IIf(dlgx.q(2).FinalValue, 1, 0)), "Integer") & "," & ToSqLTextOLE(patid, "Integer") & "," & ToSqLTextOLE("L" & count, "String") & "," & ToSqLTextOLE("Lesson " & count, "String") & "," & ToSqLTextOLE(DateAdd(DateInterval.Minute, (count - 1) * (fi - st).TotalMinutes / Val(dlgx.q(1).FinalValue), st), "TimeSpan") & "," & ToSqLTextOLE(DateAdd(DateInterval.Minute, count * (fi - st).TotalMinutes / Val(dlgx.q(1).FinalValue), st), "TimeSpan") & ",true,'AM')", dcSchool, False)
            Next
            ' The after-school number comes after everything else: 1 + 1 + 10 = 12 for ten
            ' periods. It runs 16:00 to 17:00 and is marked PM.
            If dlgx.q(2).FinalValue Then
                ExecuteQuery("Insert into Lessons (Lesson,PatternID,Code,Description,tstart,tfinish,BreakPeriod,DaySession) values (" & (1 + IIf(dlgx.q(2).FinalValue, 1, 0) + Val(dlgx.q(1).FinalValue)) & "," & ToSqLTextOLE(patid, "Integer") & ",'AS','After School'," & ToSqLTextOLE(TimeValue("16:00"), "TimeSpan") & "," & ToSqLTextOLE(TimeValue("17:00"), "TimeSpan") & ",true,'PM')", dcSchool, False)
            End If
            LoadDayPatterns()
            LoadDayGrid()
        End If
    End Sub

    ''' <summary>
    ''' Rename must be moved first, because the remove button is placed 10 pixels right of rename's
    ''' new position.
    ''' </summary>
    Sub MoveDayButtons()
        butRenameDayPattern.Left = ButAddDay.Right + 10
        butRemovePattern.Left = butRenameDayPattern.Right + 10
    End Sub

    ''' <summary>
    ''' Column index 1 (the description) is displayed, while plist receives the IDs in the same
    ''' order. The first pattern is then selected when any exist.
    ''' </summary>
    Private Sub LoadDayPatterns()
        FillListControlwithID(lstDays, "Select lessonpatternid,PatternDescription from LessonPattern order by lessonpatternid", dcSchool, 1, plist)
        If lstDays.Items.Count > 0 Then lstDays.Text = lstDays.Items(0)
    End Sub

    ''' <summary>
    ''' The first column of the Terms query is hidden only when rows were returned.
    ''' </summary>
    Private Sub LoadTerms()
        FillTable(dgvTerms, "Select * from Terms order by StartDate", dcSchool)
        If dgvTerms.Rows.Count > 0 Then
            dgvTerms.Columns(0).Visible = False

        End If

    End Sub

    ''' <summary>
    ''' The last remaining pattern cannot be removed. Days using the doomed pattern are first moved
    ''' to the lowest-ID other pattern. Only then are its lessons and the pattern itself deleted, so
    ''' no day is left pointing at a missing pattern. Such a day would drop out of the grid's inner
    ''' join.
    ''' </summary>
    Private Sub butRemovePattern_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butRemovePattern.Click
        If lstDays.Items.Count = 0 Then Exit Sub
        If lstDays.Items.Count = 1 Then
            MsgBox("This is your last lesson pattern. Cannot remove", MsgBoxStyle.OkOnly, "Warning")
            Exit Sub
        End If
        Dim patid As Integer = plist(lstDays.SelectedIndex)
        If MsgBox("Are you sure you wish to remove day pattern " & lstDays.Text, MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Day Pattern Removal") = MsgBoxResult.Yes Then
            If FindRecords("SeLEct * from DAys where LessonPatternID=" & patid, dcSchool) > 0 Then
                Dim cp As Integer = LookUpInfo("SeLEct LessonPatternID from lessonpattern where not LessonPatternID =" & patid & " Order by LessonPatternID ", 0, 0, dcSchool)
                ExecuteQuery("update days set LessonPatternID=" & cp & "  where LessonPatternID=" & patid, dcSchool, False)
            End If
            ExecuteQuery("Delete  from Lessons where patternid=" & patid, dcSchool, False)
            ExecuteQuery("Delete  from lessonpattern where lessonpatternid=" & patid, dcSchool, False)

            LoadDayPatterns()
            LoadDayGrid()


        End If

    End Sub

    ''' <summary>
    ''' Clicking a pattern column (index 3 or higher) makes it the only tick in that row. The other
    ''' pattern cells are cleared and unlocked, and the clicked cell is locked so it cannot be
    ''' unticked. The choice is saved using the column Name as the pattern ID and the row's DayID.
    ''' </summary>
    Private Sub dgvDays_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvDays.CellContentClick
        If e.RowIndex >= 0 Then
            If e.ColumnIndex >= 3 Then
                With dgvDays
                    For count As Integer = 3 To dgvDays.ColumnCount - 1
                        If count <> e.ColumnIndex Then
                            .Rows(e.RowIndex).Cells(count).Value = False
                            .Rows(e.RowIndex).Cells(count).ReadOnly = False
                        Else
                            .Rows(e.RowIndex).Cells(count).ReadOnly = True
                        End If
                    Next
                    ExecuteQuery("Update days set lessonpatternid = " & .Columns(e.ColumnIndex).Name & " where dayid = " & .Rows(e.RowIndex).Cells("DayID").Value & "", dcSchool, False)
                End With

            End If
        End If
    End Sub


    ''' <summary>
    ''' Returns True on both paths. A row with no DaysID value, such as the grid's empty new row, is
    ''' skipped. Otherwise the days record is read and its DayID, Day, Week and DayNumber are copied
    ''' into the text boxes.
    ''' </summary>
    Private Function FillDayData(ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) As Boolean
        'SETTING UP
        With dgvDays
            If (.Rows(e.RowIndex).Cells("DaysID").Value Is Nothing) Then
                Return True
            End If

            Dim dt As DataTable = GetDatabaseTable("Select * from days where daysID= " & .Rows(e.RowIndex).Cells("DaysID").Value, dcSchool)
            txtDayID.Text = dt.Rows(0).Item("DayID")
            txtDay.Text = dt.Rows(0).Item("Day")
            txtWeek.Text = dt.Rows(0).Item("Week")
            txtDayNumber.Text = dt.Rows(0).Item("DayNumber")


        End With
        Return True
    End Function

End Class
