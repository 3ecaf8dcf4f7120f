''' <summary>
''' The nine screens of issue 7 (J44, J54, J58, J63, J65, J66), each opened from its newMenus row as
''' frmMenu.MenuClick opens it, on rows made here.
''' </summary>
Public Class MissingScreensTests
    ''' <summary>
    ''' The screens read shared state from this default frmMenu instance, such as calDate as the
    ''' working date, so setting it here changes what they show.
    ''' </summary>
    Private Shared ReadOnly Property Menu As frmMenu
        Get
            Return Global.EvbeTo.My.MyProject.Forms.frmMenu
        End Get
    End Property

    ''' <summary>
    ''' Each test starts from a fresh database as staff 'ABC', the teacher of 10A/Ma in ClassOfTwo,
    ''' with today as the working date that the registration screen looks up in TimetableDates.
    ''' </summary>
    Private Shared Sub Start()
        TestDatabase.Fresh()
        Database.stffcode = "ABC"
        Menu.calDate.Value = Now.Date
    End Sub

    ''' <summary>Opens the screen of a newMenus row as frmMenu.MenuClick makes it: by name, with the row's Flags.</summary>
    Private Shared Function FromMenu(Of T As SAForm)(ByVal id As Integer) As T
        ' Rows(0) throws if the id has no newMenus row.
        Dim r As DataRow = Database.GetDatabaseTable("Select FormName, Flags from newMenus where newMenusID = " & id, Database.dcSchool).Rows(0)
        Dim f As SAForm = ObjectFinder.CreateForm(r("FormName"), "F")
        ' Appending "" turns a DBNull Flags into an empty string before it is assigned.
        f.StartFlag = r("Flags") & ""
        f.Show()
        ' DoEvents lets the load and activation work queued by Show run before the test asserts on
        ' the form.
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>Types v into a cell and leaves it, as a user does, which raises CellValidated.</summary>
    Private Shared Sub Edit(ByVal g As DataGridView, ByVal col As String, ByVal row As Integer, ByVal v As String)
        g.CurrentCell = g(col, row)
        g.BeginEdit(True)
        g.EditingControl.Text = v
        ' BeginEdit(True) selects the cell's text so setting EditingControl.Text replaces it;
        ' moving to column 0 of the same row commits the edit, and that commit raises
        ' CellValidated and the screen's save.
        g.CurrentCell = g(0, row)
    End Sub

    Private Shared Function Look(ByVal sql As String) As Object
        ' Gives the first column of the first row of sql, read from the school database.
        Return Database.LookUpInfo(sql, 0, 0, Database.dcSchool)
    End Function

    ''' <summary>
    ''' htr sets only 10A/Ma's HTR column; the class 10B/Ma belongs to 'XYZ' and is not 'ABC's own,
    ''' so each screen's class list is expected to hold 10A/Ma alone, with both students enrolled
    ''' through Reps.
    ''' </summary>
    Private Shared Sub ClassOfTwo(ByVal htr As Integer)
        TestDatabase.Exec("Insert into Subjects (Subject, Code, KASubject, AcademicSubject, ColourRed, ColourGreen, ColourBlue) values ('Maths', 'Ma', 'Maths', 1, 0, 0, 255)")
        TestDatabase.Exec("Insert into Classes (CLSSCODE, Subject, STFFCODE, HTR) values ('10A/Ma', 'Maths', 'ABC', " & htr & "), ('10B/Ma', 'Maths', 'XYZ', 1)")
        TestDatabase.Exec("Insert into Students (STUDCODE, Forename, Surname, RegistrationGroup, CurrentStudent) values ('S1', 'Ann', 'Able', '10A', 1), ('S2', 'Ben', 'Baker', '10A', 1)")
        TestDatabase.Exec("Insert into Reps (STUDCODE, CLSSCODE) values ('S1', '10A/Ma'), ('S2', '10A/Ma')")
    End Sub

    <Fact>
    Public Sub KeyAssessmentsListTheClassesKAsAndSavePastedMarks()
        Start()
        ClassOfTwo(0)
        ' KAD 7 is Year 10, matching the class, and KAD 8 is Year 9, so columns are named "K" &
        ' KADID and only K7 should appear.
        TestDatabase.Exec("Insert into KAD (KADID, Subject, Year, KAIndex, Label, Description) values (7, 'Maths', '10', 1, 'KA1', 'Algebra'), (8, 'Maths', '9', 1, 'Old', 'Year 9')")
        Using f As frmStaffKAs = FromMenu(Of frmStaffKAs)(39)
            Assert.Equal(New Object() {"10A/Ma"}, f.cmbClass.Items.Cast(Of Object).ToArray())
            Assert.True(f.dgvKA.Columns.Contains("K7"))
            Assert.False(f.dgvKA.Columns.Contains("K8"))
            Assert.Equal("Able, Ann", f.dgvKA(0, 0).Value)
            f.dgvKA.CurrentCell = f.dgvKA("K7", 0)
            ' Pasting two lines from K7 in row 0 fills rows 0 and 1, giving S1 "B" and S2 "C".
            Clipboard.SetText("B" & vbCrLf & "C" & vbCrLf)
            Database.PasteIntoGrid(f.dgvKA)
            Assert.Equal("B", Look("Select KALevel from KA where KADID = 7 and STUDCODE = 'S1'"))
            Assert.Equal("C", Look("Select KALevel from KA where KADID = 7 and STUDCODE = 'S2'"))
            Edit(f.dgvKA, "K7", 0, "A")
            ' Overwriting S1 with "A" leaves the count at 2, so a cell edit updates the existing
            ' KA row instead of adding one.
            Assert.Equal(2L, Look("Select count(*) from KA"))
            Assert.Equal("A", Look("Select KALevel from KA where KADID = 7 and STUDCODE = 'S1'"))
        End Using
    End Sub

    <Fact>
    Public Sub StaffReviewsKeepListedValuesInTheOpenRound()
        Start()
        ClassOfTwo(1)
        ' Round 5 runs from 2000 to 2999, so it is open today and covers year 10; opening the
        ' screen is expected to create one HTRs row per student of 10A/Ma (checked below).
        TestDatabase.Exec("Insert into HTRDates (HTRDatesID, HTRRound, StartDate, EndDate, Years) values (5, 2, '2000-01-01 00:00:00', '2999-01-01 00:00:00', '/10/')")
        ' ListValues '/a/b/c/' is the allowed list: typed "B" is kept as "b", while "Q" is not in
        ' it and leaves both the cell and the row at "b".
        TestDatabase.Exec("Insert into HTRFields (FieldName, Description, Years, DisplayOrder, ListValues, Type) values ('Effort', 'Effort grade', '/10/', 1, '/a/b/c/', 'E')")
        Using f As frmStaffReviews = FromMenu(Of frmStaffReviews)(27)
            Assert.Equal(New Object() {"10A/Ma"}, f.lstClass.Items.Cast(Of Object).ToArray())
            Assert.Equal(2L, Look("Select count(*) from HTRs where DatesID = 5 and CLSSCODE = '10A/Ma'"))
            Edit(f.dgvReviews, "Effort", 1, "B")
            Assert.Equal("b", Look("Select Effort from HTRs where STUDCODE = 'S2'"))
            Edit(f.dgvReviews, "Effort", 1, "Q")
            Assert.Equal("b", f.dgvReviews("Effort", 1).Value)
            Assert.Equal("b", Look("Select Effort from HTRs where STUDCODE = 'S2'"))
        End Using
    End Sub

    <Fact>
    Public Sub ClassRegistrationSavesCodesForTheWorkingDatesLesson()
        Start()
        ClassOfTwo(0)
        ' Today maps to DAYID 3, so of the Timetable rows only (3, 2, 'R1', '10A/Ma') is 'ABC's
        ' lesson today: (3, 4) is another teacher's class and (4, 1) is another day.
        TestDatabase.Exec("Insert into TimetableDates (SchoolDate, Sessions, DAYID) values ('" & Format(Now.Date, "yyyy-MM-dd") & " 00:00:00', 'AM', 3)")
        TestDatabase.Exec("Insert into Timetable (DAY, PERIOD, ROOM, CLSSCODE) values (3, 2, 'R1', '10A/Ma'), (3, 4, 'R2', '10B/Ma'), (4, 1, 'R1', '10A/Ma')")
        Using f As frmStaffClassRegistration = FromMenu(Of frmStaffClassRegistration)(21)
            Assert.Equal(New Object() {"Period 2: 10A/Ma (R1)"}, f.lstLessons.Items.Cast(Of Object).ToArray())
            Assert.Equal("S2", CType(f.dgvAttend("Student", 1), FormFileCell).STUDCODE)
            ' Lower-case "n" is saved as "N", "Q" is refused, and an empty mark deletes the
            ' attendance row, which is why the count drops to 0.
            Edit(f.dgvAttend, "Mark", 1, "n")
            Assert.Equal("N", Look("Select Attendance from ClassAttendance where STUDCODE = 'S2' and Period = 2"))
            Edit(f.dgvAttend, "Mark", 1, "Q")
            Assert.Equal("N", f.dgvAttend("Mark", 1).Value)
            Edit(f.dgvAttend, "Mark", 1, "")
            Assert.Equal(0L, Look("Select count(*) from ClassAttendance"))
            Dim ticked As String = Nothing
            ' PerformClick below opens dlgFormFile modally and blocks, so this timer, ticking
            ' inside that modal loop, records the ticked students, types a comment and presses OK
            ' to let the click return.
            Dim t As New Timer With {.Interval = 50}
            AddHandler t.Tick, Sub()
                                   Dim d As dlgFormFile = Application.OpenForms.OfType(Of dlgFormFile).FirstOrDefault()
                                   If d Is Nothing OrElse Not d.Visible Then Exit Sub
                                   ticked = String.Join("|", d.clbStudents.CheckedItems.Cast(Of Object))
                                   d.txtComment.Text = "Good"
                                   d.OK_Button.PerformClick()
                               End Sub
            t.Start()
            f.dgvAttend.CurrentCell = f.dgvAttend("Student", 0)
            ' Selecting both student cells is what makes the dialog open with both students
            ' ticked.
            f.dgvAttend("Student", 1).Selected = True
            f.butFormFile.PerformClick()
            ' Disposed after the modal dialog returns, so the handler cannot fire again later.
            t.Dispose()
            Assert.Equal("Ann Able|Ben Baker", ticked)
            ' One FormFile row is expected for each ticked student, tagged with the lesson's class
            ' and period.
            Assert.Equal(2L, Look("Select count(*) from FormFile where CLSSCODE = '10A/Ma' and Period = 2 and Comment = 'Good'"))
            Menu.calDate.Value = Now.Date.AddDays(1)
            ' Tomorrow has no TimetableDates row; calling the Activated handler directly makes the
            ' screen reload its lessons from the new date, leaving the list empty.
            f.frmStaffClassRegistration_Activated(f, EventArgs.Empty)
            Assert.Equal(0, f.lstLessons.Items.Count)
        End Using
    End Sub

    <Fact>
    Public Sub SeatingPlanFillsTheRoomsInOrder()
        Start()
        ' These tables live in the admissions database, and each insert's Success is checked.
        Dim a As Func(Of String, Boolean) = Function(sql) Database.ExecuteQuery(sql, Database.dcAdmissions).Success
        Assert.True(a("Insert into Templates (TemplatesID, TemplateName, Columns, Rows) values (1, 'Pairs', 2, 2)"))
        ' FillOrder, not insertion order, sets the list: Hall (01) comes before Library (02), and
        ' Gym is GHS, so it is absent while SGS is shown.
        Assert.True(a("Insert into Rooms (Room, Description, School, FillOrder, Template) values ('02', 'Library', 'SGS', 2, 1), ('01', 'Hall', 'SGS', 1, 1), ('09', 'Gym', 'GHS', 1, 1)"))
        For i As Integer = 1 To 6
            ' Five SGS children and one GHS; with a 2×2 template per room, Hall's four seats take
            ' Name1 to Name4, so Library's first seat holds Name5 and its second is empty.
            Assert.True(a("Insert into aspnet_Children (FirstName, LastName, TestAt, TimeRequired, Seating) values ('C', 'Name" & i & "', '" & IIf(i = 6, "GHS", "SGS") & "', 'AM', 'N')"))
        Next
        Using f As frmAdmissionsSeatingPlans = FromMenu(Of frmAdmissionsSeatingPlans)(74)
            Assert.Equal(New Object() {"Hall (01)", "Library (02)"}, f.lstRooms.Items.Cast(Of Object).ToArray())
            f.lstRooms.SelectedIndex = 1
            Assert.StartsWith("Name5, C", f.dgvSeats(0, 0).Value)
            Assert.Null(f.dgvSeats(1, 0).Value)
            ' Switching to GHS sets SC and shows Gym, the only GHS room, with its only child,
            ' Name6.
            f.rbGHS.Checked = True
            Assert.Equal("GHS", f.SC)
            Assert.StartsWith("Name6, C", f.dgvSeats(0, 0).Value)
        End Using
    End Sub

    <Fact>
    Public Sub RoomTemplatesAddATemplateAndShowEachRoomsOwn()
        Start()
        ' Room 01 names template 1 before any template exists; the check on cmbTemplate expects it
        ' to resolve to the template added by the button below.
        Assert.True(Database.ExecuteQuery("Insert into Rooms (Room, School, Template) values ('01', 'SGS', 1)", Database.dcAdmissions).Success)
        Using f As frmAdmissionsRoomTemplates = FromMenu(Of frmAdmissionsRoomTemplates)(75)
            f.txtName.Text = "Hall"
            f.udColumns.Value = 6
            f.udRows.Value = 5
            f.butTemplateAdd.PerformClick()
            Assert.Equal(6, Database.LookUpInfo("Select Columns from Templates where TemplateName = 'Hall'", 0, 0, Database.dcAdmissions))
            f.lstRooms.SelectedIndex = 0
            Assert.Equal("Hall", f.cmbTemplate.Text)
            f.butView.PerformClick()
            ' View is expected to collapse the template editing panel.
            Assert.True(f.scTemplates.Panel1Collapsed)
        End Using
    End Sub

    <Fact>
    Public Sub StaffSubjectsAddAndEditATeachersSubjects()
        Start()
        TestDatabase.Exec("Insert into Staff (STFFCODE, Forename, Surname, Teaching) values ('ABC', 'Al', 'Cole', 1)")
        TestDatabase.Exec("Insert into Subjects (Subject) values ('Art'), ('Maths')")
        Using f As frmTimetablingStaffSubjects = FromMenu(Of frmTimetablingStaffSubjects)(59)
            f.cmbSubject.Text = "Maths"
            ' Adds Maths to the subjects of 'ABC', the staff code set in Start.
            f.butAdd.PerformClick()
            Assert.Equal(1, f.dgvSubjects.Rows.Count)
            ' The Years cell is saved to StaffSubjects as soon as the edit is validated.
            Edit(f.dgvSubjects, "Years", 0, "12/13/")
            Assert.Equal("12/13/", Look("Select years from StaffSubjects where STFFCODE = 'ABC' and Subject = 'Maths'"))
        End Using
    End Sub

    <Fact>
    Public Sub MatrixCountsThePupilsInEachOption()
        Start()
        TestDatabase.Exec("Insert into Blocks (BlocksID, BYear, Description) values (1, 12, 'A'), (2, 12, 'B'), (3, 13, 'C')")
        ' Options 1 and 2 are in block 1 and option 3 in block 2; within a column options go by
        ' Item, so Maths (Item 1) sits above Physics (Item 2).
        TestDatabase.Exec("Insert into Options (OptionsID, BlockID, Item, Subject) values (1, 1, 2, 'Physics'), (2, 1, 1, 'Maths'), (3, 2, 1, 'Art')")
        ' Counts come from OptionList: Maths has S1 and S2 (2), Art has S1 (1), Physics none (0).
        TestDatabase.Exec("Insert into OptionList (OptionsID, STUDCODE) values (2, 'S1'), (2, 'S2'), (3, 'S1')")
        Using f As frmTimetablingMatrix = FromMenu(Of frmTimetablingMatrix)(60)
            Assert.Equal("Maths (2)", f.dgvMatrix("B1", 0).Value)
            Assert.Equal("Physics (0)", f.dgvMatrix("B1", 1).Value)
            Assert.Equal("Art (1)", f.dgvMatrix("B2", 0).Value)
            f.rbY13.Checked = True
            ' Year 13 has the single block 3, so one column is left.
            Assert.Equal(1, f.dgvMatrix.Columns.Count)
        End Using
    End Sub

    <Fact>
    Public Sub BlockFitAndAdminShowTheDraftTimetableOfAYear()
        Start()
        ' Cell styles are defined before any grid opens, since the timetabling screens use them.
        Database.DefineCellStyles()
        TestDatabase.Exec("Update CurrentSchool set NCYears = '/10/11/'")
        TestDatabase.Exec("Insert into Subjects (Subject, Code) values ('Maths', 'Ma')")
        TestDatabase.Exec("Insert into Blocks (BlocksID, BYear, Description) values (1, 10, 'X'), (2, 11, 'Y')")
        TestDatabase.Exec("Insert into Options (OptionsID, BlockID, Item, Subject) values (1, 1, 1, 'Maths'), (2, 2, 1, 'Maths')")
        TestDatabase.Exec("Insert into OptionSplit (OptionSplitID, OptionsID, STFFCODE, Lessons) values (4, 1, 'ABC', 1)")
        Dim d As Object = Look("Select min(DAYID) from Days")
        ' The first day and its first teaching lesson come from the fresh database's own Days and
        ' Lessons, so the inserted NewTT rows land on a real slot.
        Dim p As Object = Look("Select min(Lesson) from Lessons inner join Days on Lessons.PatternID = Days.LessonPatternID where TeachingPeriod = true and Days.DAYID = " & d)
        ' The Year 10 entry carries split 4 (staff 'ABC', room R1); the Year 11 entry has an empty
        ' split.
        TestDatabase.Exec("Insert into NewTT (DAY, PERIOD, BID, OID, OSID, ROOM) values (" & d & ", " & p & ", 1, 1, '4', 'R1'), (" & d & ", " & p & ", 2, 2, '', 'R2')")
        Using fit As frmTimetablingBlockFit = FromMenu(Of frmTimetablingBlockFit)(61)
            ' The single NewTT row of a Year 10 block gives one period used.
            Assert.Equal("Periods used in timetable by Year 10: 1", fit.lblPeriods.Text)
            Assert.Contains(fit.dgvFit.Rows.Cast(Of DataGridViewRow).SelectMany(Function(r) r.Cells.Cast(Of DataGridViewCell)), Function(c) (c.Value & "").Contains("X"))
        End Using
        Using admin As frmTimetablingAdmin = FromMenu(Of frmTimetablingAdmin)(62)
            ' Only the entry with split 4 is expected, showing that split's staff and room.
            Assert.Equal(1, admin.dgvTT.Rows.Count)
            Assert.Equal("ABC", admin.dgvTT("Staff", 0).Value)
            Assert.Equal("R1", admin.dgvTT("Room", 0).Value)
        End Using
    End Sub
End Class
