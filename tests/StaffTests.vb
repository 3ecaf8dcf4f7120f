Imports System.Reflection

''' <summary>
''' The staff, pastoral, finance and printout screens (J59-J62, J64, J67-J73), each opened as frmMenu
''' opens it from its newMenus row, on pupils, classes and staff made here.
''' </summary>
Public Class StaffTests
    ''' <summary>
    ''' Shared test day. Tests set frmMenu's calDate to it, and it decides which dated rows a screen
    ''' should show; J62's week is built as two days either side of it.
    ''' </summary>
    Private Shared ReadOnly Day As New Date(2024, 11, 13)

    ''' <summary>The program's default frmMenu, whose calDate the screens read.</summary>
    Private Shared Function Menu() As frmMenu
        ' This is the My.Forms default instance, one object shared by every test in the run.
        ' Values set on it (calDate, strDictArray, its background worker) carry over between tests
        ' unless they are put back, as the spelling tests do.
        Return EvbeTo.My.MyProject.Forms.frmMenu
    End Function

    ''' <summary>
    ''' Opens a screen the way the menu does. It reads the newMenus row's FormName and Flags, builds
    ''' the form through CreateForm with "F", gives it the flags and shows it. It then raises the
    ''' protected OnActivated through Raise so activation handlers run, and pumps messages so
    ''' load-time work is done before the test reads the form. Rows(0) throws if menuId has no row.
    ''' </summary>
    Private Shared Function Open(ByVal menuId As Integer) As SAForm
        Dim r As DataRow = GetDatabaseTable("Select FormName, Flags from newMenus where newMenusID = " & menuId, dcSchool).Rows(0)
        Dim f As SAForm = CreateForm(r("FormName"), "F")
        ' Appending "" turns a DBNull Flags into an empty string rather than failing the string
        ' assignment.
        f.StartFlag = r("Flags") & ""
        f.Show()
        Raise(f, "OnActivated", EventArgs.Empty)
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>Runs act answering every message box with r (a file dialog takes its given name); gives the boxes' texts.</summary>
    Private Shared Function Answering(ByVal r As DialogResult, ByVal act As Action, Optional ByVal fill As Action(Of Form) = Nothing) As List(Of String)
        ' seen collects every dialog text read. clicked records forms already filled or clicked,
        ' so each is handled once even though the timer sees it on every tick it stays open.
        Dim seen As New List(Of String), clicked As New HashSet(Of Form)
        ' A WinForms Timer ticks on this thread. act blocks inside a modal dialog's own message
        ' loop, which still dispatches these ticks every 30 ms, so the handler can close the
        ' dialog from under act.
        Dim t As New Timer With {.Interval = 30}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
                                   ' Only visible modal forms are treated as dialogs raised by
                                   ' act; the screen under test is shown modeless and is skipped.
                                   If Not f.Visible OrElse Not f.Modal Then Continue For
                                   ' Text comes from a private msgbox_text field when the form's
                                   ' type has one, otherwise from the caption. It is added on
                                   ' every tick the form stays open, so a box may be listed more
                                   ' than once; callers read entry 0.
                                   Dim fi As FieldInfo = f.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                                   seen.Add(If(fi Is Nothing, f.Text, fi.GetValue(f) & ""))
                                   ' MessageBoxForm gets the given answer. Other modal forms
                                   ' except DialogForm, such as dlgCFC and dlgChange, get fill
                                   ' once and then OK. DialogForm gets its Save or Open button
                                   ' clicked.
                                   If f.GetType.Name = "MessageBoxForm" Then
                                       f.DialogResult = r
                                   ElseIf f.GetType.Name <> "DialogForm" Then
                                       ' fill runs before DialogResult is set, so a caller can
                                       ' write fields (J64) or read them (J61) while the dialog is
                                       ' still open.
                                       If clicked.Add(f) AndAlso fill IsNot Nothing Then fill(f)
                                       f.DialogResult = DialogResult.OK
                                   Else
                                       ' The access-key ampersand is removed before comparing, so
                                       ' "&Save" matches. If neither button is found, the dialog
                                       ' stays open and later ticks look again.
                                       Dim ok As Button = All(f).OfType(Of Button).FirstOrDefault(Function(x) x.Text.Replace("&", "") = "Save" Or x.Text.Replace("&", "") = "Open")
                                       ' BeginInvoke queues the click to run after this tick
                                       ' returns rather than inside the timer handler. clicked
                                       ' stops it being queued again while the dialog closes.
                                       If ok IsNot Nothing AndAlso clicked.Add(f) Then f.BeginInvoke(New Action(AddressOf ok.PerformClick))
                                   End If
                               Next
                           End Sub
        t.Start()
        Try
            act()
        Finally
            ' Disposing in Finally stops the ticks even when act throws, so no leftover timer
            ' answers a later test's dialogs.
            t.Dispose()
        End Try
        Return seen
    End Function

    ''' <summary>A fresh database with form 7A (tutor TT) of Ann Able, Ben Best and Cy Cole (1001-1003).</summary>
    Private Shared Sub Pupils()
        ' Each call starts from TestDatabase.Fresh, so no rows from earlier tests remain. Setting
        ' stffcode to TT makes the tutor the current staff member for screens that read it.
        TestDatabase.Fresh()
        DefineCellStyles()
        stffcode = "TT"
        Exec("Insert into Staff (STFFCODE, Forename, Surname, Email, Login) values ('TT', 'Tess', 'Tutor', 'tt@school.example', 'tt')")
        Exec("Insert into RegistrationGroup (RegGroup, STFFCODE) values ('7A', 'TT')")
        ' Pupils 1001 to 1003, all current and in 7A. Their surnames sort in the same order as
        ' their codes, so grid row indexes below match 1001, 1002, 1003.
        For Each p As String() In {New String() {"1001", "Ann", "Able"}, New String() {"1002", "Ben", "Best"}, New String() {"1003", "Cy", "Cole"}}
            Exec("Insert into Students (STUDCODE, Forename, Surname, RegistrationGroup, CurrentStudent) values ('" & p(0) & "', '" & p(1) & "', '" & p(2) & "', '7A', 1)")
        Next
    End Sub

    ''' <summary>The query's rows, each as its values run together, joined by commas.</summary>
    Private Shared Function Marks(ByVal sql As String) As String
        ' Columns are joined with no separator and rows with commas. So 1002, L, AM reads
        ' "1002LAM", and a null column adds nothing, as in "1002FalseArrived late".
        Return String.Join(",", GetDatabaseTable(sql, dcSchool).Rows.Cast(Of DataRow).Select(Function(r) String.Join("", r.ItemArray)))
    End Function

    ''' <summary>Types v into a cell as a user would and leaves it, which saves it.</summary>
    Private Shared Sub Put(ByVal g As DataGridView, ByVal c As Integer, ByVal r As Integer, ByVal v As String, ByVal leaveTo As Integer)
        ' Pending messages are pumped first, so a grid just filled or re-bound has its rows before
        ' a cell is chosen.
        Application.DoEvents()
        g.CurrentCell = g(c, r)
        ' BeginEdit(True) selects the whole cell text, so setting the editing control's Text
        ' replaces it. Moving CurrentCell to leaveTo in the same row ends the edit, which commits
        ' the value; leaveTo must differ from c, or the edit stays open.
        g.BeginEdit(True)
        g.EditingControl.Text = v
        g.CurrentCell = g(leaveTo, r)
    End Sub

    <Fact>
    Public Sub J62_DayRegisterMarkedWithFillAllAndALateThenWeekAndYearViews()
        Pupils()
        ' J62 needs a term over the test week, AM and PM timetable rows for five days, and one
        ' older N mark for 1002 outside that week.
        Exec("Insert into Terms (Term, StartDate, FinishDate) values ('Autumn 2', #2024-11-04#, #2024-12-20#)")
        For i As Integer = 0 To 4
            ' 11 + i gives five consecutive days, from two before Day to two after, with DAYID 1
            ' to 5. These ten sessions become the week view's columns.
            Exec("Insert into TimetableDates (SchoolDate, Sessions, DAYID) values (#" & Format(New Date(2024, 11, 11 + i), "yyyy-MM-dd") & "#, 'AM', " & i + 1 & ")")
            Exec("Insert into TimetableDates (SchoolDate, Sessions, DAYID) values (#" & Format(New Date(2024, 11, 11 + i), "yyyy-MM-dd") & "#, 'PM', " & i + 1 & ")")
        Next
        Exec("Insert into Attendance (STUDCODE, AttDate, Sessionname, Attendance) values ('1002', #2024-10-01#, 'AM', 'N')")
        Menu.calDate.Value = Day
        Dim f As frmStaffFormRegistration = Open(20)
        f.chkLock.Checked = False
        Dim g As DataGridView = f.dgvAttend
        Assert.Equal("7A", f.lstRegGroups.Text)
        Assert.Equal({"Able, Ann", "Best, Ben", "Cole, Cy"}, g.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(f.Column2.Index).Value)))

        ' A lowercase l typed for 1002's AM (row 1) is stored as "L". The two Fill All clicks
        ' follow, the second with the current cell in Column4 of row 0. Between them they are
        ' expected to fill every empty AM with "/" and every PM with "\" while keeping the L.
        Put(g, f.Column3.Index, 1, "l", f.Column2.Index)
        f.butFillAll.PerformClick()
        g.CurrentCell = g(f.Column4.Index, 0)
        f.butFillAll.PerformClick()
        ' The note typed in AMComment is saved to AttendanceNote on that same session's row.
        Put(g, f.AMComment.Index, 1, "bus late", f.Column2.Index)
        Assert.Equal("1001/AM,1001\PM,1002LAM,1002\PM,1003/AM,1003\PM", Marks("Select STUDCODE, Attendance, Sessionname from Attendance where AttDate = #2024-11-13# order by STUDCODE, Sessionname"))
        Assert.Equal("bus late", Marks("Select AttendanceNote from Attendance where STUDCODE = '1002' and Sessionname = 'AM' and AttDate = #2024-11-13#"))
        Assert.Equal({1, 0, 0, 1, 0, 1}, {f.Column5, f.Column6, f.Column7, f.Column8, f.Column9, f.Column10}.Select(Function(c) CInt(g(c.Index, 1).Value)))

        f.rbWeek.Checked = True
        ' Ten columns named "S|date|session": five timetable days times AM and PM.
        Assert.Equal(10, g.Columns.Cast(Of DataGridViewColumn).Count(Function(c) c.Name.StartsWith("S|")))
        Assert.Equal("L", g("S|2024-11-13|AM", 1).Value)
        f.rbYear.Checked = True
        ' The year view keeps the same column naming; pupil 1003's PM is the "\" Fill All wrote.
        Assert.Equal("\", g("S|2024-11-13|PM", 2).Value)
        g.CurrentCell = g(f.Column2.Index, 1)
        ' With the current cell on pupil 1002, mnuLAs is expected to list that pupil's dated marks
        ' one per row: the older N and the test day's L. butRegReturn then restores the three
        ' pupil rows.
        f.mnuLAs.PerformClick()
        Assert.Equal({"Tue 1 Oct 2024", "Wed 13 Nov 2024"}, g.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(f.Column2.Index).Value)))
        f.butRegReturn.PerformClick()
        Assert.Equal(3, g.Rows.Count)
        f.Close()
    End Sub
    <Fact>
    Public Sub J69_WorkforceStaffAbsenceRoleVacancyHeaderAndReturn()
        TestDatabase.Fresh()
        ' Written straight into the finance file. One teacher ([Teaching/Support] 1) has FTE 0.5,
        ' pay scale M1 and allowance TLR2. One support employee has an annual salary.
        Finance("Insert into [Personnel Table] ([Employee No], Surname, Forenames, [Employment Type], [Teaching/Support], FTE, [Pay Scale], [Other Allowances], Scale, [Start Date], DOB) values (7, 'Teach', 'Tom', 'Employees', 1, 0.5, 'M1', 'TLR2', 'MPR', '2020-09-01 00:00:00', '1980-01-01 00:00:00');" &
                "Insert into [Personnel Table] ([Employee No], Surname, Forenames, [Employment Type], [Teaching/Support], [Support Annual Salary]) values (8, 'Help', 'Hal', 'Employees', 0, 12345);" &
                "Insert into [Pay Scales] values ('M1', 30000); Insert into MA values ('TLR2', 2001)")
        Dim f As frmFinanceSWF = Open(70)
        ' Sorted by surname, the support employee comes first and starts selected, so its 12345 is
        ' the total pay shown.
        Assert.Equal({"Help, Hal", "Teach, Tom"}, f.lstStaff.Items.Cast(Of String).ToArray)
        Assert.Equal("12345", f.txtTotalPay.Text)
        f.lstStaff.SelectedIndex = 1
        ' 16000.5 is 0.5 × (30000 for M1 + 2001 for TLR2) = 0.5 × 32001.
        Assert.Equal("16000.5", f.txtTotalPay.Text)
        f.TabControl1.SelectedTab = f.tbStaff
        f.butAbsenceAdd.PerformClick()
        ' Column 4 of the new absence row takes the reason; leaving to column 3 saves it under the
        ' selected employee, number 7.
        Put(f.dgvAbsence, 4, 0, "Sickness", 3)
        f.tabExtras.SelectedTab = f.tbRoles
        f.butRoleAdd.PerformClick()
        Put(f.dgvRoles, 2, 0, "TCHR: Teacher", 3)
        f.TabControl1.SelectedTab = f.tbSchool
        f.butAddVacancy.PerformClick()
        Put(f.dgvVacancies, 1, 0, "Head of Science", 2)
        f.TabControl1.SelectedTab = f.tbHeader
        Application.DoEvents()
        ' Year is expected in Plasc only after focus leaves txtYear, so focus is moved on to txtLA
        ' after the text is set.
        f.txtYear.Focus()
        f.txtYear.Text = "2024"
        f.txtLA.Focus()
        Assert.Equal("Sickness7", Finance("Select Reason, [Employee No] from [Absence Record]"))
        Assert.Equal("TCHR7", Finance("Select RoleIdentifier, StaffNumber from Roles"))
        Assert.Equal("Head of Science", Finance("Select Post from Vacancies"))
        Assert.Equal("2024", Finance("Select Year from Plasc"))
        f.txtMessageNo.Text = "7"
        ' Answering says Yes to each box and clicks the save dialog's Save. Message number 7 is
        ' expected as the zero-padded 007 in the file name.
        Answering(DialogResult.Yes, Sub() f.butCOLLECT.PerformClick())
        Assert.EndsWith("LL05_007.XML", f.PlascCD.FileName)
        Dim xml As String = IO.File.ReadAllText(f.PlascCD.FileName)
        Assert.Contains("<BasePay>16000</BasePay>", xml)
        Assert.Contains("<RoleIdentifier>TCHR</RoleIdentifier>", xml)
        Assert.Contains("<VacancyPost>Head of Science</VacancyPost>", xml)
        ' About the size the program's window under Xvfb gives the screen: the staff list shows no whole row.
        f.ClientSize = New Size(900, 400)
        f.TabControl1.SelectedTab = f.tbStaff
        ' Unticking chkTeachers is expected to leave only the support employee; ticking it again
        ' keeps that employee selected.
        f.chkTeachers.Checked = False
        Assert.Equal({"Help, Hal"}, f.lstStaff.Items.Cast(Of String).ToArray)
        f.chkTeachers.Checked = True
        Assert.Equal("Help, Hal", f.lstStaff.SelectedItem)
        f.Close()
    End Sub

    ''' <summary>Runs SQL on the finance database as SQLite (";" between statements); gives the rows as Marks does.</summary>
    Private Shared Function Finance(ByVal sql As String) As String
        ' Finance.accdb beside the program is opened with the SQLite provider, and one command may
        ' hold several ";"-separated statements. Statements that return no rows give "".
        Using c As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & IO.Path.Combine(Application.StartupPath, "Finance.accdb"))
            c.Open()
            Dim t As New DataTable
            t.Load(New Mono.Data.Sqlite.SqliteCommand(sql, c).ExecuteReader())
            Return String.Join(",", t.Rows.Cast(Of DataRow).Select(Function(r) String.Join("", r.ItemArray)))
        End Using
    End Function
    <Fact>
    Public Sub J59_DetentionsGivenClashingListedMovedEditedRemovedWithTheHeadOfDepartmentMailed()
        Pupils()
        ' Environment.UserName is staff ME's Login, so the current user teaches 7Sc1 and its pupil
        ' 1001. The department head is found through Departments.HeadID 'hd', which matches staff
        ' HD's Login.
        Dim user As String = Environment.UserName
        Exec("Insert into Staff (STFFCODE, Surname, Email, Login) values ('HD', 'Head', 'hd@school.example', 'hd')")
        Exec("Insert into Staff (STFFCODE, Surname, Email, Login) values ('ME', 'Self', 'me@school.example', '" & user & "')")
        Exec("Insert into Subjects (Subject, Department) values ('Science', 'Sci')")
        Exec("Insert into Departments (DepartmentName, HeadID) values ('Sci', 'hd')")
        Exec("Insert into Classes (CLSSCODE, Subject, STFFCODE) values ('7Sc1', 'Science', '" & user & "')")
        Exec("Insert into Reps (STUDCODE, CLSSCODE) values ('1001', '7Sc1')")
        Dim f As frmStaffDetentionsEnter = Open(22)
        f.dtpDetention.Value = Day
        f.clstStudents.SetItemChecked(0, True)
        f.txtReason.Text = "Talking"
        ' The first Give records a lunch detention (type L). Giving again for the same pupil and
        ' day raises the "already have" box, whose text Answering returns first.
        Answering(DialogResult.OK, AddressOf f.butGive.PerformClick)
        Assert.Contains("already have a lunch detention", Answering(DialogResult.OK, AddressOf f.butGive.PerformClick)(0))
        f.rbDepartment.Checked = True
        Dim box As String = IO.Path.Combine(IO.Path.GetTempPath(), "evbeto-staffmail")
        ' box is recreated empty each run, so the single message in its "new" folder can only come
        ' from this Give.
        If IO.Directory.Exists(box) Then IO.Directory.Delete(box, True)
        Using smtp As Process = Process.Start(New ProcessStartInfo("/usr/bin/python3", "-m aiosmtpd -n -l 127.0.0.1:25 -c aiosmtpd.handlers.Mailbox " & box) With {.UseShellExecute = False})
            Threading.Thread.Sleep(1500)
            Answering(DialogResult.OK, AddressOf f.butGive.PerformClick)
            ' The server is killed once Give returns; Using then disposes the Process object.
            If Not smtp.HasExited Then smtp.Kill()
        End Using
        Assert.Contains("To: hd@school.example", IO.File.ReadAllText(IO.Directory.GetFiles(IO.Path.Combine(box, "new")).Single()))
        ' Ordering by Type descending puts L before D, both with the reason Talking.
        Assert.Equal("1001LTalking,1001DTalking", Marks("Select STUDCODE, Type, Reason from Detentions where DateGiven = #2024-11-13# order by Type desc"))

        Dim g As DataGridView = f.dgvDetentions
        Assert.Equal(2, g.Rows.Count)
        g.ClearSelection()
        g.Rows(0).Selected = True
        ' Row 0 is moved to the next day after a Yes. Its Reason (column 3) is then edited and
        ' looked up by the DetentionsID shown in column 6.
        f.dtpMoveDate.Value = Day.AddDays(1)
        Answering(DialogResult.Yes, AddressOf f.butMoveDate.PerformClick)
        Put(g, 3, 0, "Shouting", 4)
        Assert.Equal("Shouting", Marks("Select Reason from Detentions where DateGiven = #2024-11-14# and DetentionsID = " & g(6, 0).Value))
        g.ClearSelection()
        g.Rows(1).Selected = True
        ' Row 1 is removed after a Yes, leaving one row in the grid and one in the table.
        Answering(DialogResult.Yes, AddressOf f.butRemove.PerformClick)
        Assert.Equal(1, g.Rows.Count)
        Assert.Equal("1", Marks("Select Count(*) from Detentions"))
        ' A pupil in two of the teacher's classes is given the department detention as well.
        Exec("Insert into Classes (CLSSCODE, Subject, STFFCODE) values ('7Sc2', 'Science', '" & user & "')")
        Exec("Insert into Reps (STUDCODE, CLSSCODE) values ('1002', '7Sc1'), ('1002', '7Sc2')")
        ' Pupil 1002, now in both 7Sc1 and 7Sc2, is ticked alone. With rbDepartment still chosen,
        ' one D row is expected, not one per class.
        f.clstStudents.SetItemChecked(0, False)
        f.clstStudents.SetItemChecked(1, True)
        Answering(DialogResult.OK, AddressOf f.butGive.PerformClick)
        Assert.Equal("1002DTalking", Marks("Select STUDCODE, Type, Reason from Detentions where STUDCODE = '1002'"))
        f.Close()
    End Sub
    <Fact>
    Public Sub J60_EmailLogOfADate()
        Pupils()
        ' Three emails: TT sent one on Day and one the day before, and staff code XX sent one on
        ' Day.
        For Each r As String In {"#2024-11-13#, 'TT', 'Mrs Able', 'Trip'", "#2024-11-12#, 'TT', 'Mr Best', 'Kit'", "#2024-11-13#, 'XX', 'Mr Cole', 'Fees'"}
            Exec("Insert into EmailLog (EmailDate, STFFCODE, RecipientName, Subject, Result, MessageContent) values (" & r & ", 'Sent', '<p>Hello</p>')")
        Next
        Dim f As frmStaffEmails = Open(23)
        ' Filtered by date and current staff TT, one email shows. Unticking chkDates shows TT's
        ' two of any date. Menu entry 24 on Day shows both of that day's emails, whoever sent
        ' them.
        f.calDate.SetDate(Day)
        Assert.EndsWith("Trip: Mrs Able (Sent)", Assert.Single(f.lstEmails.Items.Cast(Of String)))
        f.chkDates.Checked = False
        Assert.Equal(2, f.lstEmails.Items.Count)
        f.Close()
        f = Open(24)
        f.calDate.SetDate(Day)
        Assert.Equal(2, f.lstEmails.Items.Count)
        f.Close()
    End Sub

    ''' <summary>
    ''' Round 1 (November 2024, year 7) reviewing Effort (1 best to 4) in Science (7Sc1, 3 lessons a
    ''' cycle) and English (7En1, 1 lesson): Ann 1 and 2 with a concern in Science, Ben 4, Cy none.
    ''' </summary>
    Private Shared Sub ReviewRound()
        Exec("Insert into HTRDates (HTRRound, StartDate, EndDate, Years) values (1, #2024-11-01#, #2024-11-30#, '/7/')")
        Exec("Insert into HTRFields (FieldName, Description, Width, Alignment, Type, Years, DisplayOrder, ListValues) values ('Effort', '1 best to 4', 60, 'Centre', 'E', '/7/', 1, '/1/2/3/4/')")
        Exec("Insert into Classes (CLSSCODE, Subject, STFFCODE, HTR) values ('7Sc1', 'Science', 'SC', 1)")
        Exec("Insert into Classes (CLSSCODE, Subject, STFFCODE, HTR) values ('7En1', 'English', 'EN', 1)")
        ' 7Sc1 gets three timetable slots and 7En1 one, so Science has three lessons a cycle to
        ' English's one. These counts weight J72's league table.
        For Each t As String In {"1, 1, '7Sc1'", "1, 2, '7Sc1'", "2, 1, '7Sc1'", "2, 2, '7En1'"}
            Exec("Insert into Timetable (DAY, PERIOD, CLSSCODE) values (" & t & ")")
        Next
        ' 1001 is reviewed in both subjects, with a concern in Science, and 1002 in Science only.
        ' 1003 has no HTRs row, which is how printouts find it not reviewed.
        For Each r As String() In {New String() {"1001", "7Sc1", "'1'", "'No homework'"}, New String() {"1001", "7En1", "'2'", "Null"}, New String() {"1002", "7Sc1", "'4'", "Null"}}
            Exec("Insert into Reps (STUDCODE, CLSSCODE) values ('" & r(0) & "', '" & r(1) & "')")
            Exec("Insert into HTRs (STUDCODE, CLSSCODE, DatesID, Effort, CFC) values ('" & r(0) & "', '" & r(1) & "', 1, " & r(2) & ", " & r(3) & ")")
        Next
    End Sub

    <Fact>
    Public Sub J61_TutorReviewFilledForAPupilAndACauseForConcernViewed()
        Pupils()
        ReviewRound()
        ' Effort and CFCResolved are cleared so the grid starts empty. The PG field, with its own
        ' list values, adds a second review column.
        Exec("Update HTRs set Effort = Null, CFCResolved = Null")
        Exec("Insert into HTRFields (FieldName, Description, Width, Alignment, Type, Years, DisplayOrder, ListValues) values ('PG', 'Predicted grade', 60, 'Centre', 'E', '/7/', 2, '/A*/A/B/C/')")
        Menu.calDate.Value = Day
        Dim f As frmStaffFTReviews = Open(25)
        Assert.StartsWith("Round 1: ", f.lblReview.Text)
        f.chkLock.Checked = False
        Dim g As DataGridView = f.dgvReviews
        Dim effort As Integer = g.Columns("Effort").Index, subj As Integer = g.Columns("Subject").Index
        ' Rows are subjects with their teacher codes, English before Science, so row 1 is Science.
        Assert.Equal({"English (EN)", "Science (SC)"}, g.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(subj).Value)))
        Put(g, effort, 1, "2", subj)
        ' "2" for Science saves. "9" is outside /1/2/3/4/ and leaves English's Effort null, which
        ' is why 7En1 has nothing after it.
        Put(g, effort, 0, "9", subj)
        Assert.Equal("7Sc12,7En1", Marks("Select CLSSCODE, Effort from HTRs where STUDCODE = '1001' order by CLSSCODE desc"))
        Put(g, g.Columns("PG").Index, 1, "a*", subj) ' a two-character grade from the list is saved whole
        Assert.Equal("A*", Marks("Select PG from HTRs where STUDCODE = '1001' and CLSSCODE = '7Sc1'"))
        ' Clicking the Science row's CFC cell opens dlgCFC; fill reads it before Answering closes
        ' it with OK.
        g.CurrentCell = g("CFC", 1)
        Dim concern As String = "", resolved As Boolean = True
        Answering(DialogResult.OK, Sub() Raise(g, "OnCellClick", New DataGridViewCellEventArgs(g.CurrentCell.ColumnIndex, 1)),
                  Sub(d)
                      concern = CType(d, dlgCFC).txtConcern.Text
                      resolved = CType(d, dlgCFC).chkResolved.Checked
                  End Sub)
        Assert.Equal("No homework", concern)
        Assert.False(resolved) ' a concern with no resolved flag is viewed as unresolved
        f.Close()
    End Sub
    <Fact>
    Public Sub J61_HeadOfYearPicksAnotherFormInAWindowTooSmallForTheList()
        Pupils()
        ' Form 7B's tutor UU has no Staff row, and 1004 is its only pupil.
        Exec("Insert into RegistrationGroup (RegGroup, STFFCODE) values ('7B', 'UU')")
        Exec("Insert into Students (STUDCODE, Forename, Surname, RegistrationGroup, CurrentStudent) values ('1004', 'Di', 'Dale', '7B', 1)")
        Dim f As frmStaffFTReviews = Open(26)
        ' About the size the program's window under Xvfb gives the screen: the pupil list shows no whole row.
        f.ClientSize = New Size(900, 400)
        ' Choosing 7B is expected to select its only pupil although the list shows no whole row.
        f.cmbForm.SelectedItem = "7B"
        Assert.Equal("Di Dale", f.lstStudent.SelectedItem)
        f.Close()
    End Sub

    <Fact>
    Public Sub J64_StrandDescriptorLinkAddedAndEditedAndStrandsImportedFromASheet()
        TestDatabase.Fresh()
        Exec("Insert into Subjects (Subject, AcademicSubject) values ('Science', 1)")
        ' KA1 is the year 7 Science assessment the new strand gets linked to.
        Exec("Insert into KAD (Year, Subject, KAIndex, Label, Description, Weighting, MaxScore) values ('7', 'Science', 1, 'KA1', 'Forces test', 1, 10)")
        Dim f As frmStaffKASetup = Open(36)
        ' butStrandAdd asks for the name through dlgChange; fill types it into the first question
        ' before OK.
        Answering(DialogResult.OK, AddressOf f.butStrandAdd.PerformClick, Sub(d) CType(d, dlgChange).q(0).TextBox1.Text = "Forces")
        f.butNCDAdd.PerformClick()
        ' Column 2 of the new descriptor row takes its text; leaving to column 1 saves it with
        ' NCIndex 1.
        Put(f.dgvStrands, 2, 0, "Describes balanced forces", 1)
        f.clbNCStrands.SelectedIndex = 0
        ' Raising OnClick on the selected strand links it to KA1, giving the one KANCLink row
        ' checked below.
        Raise(f.clbNCStrands, "OnClick", EventArgs.Empty)
        Assert.Equal("Forces1Describes balanced forces", Marks("Select Strand, NCIndex, NCDescriptor from NCStrand inner join NCDescriptor on NCStrandID = StrandID"))
        Assert.Equal("1", Marks("Select Count(*) from KANCLink inner join NCStrand on KANCLink.NCStrandID = NCStrand.NCStrandID"))
        Dim sheet As String = IO.Path.Combine(IO.Path.GetTempPath(), "strands.csv")
        ' The sheet is a title line, a header line, then one row with an empty NCStrandID for a
        ' new strand, Energy, index 2. Lines end in LF only.
        IO.File.WriteAllText(sheet, "NC strands" & vbLf & "NCStrandID,Subject,Strand,NCIndex" & vbLf & ",Science,Energy,2" & vbLf)
        f.ofdImport.FileName = sheet
        ' ofdImport's file name is preset, and Answering clicks its Open and OKs any box. The
        ' imported strand is listed after Forces.
        Answering(DialogResult.OK, AddressOf f.butNCStrandImport.PerformClick)
        Assert.Equal({"Forces", "Energy"}, f.lstStrands.Items.Cast(Of String))
        f.Close()
    End Sub

    ''' <summary>Waits while frmMenu loads the word lists in the background (a shown frmMenu starts it).</summary>
    Private Shared Sub WordListsLoaded()
        ' Loops for at most 60 s, pumping messages so the worker's completion, raised on this
        ' thread, can finish. Tests call this before setting strDictArray, so the background load
        ' cannot then replace their word list.
        Dim waited As Date = Now
        While Menu.BackgroundWorker1.IsBusy AndAlso Now - waited < TimeSpan.FromSeconds(60)
            Application.DoEvents()
        End While
    End Sub

    <Fact>
    Public Sub J67_ReportWrittenWithAStatementAndAMisspeltWordMarkedAndReplaced()
        Pupils()
        Exec("Insert into Classes (CLSSCODE, Subject, STFFCODE, Report) values ('7En1', 'English', 'TT', 1)")
        Exec("Insert into Reps (STUDCODE, CLSSCODE) values ('1001', '7En1')")
        Exec("Insert into StatementCategory (StatementCategory, STFFCODE) values ('Praise', 'TT')")
        Exec("Insert into Statements (CategoryID, Statement, STFFCODE, OrderNo) values (1, ' FFF reads widely.', 'TT', 1)")
        WordListsLoaded()
        Application.DoEvents()
        ' A small word list: entry 0 is Nothing, then sorted lowercase words; "progres" is not
        ' among them.
        Menu.strDictArray = {Nothing, "good", "has", "made", "progress", "she", "very"}
        Dim f As frmStaffReports = Open(28)
        Dim t As RichTextBox = f.txtReports4
        ' "She has made very good " is 23 characters, so the misspelling takes positions 23 to 29.
        ' Those 7 characters are selected to check that the KeyUp check coloured them red.
        t.Text = "She has made very good progres"
        Raise(t, "OnKeyUp", New KeyEventArgs(Keys.S))
        t.Select(23, 7)
        Assert.Equal(Color.Red.ToArgb, t.SelectionColor.ToArgb)
        ' Position 27 lies inside the misspelt word. The left click is expected to fill lstSpell,
        ' and double-clicking "progress" replaces the word.
        t.Select(27, 0)
        Raise(t, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
        f.lstSpell.SelectedItem = "progress"
        Raise(f.lstSpell, "OnMouseDoubleClick", New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0))
        ' With the caret at the end, double-clicking the statement inserts it with FFF replaced by
        ' the pupil's forename. OnValidated then saves the whole comment to Reps.
        t.Select(t.TextLength, 0)
        f.lstStatements.SelectedIndex = 0
        Raise(f.lstStatements, "OnMouseDoubleClick", New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0))
        Raise(t, "OnValidated", EventArgs.Empty)
        Assert.Equal("She has made very good progress Ann reads widely.", Marks("Select Comment from Reps"))
        f.Close()
    End Sub

    <Fact>
    Public Sub J67_StatementsMoveByTheOrderNumbersTheyShow()
        Pupils()
        Exec("Insert into Classes (CLSSCODE, Subject, STFFCODE, Report) values ('7En1', 'English', 'TT', 1)")
        Exec("Insert into Reps (STUDCODE, CLSSCODE) values ('1001', '7En1')")
        Exec("Insert into StatementCategory (StatementCategory, STFFCODE) values ('Praise', 'TT')")
        ' Ordernos 1 and 3, as a bank is left after its first and a middle statement are removed.
        Exec("Insert into Statements (CategoryID, Statement, STFFCODE, OrderNo) values (1, 'First', 'TT', 1), (1, 'Second', 'TT', 3)")
        WordListsLoaded()
        Dim f As frmStaffReports = Open(28)
        f.lstStatements.SelectedIndex = 1
        f.butUp.PerformClick()
        ' Moving Second up swaps the two stored OrderNo values (3 becomes 1, 1 becomes 3) instead
        ' of renumbering them 1 and 2.
        Assert.Equal("Second1,First3", Marks("Select Statement, OrderNo from Statements order by OrderNo"))
        f.Close()
    End Sub

    <Fact>
    Public Sub SpellCheckEndsOnADictionaryOfOneWord()
        ' strDictArray lives on the shared frmMenu, so it is saved and put back in Finally even if
        ' the assertion fails.
        Dim words As String() = Menu.strDictArray
        Menu.strDictArray = {""}
        Try
            ' With a one-entry list holding "", the check must return and report "hello" as not
            ' found.
            Assert.False(spellcheckfunctions.SpellCheck("hello"))
        Finally
            Menu.strDictArray = words
        End Try
    End Sub

    <Fact>
    Public Sub J68_UcasReferenceWritten()
        Pupils()
        Exec("Insert into Classes (CLSSCODE, Subject, STFFCODE, Report) values ('12En1', 'English', 'TT', 1)")
        Exec("Insert into Reps (STUDCODE, CLSSCODE) values ('1001', '12En1')")
        Exec("Insert into UCAS (STUDCODE, CLSSCODE) values ('1001', '12En1')")
        Dim f As frmStaffUCAS = Open(32)
        ' txtReports1 holds the attainment and txtReports2 the comment. Raising OnValidated on
        ' each writes it to the UCAS row.
        f.txtReports1.Text = "A*"
        Raise(f.txtReports1, "OnValidated", EventArgs.Empty)
        f.txtReports2.Text = "A keen and careful reader."
        Raise(f.txtReports2, "OnValidated", EventArgs.Empty)
        Assert.Equal("A*A keen and careful reader.", Marks("Select Attainment, Comment from UCAS"))
        f.Close()
    End Sub

    <Fact>
    Public Sub J67_J68_WordsAddedFromTheSpellingMenusAreLinesOfDictionary3AndKnownAtTheNextStart()
        Pupils()
        Exec("Insert into Classes (CLSSCODE, Subject, STFFCODE, Report) values ('7En1', 'English', 'TT', 1), ('12En1', 'English', 'TT', 1)")
        Exec("Insert into Reps (STUDCODE, CLSSCODE) values ('1001', '7En1'), ('1001', '12En1')")
        Exec("Insert into UCAS (STUDCODE, CLSSCODE) values ('1001', '12En1')")
        WordListsLoaded()
        Dim dictionary3 As String = IO.Path.Combine(Application.StartupPath, "dictionary3.txt")
        ' dictionary3.txt is the program's own file, so its text is saved first and written back
        ' in Finally.
        Dim before As String = IO.File.ReadAllText(dictionary3)
        Try
            Menu.strDictArray = {Nothing, "good"}
            Dim r As frmStaffReports = Open(28)
            r.txtReports4.Text = "good zyxwords"
            ' Position 7 lies inside "zyxwords" (characters 5 to 12), and position 2 inside
            ' "qqvtest". miAdd is expected to add the whole word under the caret as a CRLF-ended
            ' line, in click order.
            r.txtReports4.Select(7, 0)
            r.miAdd.PerformClick()
            r.Close()
            Dim u As frmStaffUCAS = Open(32)
            u.txtReports2.Text = "qqvtest good"
            u.txtReports2.Select(2, 0)
            u.miAdd.PerformClick()
            u.Close()
            Assert.Equal(before & "zyxwords" & vbCrLf & "qqvtest" & vbCrLf, IO.File.ReadAllText(dictionary3))
            ' The next start reads the word lists again.
            Menu.strDictArray = {Nothing}
            Menu.BackgroundWorker1.RunWorkerAsync()
            WordListsLoaded()
            Assert.Contains("zyxwords", Menu.strDictArray)
            Assert.Contains("qqvtest", Menu.strDictArray)
        Finally
            IO.File.WriteAllText(dictionary3, before)
        End Try
    End Sub

    ''' <summary>Pupil 1001 late to English (lesson 1 of day 1) on a day with AM and PM rows; year y's English (priority 0) and tutor class (priority 200) of TT, with 1001 in both through table.</summary>
    Private Shared Sub LessonAttendance(ByVal y As String, ByVal table As String)
        ' y is the year prefix; table is the membership table the screen reads, Reps for reports
        ' and UCAS for references.
        Pupils()
        Exec("Insert into Classes (CLSSCODE, Subject, STFFCODE, Report, Priority) values ('" & y & "En1', 'English', 'TT', 1, 0), ('" & y & "Tu', 'Tutor', 'TT', 1, 200)")
        Exec("Insert into " & table & " (STUDCODE, CLSSCODE) values ('1001', '" & y & "En1'), ('1001', '" & y & "Tu')")
        Exec("Insert into Timetable (DAY, PERIOD, CLSSCODE) values (1, 1, '" & y & "En1')")
        ' The day has both AM and PM rows, but the pupil has a single L, for period 1. Both views
        ' are expected to count it once.
        Exec("Insert into TimetableDates (SchoolDate, Sessions, DAYID) values (#2024-11-13#, 'AM', 1), (#2024-11-13#, 'PM', 1)")
        Exec("Insert into ClassAttendance (STUDCODE, AttDate, Period, Attendance) values ('1001', #2024-11-13#, 1, 'L')")
    End Sub

    ''' <summary>The grid's rows, each as its cells run together, joined by commas.</summary>
    Private Shared Function Cells(ByVal g As DataGridView) As String
        ' Cell values are joined per row with no separator and rows by commas, so "L1" is one row
        ' holding a mark and its count.
        Return String.Join(",", g.Rows.Cast(Of DataGridViewRow).Select(Function(r) String.Join("", r.Cells.Cast(Of DataGridViewCell).Select(Function(c) c.Value))))
    End Function

    <Fact>
    Public Sub J67_LessonAttendanceCountedOnceInTheSubjectAndTutorViews()
        LessonAttendance("7", "Reps")
        Dim f As frmStaffReports = Open(28)
        ' PictureBox.Load reads from the ImageLocation the form set; a 1 by 1 image is expected.
        f.imgStudent.Load()
        Assert.Equal(New Size(1, 1), f.imgStudent.Image.Size)
        Assert.Equal("L1", Cells(f.dgvAttendance))
        ' Choosing the second entry of cmbClasses fills the subject attendance grid, which is
        ' expected to show the same single L.
        f.cmbClasses.SelectedIndex = 1
        Assert.Equal("L1", Cells(f.dgvSubjectAttendance))
        f.Close()
    End Sub

    <Fact>
    Public Sub J68_LessonAttendanceCountedOnceInTheSubjectAndTutorViews()
        LessonAttendance("12", "UCAS")
        Dim f As frmStaffUCAS = Open(32)
        f.imgStudent.Load()
        Assert.Equal(New Size(1, 1), f.imgStudent.Image.Size)
        Assert.Equal("L1", Cells(f.dgvAttendance))
        f.cmbClasses.SelectedIndex = 1
        Assert.Equal("L1", Cells(f.dgvSubjectAttendance))
        f.Close()
    End Sub

    <Fact>
    Public Sub J70_CausesForConcernFiltered()
        Pupils()
        ReviewRound()
        ' 1002 gets a resolved concern; 1001 keeps its unresolved one from ReviewRound.
        Exec("Update HTRs set CFC = 'Late work', CFCResolved = 1 where STUDCODE = '1002'")
        Dim f As frmPastoralCFC = Open(43)
        ' Resolved rows start hidden, so one row shows. The raised click toggles chkHideResolved
        ' to show both, and typing a surname filters to 1002's row.
        Assert.Equal("Able", Assert.Single(f.dgvCFC.Rows.Cast(Of DataGridViewRow)).Cells("Surname").Value)
        Raise(f.chkHideResolved, "OnClick", EventArgs.Empty)
        Assert.Equal(2, f.dgvCFC.Rows.Count)
        f.cmbSurname.Text = "Best"
        Assert.Equal("Late work", Assert.Single(f.dgvCFC.Rows.Cast(Of DataGridViewRow)).Cells("CFC").Value)
        f.Close()
    End Sub

    <Fact>
    Public Sub J71_TodaysDetentionsMarkedNotedAndOneGiven()
        Pupils()
        Exec("Insert into Detentions (STUDCODE, STFFCODE, DateGiven, Reason, Present) values ('1001', 'TT', #2024-11-13#, 'Talking', 0)")
        Exec("Insert into Detentions (STUDCODE, STFFCODE, DateGiven, Reason, Present) values ('1002', 'TT', #2024-11-13#, 'Late', 1)")
        ' d is the next weekday after the real today. The term inserted from today to 30 days on
        ' contains it (it is at most three days ahead), so a detention can be given on d.
        Dim d As Date = Today.AddDays(1)
        Do While d.DayOfWeek = DayOfWeek.Saturday Or d.DayOfWeek = DayOfWeek.Sunday
            d = d.AddDays(1)
        Loop
        Exec("Insert into Terms (Term, StartDate, FinishDate) values ('This', #" & Format(Today, "yyyy-MM-dd") & "#, #" & Format(Today.AddDays(30), "yyyy-MM-dd") & "#)")
        ' With calDate on Day, only the two inserted detentions show: 1001 absent and 1002
        ' present.
        Menu.calDate.Value = Day
        Dim f As frmPrefects = Open(44)
        Assert.Equal("Able, Ann (1001)", Assert.Single(f.lstStudentsAbsent.Items.Cast(Of String)))
        f.lstStudentsAbsent.SelectedIndex = 0
        ' Moving 1001 to present makes two present. Index 1 is then 1002, which is marked absent
        ' after a Yes and given a note.
        f.btnMarkPresent.PerformClick()
        Assert.Equal(2, f.lstStudentsPresent.Items.Count)
        f.lstStudentsPresent.SelectedIndex = 1
        Answering(DialogResult.Yes, AddressOf f.btnMarkAbsent.PerformClick)
        f.lstStudentsAbsent.SelectedIndex = 0
        f.txtStudentNotes.Text = "Arrived late"
        f.btnUpdateStudentNotes.PerformClick()
        Assert.Equal("1001True,1002FalseArrived late", Marks("Select STUDCODE, Present, Notes from Detentions order by STUDCODE"))
        f.calDetentionDate.SetDate(d)
        f.txtPrefectReason.Text = "Missed detention"
        Answering(DialogResult.OK, AddressOf f.butGiveDetention.PerformClick)
        ' The new detention's STFFCODE is expected to be the login name.
        Assert.Equal("1002Missed detention" & Environment.UserName, Marks("Select STUDCODE, Reason, STFFCODE from Detentions where DateGiven = #" & Format(d, "yyyy-MM-dd") & "#"))
        f.Close()
    End Sub

    ''' <summary>The plain files the Office stand-ins write while act runs, name and text.</summary>
    Private Shared Function Office(ByVal act As Action) As Dictionary(Of String, String)
        ' The directory is recreated each call and named in EVBETO_OFFICE_OUT before act runs, so
        ' only files written during act are returned. If the directory is never created, GetFiles
        ' throws DirectoryNotFoundException.
        Dim dir As String = IO.Path.Combine(IO.Path.GetTempPath(), "evbeto-staff-office")
        If IO.Directory.Exists(dir) Then IO.Directory.Delete(dir, True)
        Environment.SetEnvironmentVariable("EVBETO_OFFICE_OUT", dir)
        act()
        Return IO.Directory.GetFiles(dir).ToDictionary(Function(x) IO.Path.GetFileName(x), Function(x) IO.File.ReadAllText(x))
    End Function

    ''' <summary>
    ''' Clicks a printout button and waits (30 s at most) until bwHTRs has finished it, its events
    ''' coming back on this thread as they do on the program's (xunit's own context is replaced).
    ''' </summary>
    Private Shared Sub Printout(ByVal f As frmPrintouts, ByVal b As Button)
        ' A BackgroundWorker captures the current SynchronizationContext when started. Setting a
        ' WindowsFormsSynchronizationContext makes its progress and completion events post to this
        ' thread, where DoEvents runs them.
        Threading.SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext)
        ' Clearing lblClass first stops a "Finished" left by an earlier printout from ending the
        ' wait.
        f.lblClass.Text = ""
        b.PerformClick()
        Dim until As Date = Now.AddSeconds(30)
        ' Waits while the worker is busy or the label is not yet "Finished", for up to 30 s. After
        ' a timeout, the assertion fails.
        Do While (f.bwHTRs.IsBusy Or f.lblClass.Text <> "Finished") And Now < until
            Application.DoEvents()
        Loop
        Assert.Equal("Finished", f.lblClass.Text)
    End Sub

    <Fact>
    Public Sub J72_MorningAbsencesAnalysisLeagueTablesAndHousePoints()
        Pupils()
        ReviewRound()
        Exec("Insert into Attendance (STUDCODE, AttDate, Sessionname, Attendance) values ('1001', #2024-11-13#, 'AM', 'I')")
        Exec("Insert into Attendance (STUDCODE, AttDate, Sessionname, Attendance) values ('1002', #2024-11-13#, 'AM', '/')")
        Exec("Update Students set HouseMember = 'Red'")
        Exec("Insert into FormFile (STUDCODE, CLSSCODE, FFDate, HP) values ('1001', '7Sc1', #2024-11-13#, 3)")
        Menu.calDate.Value = Day
        Dim f As frmPrintouts = Open(46)
        Dim files As Dictionary(Of String, String) = Office(AddressOf f.butMorningAbsences.PerformClick)
        Assert.Contains("Ann ABLE (7A),I", files.Values.Single(Function(v) v.Contains("Absences from AM")))
        f.cmbRound.SelectedIndex = 0
        files = Office(Sub() Printout(f, f.butAnalysis))
        ' The Science row is expected as 2 reviews (1 and 4), mean 2.5 and 1 concern. 1003, with
        ' no review rows, is listed as not reviewed.
        Assert.Contains("Science" & vbTab & "2" & vbTab & "2.5" & vbTab & "1", files.Values.Single())
        Assert.Contains("Not reviewed: Cy Cole (7A)", files.Values.Single())
        f.tbcPrintouts.SelectedTab = f.tbHTRs
        f.cmbRound2.SelectedIndex = 0
        files = Office(Sub() Printout(f, f.butLeague))
        ' 1001's 1.25 is the lesson-weighted mean, (1×3 + 2×1) / 4, from three Science lessons and
        ' one English. 1002 has 4, and 1003 comes last as not reviewed.
        Assert.Contains("1,Ann Able,7A,1.25,,\n2,Ben Best,7A,4,,\nNot reviewed,Cy Cole,7A".Replace("\n", vbLf), files.Values.Single())
        f.tbcPrintouts.SelectedTab = f.tbHP
        ' Flipping chkWholeYear and then setting it True fires CheckedChanged whatever its
        ' starting state, and leaves it ticked.
        f.chkWholeYear.Checked = Not f.chkWholeYear.Checked
        f.chkWholeYear.Checked = True
        Assert.Contains("Red,3,3", String.Join("", Office(AddressOf f.butExport.PerformClick).Values))
        f.Close()
    End Sub

    <Fact>
    Public Sub J73_SenSupportRowsAddedEditedExportedRemoved()
        Pupils()
        ' SENStage K puts 1001 on the list; butAdd is expected to create a row dated today for TT.
        Exec("Update Students set SENStage = 'K' where STUDCODE = '1001'")
        Dim f As frmSENSupport = Open(45)
        f.butAdd.PerformClick()
        Dim g As DataGridView = f.dgvRecords
        ' Each Put leaves to the other column, so both cells of the same row are saved before the
        ' table is read.
        Put(g, g.Columns("Behaviour").Index, 0, "3", g.Columns("Comments").Index)
        Put(g, g.Columns("Comments").Index, 0, "Settled well", g.Columns("Behaviour").Index)
        Assert.Equal("1001TT3Settled well", Marks("Select STUDCODE, STFFCODE, Behaviour, Comments from SENSupport where SupportDate = #" & Format(Today, "yyyy-MM-dd") & "#"))
        Assert.Contains("Settled well", String.Join("", Office(AddressOf f.butExport.PerformClick).Values))
        g.ClearSelection()
        g.Rows(0).Selected = True
        ' The selected row is removed after a Yes, leaving SENSupport empty.
        Answering(DialogResult.Yes, AddressOf f.butRemove.PerformClick)
        Assert.Equal("0", Marks("Select Count(*) from SENSupport"))
        f.Close()
    End Sub
End Class
