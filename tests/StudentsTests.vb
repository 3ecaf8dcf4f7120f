Imports System.IO
Imports System.Reflection

''' <summary>Issue 10: the pupil screens (frmStudentsShow, dlgStudentAdd, frmVirtual) opened as frmMenu opens them.</summary>
Public Class StudentsTests
    Implements IDisposable
    ''' <summary>
    ''' The working day that Seed sets falls on a Monday, and the seeded timetabledates rows give it
    ''' dayid 1, which matches the day-1 timetable row. The next day has dayid 2 and no lessons.
    ''' </summary>
    Private Shared ReadOnly Day As New Date(2025, 1, 6)
    ''' <summary>
    ''' Per-test hook that Auto calls on each modal form before it looks for an OK button. Dispose
    ''' clears it so one test's hook cannot act in the next.
    ''' </summary>
    Private Shared fill As Action(Of Form)

    ''' <summary>
    ''' xUnit makes a new instance for each test, so this constructor and Dispose bracket every test
    ''' with the Idle handler. RemoveHandler with AddressOf on the same Shared method builds an
    ''' equal delegate, so the removal matches.
    ''' </summary>
    Public Sub New()
        AddHandler Application.Idle, AddressOf Auto
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        RemoveHandler Application.Idle, AddressOf Auto
        fill = Nothing
    End Sub

    Private Shared Function Menu() As frmMenu
        ' The default frmMenu instance, shared by every test in the run and never closed here.
        Return EvbeTo.My.MyProject.Forms.frmMenu
    End Function

    Private Shared Sub SetDay(d As Date)
        ' The working date is driven through the menu's calendar, the same control a user changes.
        Menu().calDate.Value = d
    End Sub

    ''' <summary>Three pupils (Anna and Ben Smith, Cara Jones), Anna's class in room R1 on the working day, her mother.</summary>
    Private Shared Sub Seed()
        TestDatabase.Fresh()
        Database.Licenced = True
        Database.LicenceDate = Today.AddDays(30) ' else the menu's status timer closes the expired demo, and the runner, within seconds
        ' The menu is shown only the first time and then reused, so screens opened by Open have an
        ' MDI parent.
        If Not Menu().Visible Then Menu().Show()
        ' Staff code T1 matches the seeded staff row whose login is the current Windows user name.
        Database.stffcode = "T1"
        ' The rows link together: pupil 00001 is in group 7A, whose tutor is T1 and home room is
        ' R1. That pupil takes class 7A/Ma, which is timetabled day 1 period 1 in R1, and R1 sits
        ' on map 1 at (100,50). Pupil 00002 shares the surname and group, and pupil 00003 is in
        ' 7B.
        For Each s As String In {
            "Insert into staff (stffcode,title,forename,surname,email,login,type) values ('T1','Mr','Tom','Teacher','t1@school.example','" & Environment.UserName & "','S'),('T2','Ms','Amy','Other','t2@school.example','t2','S')",
            "Insert into students (studcode,forename,middlenames,surname,registrationgroup,gender,currentstudent,dob) values ('00001','Anna','','Smith','7A','F',1,'2012-03-04 00:00:00'),('00002','Ben','','Smith','7A','M',1,null),('00003','Cara','','Jones','7B','F',1,null)",
            "Insert into registrationgroup (reggroup,stffcode,homeroom) values ('7A','T1','R1')",
            "Insert into subjects (subject,code,backcolour) values ('Maths','Ma',-256)",
            "Insert into classes (clsscode,subject,stffcode) values ('7A/Ma','Maths','T1')",
            "Insert into reps (studcode,clsscode) values ('00001','7A/Ma')",
            "Insert into timetable (day,period,room,clsscode) values (1,1,'R1','7A/Ma')",
            "Insert into rooms (roomcode,roomdescription,mapid,xcoord,ycoord) values ('R1','Room One',1,100,50)",
            "Insert into map (mapid,description,filename) values (1,'Site','site.png')",
            "Insert into timetabledates (schooldate,sessions,dayid) values ('2025-01-06 00:00:00','AM',1),('2025-01-06 00:00:00','PM',1),('2025-01-07 00:00:00','AM',2)",
            "Insert into terms (term,startdate) values ('Spring','2025-01-01 00:00:00')",
            "Insert into contacts (studcode,priority,title,forename,surname,relationship,parental,address1,town) values ('00001',1,'Mrs','Jane','Smith','MOTHER',1,'1 High St','Leeds')"}
            TestDatabase.Exec(s)
        Next
        ' The day is set last, after all the rows exist.
        SetDay(Day)
    End Sub

    ''' <summary>
    ''' Creates the pupil screen by name with flag "F", clears StartFlag, parents it to the menu,
    ''' shows it maximised, clears the list lock, and then switches to the requested tab before
    ''' choosing the pupil.
    ''' </summary>
    Private Shared Function Open(Optional code As String = "00001", Optional tab As String = "") As frmStudentsShow
        Dim f As SAForm = CType(ObjectFinder.CreateForm("frmStudentsShow", "F"), SAForm)
        f.StartFlag = ""
        f.MdiParent = Menu()
        f.Show()
        f.WindowState = FormWindowState.Maximized
        Dim s As frmStudentsShow = f
        s.UcStudents.chkLock.Checked = False
        ' The comparison is true for any non-empty name, so the default empty tab leaves the
        ' screen on whatever tab it opened with.
        If tab > "" Then s.tabStudents.SelectedTab = s.tabStudents.TabPages(tab)
        Pick(s, code)
        Return s
    End Function

    ''' <summary>
    ''' List entries end in the code in parentheses, as J12 shows with "..., 7A (00001)". An unknown
    ''' code makes FindIndex return -1, and setting SelectedIndex to -1 clears the selection.
    ''' </summary>
    Private Shared Sub Pick(f As frmStudentsShow, code As String)
        With f.UcStudents.lstStudents
            .SelectedIndex = .Items.Cast(Of String).ToList.FindIndex(Function(x) x.Contains("(" & code & ")"))
        End With
    End Sub

    ''' <summary>Answers every modal dialog while a test runs: fill (when set) then OK / Yes, else Close.</summary>
    Private Shared Sub Auto(o As Object, e As EventArgs)
        For Each frm As Form In Application.OpenForms.Cast(Of Form).ToList
            If Not frm.Modal Then Continue For
            If fill IsNot Nothing Then fill(frm)
            Dim b As Button = All(frm).OfType(Of Button).FirstOrDefault(Function(x) x.Name = "OK_Button" Or {"OK", "Yes"}.Contains(x.Text.Replace("&", "")))
            If b IsNot Nothing Then b.PerformClick() Else frm.Close()
        Next
    End Sub

    ''' <summary>
    ''' Look and Count wrap the two Database lookups the assertions use, both against dcSchool.
    ''' </summary>
    Private Shared Function Look(sql As String) As Object
        Return Database.LookUpInfo(sql, 0, 0, Database.dcSchool)
    End Function

    Private Shared Function Count(sql As String) As Integer
        Return Database.FindRecords(sql, Database.dcSchool)
    End Function

    ''' <summary>
    ''' Creates the folder, then writes a blank 400×300 bitmap. Save with only a file name writes
    ''' PNG for a new in-memory bitmap.
    ''' </summary>
    Private Shared Sub Picture(file As String)
        Directory.CreateDirectory(Path.GetDirectoryName(Path.GetFullPath(file)))
        Using b As New Bitmap(400, 300)
            b.Save(file)
        End Using
    End Sub

    <Fact>
    Public Sub J11_EveryTabFillsForTheChosenPupil()
        Seed()
        Dim f = Open()
        Assert.Equal("Anna Smith", f.lblName.Text)
        Assert.Equal("Smith", f.txtName3.Text)
        ' The seeded birth value with a zero time shows as day, short month and year.
        Assert.Equal("04 Mar 2012", f.txtName5.Text)
        Assert.True(f.optFemale.Checked)
        ' The tutor comes from the registrationgroup row for 7A, whose stffcode is T1.
        Assert.Equal("Tom Teacher", f.txtFT.Text)
        Assert.Equal("F", Look("Select gender from students where studcode = '00001'"))
        f.tabStudents.SelectedTab = f.tabContacts
        Assert.Equal("Mrs Jane Smith", f.dgvContacts(1, 0).Value)
        Assert.Equal("Leeds", f.txtContact9.Text)
        f.tabStudents.SelectedTab = f.tabClasses
        Assert.Equal("Maths", f.dgvClasses(1, 0).Value)
        f.tabStudents.SelectedTab = f.tabTimetable
        Assert.Contains(f.dgvTT.Rows.Cast(Of DataGridViewRow), Function(r) (r.Cells("P1").Value & "").Contains("Ma"))
        ' The remaining tabs are only selected one after another, so the test needs their filling
        ' to raise nothing. The admin tab must then show the pupil code.
        For Each t As TabPage In {f.tabAdmin, f.tabSensitive, f.tabAttendance, f.tabHP, f.tabDis, f.tabSENEvents}
            f.tabStudents.SelectedTab = t
        Next
        Assert.Equal("00001", f.txtAdmin1.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub J12_AnEditedFieldIsSavedAndTheListFollows()
        Seed()
        Dim f = Open()
        f.txtName3.Text = "Smyth"
        ' The save is tied to Validated rather than to the text changing, so the test raises that
        ' event after typing.
        Raise(f.txtName3, "OnValidated")
        Assert.Equal("Smyth", Look("Select surname from students where studcode = '00001'"))
        ' The list entry is rebuilt as forename, two spaces, surname in capitals, group and the
        ' code in parentheses.
        Assert.Equal("Anna  SMYTH, 7A (00001)", f.UcStudents.lstStudents.Text)
        f.tabStudents.SelectedTab = f.tabMedical
        Raise(f.chkMedical1, "OnClick")
        Assert.Equal(True, Look("Select medicalflag from students where studcode = '00001'"))
        f.Close()
    End Sub

    <Fact>
    Public Sub J13_ContactsAreAddedEditedReorderedAndDeleted()
        Seed()
        Dim f = Open(tab:="tabContacts")
        ' Button1 adds a "New Contact" row at index 1, below the seeded parent.
        f.Button1.PerformClick()
        Assert.Equal("New Contact", f.dgvContacts(1, 1).Value)
        f.txtContact2.Text = "Joan"
        Raise(f.txtContact2, "OnValidated")
        Assert.Equal(1, Count("Select * from contacts where forename = 'Joan'"))
        ' One small scroll step from 1 to 0 moves the new contact to the top row, ahead of the
        ' parent.
        Raise(f.VScrollBar1, "OnScroll", New ScrollEventArgs(ScrollEventType.SmallDecrement, 1, 0))
        Assert.Equal("Joan Contact", f.dgvContacts(1, 0).Value)
        ' Button2 deletes the contact that was just moved, both from the table and from the grid,
        ' leaving only the parent.
        f.Button2.PerformClick()
        Assert.Equal(0, Count("Select * from contacts where forename = 'Joan'"))
        Assert.Equal(1, f.dgvContacts.Rows.Count)
        f.Close()
    End Sub

    <Fact>
    Public Sub J14_APupilIsAddedWithTheNextFreeCodeSkipping8And9()
        Seed()
        ' Codes starting with 8 and 9 are occupied, yet the next code must be 00004, the one after
        ' 00001–00003, so those ranges are passed over.
        TestDatabase.Exec("Insert into students (studcode,surname) values ('81234','X'),('90000','Y')")
        Dim f = Open()
        Dim shown As String = ""
        ' The hook acts only on dlgStudentAdd while its first name is still empty, so it fills the
        ' dialog once. It records the proposed code, the visibility of optNone and optMale and
        ' whether optFemale is checked, then types the names and the birth date.
        fill = Sub(d)
                   Dim a As dlgStudentAdd = TryCast(d, dlgStudentAdd)
                   If a Is Nothing OrElse a.txtName1.Text > "" Then Return
                   shown = a.txtName4.Text & " " & a.optNone.Visible & a.optMale.Visible & a.optFemale.Checked
                   a.txtName1.Text = "Dan" : a.txtName3.Text = "Dee" : a.txtName5.Text = "2013-02-01"
               End Sub
        f.butStudentAdd.PerformClick()
        ' Booleans join as text, so "00004 FalseTrueTrue" reads as: code 00004, optNone hidden,
        ' optMale shown, female preselected. The saved gender is then F.
        Assert.Equal("00004 FalseTrueTrue", shown)
        Assert.Equal("F", Look("Select gender from students where studcode = '00004' and surname = 'Dee'"))
        Assert.Contains("(00004)", f.UcStudents.lstStudents.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub J15_SiblingsLinkTransitivelyAndUnlink()
        Seed()
        Dim f = Open()
        ' At first the only candidate is the other pupil with the same surname. Double spaces are
        ' collapsed before comparing.
        Assert.Equal({"Ben Smith (7A)"}, f.clbSiblings.Items.Cast(Of String).Select(Function(x) x.Replace("  ", " ")))
        f.butSiblingsShow.PerformClick()
        f.clbSiblings.SetItemChecked(0, True)
        f.butAddSiblings.PerformClick()
        Pick(f, "00003")
        f.chkSiblingLimit.Checked = False
        f.clbSiblings.SetItemChecked(f.clbSiblings.Items.Cast(Of String).ToList.FindIndex(Function(x) x.StartsWith("Ben")), True)
        f.butAddSiblings.PerformClick()
        ' After 00001–00002 and then 00003–00002 are linked, three rows are expected: the two
        ' direct links plus 00001–00003, carried over through 00002.
        Assert.Equal(3, Count("Select * from siblings"))
        Assert.Equal(2, f.dgvSiblings.Rows.Count)
        f.dgvSiblings.CurrentCell = f.dgvSiblings.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells("Fullname").Value.StartsWith("Ben")).Cells("Fullname")
        f.butSiblingRemove.PerformClick()
        ' Removing 00002 from 00003's siblings deletes both of 00002's links and keeps the
        ' 00001–00003 row.
        Assert.Equal(1, Count("Select * from siblings where studcode1 in ('00001','00003') and studcode2 in ('00001','00003')"))
        Assert.Equal(1, Count("Select * from siblings"))
        f.Close()
    End Sub

    <Fact>
    Public Sub J16_FSMPeriodsAreAddedEditedFinishedAndRemoved()
        Seed()
        Dim f = Open(tab:="tabSensitive")
        f.butFSMAdd.PerformClick()
        ' A new free-meals period starts on the working day.
        Assert.Equal(Day, f.dgvFSM("StartDate", 0).Value)
        f.dgvFSM("StartDate", 0).Value = New Date(2025, 1, 2)
        ' The edit is saved on CellValidated, which setting Value does not raise, so the test
        ' raises it for that column in row 0.
        Raise(f.dgvFSM, "OnCellValidated", New DataGridViewCellEventArgs(f.dgvFSM.Columns("StartDate").Index, 0))
        Assert.Equal(New Date(2025, 1, 2), Look("Select startdate from fsm"))
        f.butFinishFSM.PerformClick()
        Assert.Equal(Day, f.dgvFSM("FinishDate", 0).Value)
        ' Remove works on the current row, so a cell in row 0 is made current first.
        f.dgvFSM.CurrentCell = f.dgvFSM("StartDate", 0)
        f.butFSMRemove.PerformClick()
        Assert.Equal(0, Count("Select * from fsm"))
        f.Close()
    End Sub

    <Fact>
    Public Sub J17_HousePointsAreAwardedOnSchoolDaysAndRemoved()
        Seed()
        Dim f = Open(tab:="tabHP")
        ' The points (pie and bar) the chart was last asked to repaint with.
        Dim drawn As Integer = -1
        ' After each repaint request, drawn holds the total number of points over all series; -1
        ' means the chart has not been invalidated yet.
        AddHandler f.chtHP.Invalidated, Sub() drawn = f.chtHP.Series.Sum(Function(x) x.Points.Count)
        f.txtComment.Text = "Great work"
        f.butHPadd.PerformClick()
        Assert.Equal("House Points this year: 1", f.gbHP.Text)
        Assert.Equal(1, f.chtHP.Series("Group").Points.Count)
        ' One award gives the Group series one point, and the total across both series is 2.
        Assert.Equal(2, drawn)
        ' The new working day falls on a Saturday, and an award attempted on it must leave
        ' formfile with only the first row.
        SetDay(New Date(2025, 1, 11))
        f.txtComment.Text = "Weekend"
        f.butHPadd.PerformClick()
        Assert.Equal(1, Count("Select * from formfile"))
        f.dgvHPs("Selected", 0).Value = True
        ' Setting the check cell's Value does not raise CellContentClick, so the test raises it to
        ' register the selection before removing.
        Raise(f.dgvHPs, "OnCellContentClick", New DataGridViewCellEventArgs(0, 0))
        f.butHPsRemove.PerformClick()
        Assert.Equal(0, Count("Select * from formfile"))
        Assert.Equal(0, drawn)
        f.Close()
    End Sub

    <Fact>
    Public Sub J18_SENRecordsFollowRolesAndTheSLTLock()
        Seed()
        ' A public record whose main staff member is T2. While T1 has no role, the list stays
        ' empty.
        TestDatabase.Exec("Insert into senrecord (studcode,eventdate,recorddetails,mainstaff,sltlock) values ('00001','2025-01-02 00:00:00','Other''s note','T2',0)")
        Dim f = Open(tab:="tabSENEvents")
        Assert.Equal(0, f.lstRecords.Items.Count)
        f.butSRAdd.PerformClick()
        f.txtSR.Text = "Met parents"
        Raise(f.txtSR, "OnValidated")
        ' The new record is saved with T1 as its main staff once the text is validated, and its
        ' type once the combo is validated.
        Assert.Equal(1, Count("Select * from senrecord where recorddetails = 'Met parents' and mainstaff = 'T1'"))
        f.cmbSR.Text = "Meeting"
        Raise(f.cmbSR, "OnValidated")
        Assert.Equal(1, Count("Select * from senrecord where recordtype = 'Meeting'"))
        TestDatabase.Exec("Insert into staffroles (stffcode,role) values ('T1','HT')")
        ' Switching away and back reloads the list. With the HT role, T1 sees both records. The
        ' other staff member's record has no type, so its combo text is empty, while the other
        ' index shows Meeting.
        f.tabStudents.SelectedTab = f.tabHP : f.tabStudents.SelectedTab = f.tabSENEvents
        Assert.Equal(2, f.lstRecords.Items.Count)
        Assert.Equal("", f.cmbSR.Text)
        f.lstRecords.SelectedIndex = 1
        Assert.Equal("Meeting", f.cmbSR.Text)
        f.lstRecords.SelectedIndex = 0
        f.chkSLTLock.Checked = True
        TestDatabase.Exec("Update staffroles set role = 'HOY'")
        ' The other staff member's record is locked, and T1 is changed to HOY. After the reload
        ' only T1's own record is listed, and removing it leaves the locked record as the only
        ' row.
        f.tabStudents.SelectedTab = f.tabHP : f.tabStudents.SelectedTab = f.tabSENEvents
        Assert.Equal(1, f.lstRecords.Items.Count)
        f.butSRRemove.PerformClick()
        Assert.Equal(1, Count("Select * from senrecord"))
        f.Close()
    End Sub

    <Fact>
    Public Sub J18_PlainSenStaffSeeEachPublicRecordOnceAndNoneOfASeniorMainStaff()
        Seed()
        ' T1 has only SEN. T2 holds two roles, so T2's records could match twice. T3 is a head,
        ' and T4 has no role rows at all.
        TestDatabase.Exec("Insert into staffroles (stffcode,role) values ('T1','SEN'),('T2','TCHR'),('T2','TA'),('T3','HT'),('T3','TCHR')")
        TestDatabase.Exec("Insert into senrecord (studcode,eventdate,recorddetails,mainstaff,sltlock) values ('00001','2025-01-02 00:00:00','Tutor note','T2',NULL),('00001','2025-01-03 00:00:00','Private note','T2',1),('00001','2025-01-04 00:00:00','Head note','T3',0),('00001','2025-01-05 00:00:00','Own note','T4',0)")
        Dim f = Open(tab:="tabSENEvents")
        ' Only the unlocked records are expected, each listed once: T2's record with a null lock
        ' and T4's record. T2's locked record and T3's record are left out. Each item's note is
        ' the text after its last ": ".
        Assert.Equal({"Tutor note", "Own note"}, f.lstRecords.Items.Cast(Of Object).Select(Function(x) x.ToString.Substring(x.ToString.LastIndexOf(": ") + 2)))
        f.lstRecords.SelectedIndex = 0
        Assert.Equal("Public", f.chkSLTLock.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub J19_PastoralFilesAreListedAndDroppedFilesCopiedIn()
        Seed()
        ' Pastoral files go under a fresh folder in the working directory, which is emptied first.
        Database.PastoralRoot = Path.GetFullPath("pastoral")
        If Directory.Exists("pastoral") Then Directory.Delete("pastoral", True)
        Directory.CreateDirectory("pastoral")
        Dim note As String = Path.GetFullPath("note.txt")
        File.WriteAllText(note, "x")
        Dim f = Open(tab:="tabSENEvents")
        Assert.Equal(0, f.lstFiles.Items.Count)
        ' A FileDrop data object with one path is raised as a drop. The file must be copied into a
        ' folder named after the group and then into a folder built from the pupil's names,
        ' trailing space included.
        Raise(f.lstFiles, "OnDragDrop", New DragEventArgs(New DataObject(DataFormats.FileDrop, {note}), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))
        Assert.Equal(1, f.lstFiles.Items.Count)
        Assert.True(File.Exists(Path.Combine("pastoral", "7A", "Smith-Anna- ", "note.txt")))
        f.Close()
    End Sub

    <Fact>
    Public Sub J20_TheTimetableMenuOpensClassStaffAndRoomScreens()
        Seed()
        TestDatabase.Exec("Update staff set teaching = 1")
        Dim f = Open(tab:="tabTimetable")
        f.dgvTT.CurrentCell = f.dgvTT("P1", 0)
        ' mnuBook is private, so it is read through reflection. The P1 cell is made current again
        ' before every item so each command acts on the same lesson.
        Dim book As ContextMenu = GetType(frmStudentsShow).GetField("mnuBook", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(f)
        For Each m As MenuItem In book.MenuItems
            f.dgvTT.CurrentCell = f.dgvTT("P1", 0)
            m.PerformClick()
        Next
        Assert.Equal("7A/Ma", Menu().MdiChildren.OfType(Of frmClassesStudents).First.currentclass)
        Assert.Equal("T1: Teacher, Tom", Menu().MdiChildren.OfType(Of frmStaffTimetable).First.cmbStaff.SelectedItem)
        Assert.Equal("Room One (R1)", Menu().MdiChildren.OfType(Of frmRoomTimetable).First.cmbRooms.Text)
        ' This class never disposes leftover screens, so the three screens opened here are closed
        ' before the test ends.
        For Each c As Form In Menu().MdiChildren
            c.Close()
        Next
    End Sub

    <Fact>
    Public Sub J21_ThePupilIsFoundForALessonOnTheWorkingDate()
        Seed()
        ' A blank image is written for the file named in the seeded map row, in the pictures/maps
        ' folder under the working directory.
        Picture("pictures/maps/site.png")
        Dim f = Open(tab:="tabFind")
        Assert.Equal("Lesson 1", f.lstLocationLessons.Text)
        Assert.Equal("Maths in Room One (R1)", f.llblMap.Text)
        Raise(f.llblMap, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(f.llblMap.Links(0)))
        Dim c As frmClassesStudents = Menu().MdiChildren.OfType(Of frmClassesStudents).First
        Assert.Equal("7A/Ma:  Y7 Maths (T1)", c.cmbClass.Text)
        c.Close()
        Assert.True(f.pbStudent.Visible)
        ' The next day has dayid 2 and no timetable row, so the link must read "No lesson".
        SetDay(Day.AddDays(1))
        Assert.Equal("No lesson", f.llblMap.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub J22_TheLetterToParentsIsAWordDocumentAddressedFromContacts()
        Seed()
        Dim dir As String = Path.GetFullPath("letters")
        ' EVBETO_OFFICE_OUT names the folder where the letter is expected. Single throws unless
        ' exactly one file is written there.
        Environment.SetEnvironmentVariable("EVBETO_OFFICE_OUT", dir)
        If Directory.Exists(dir) Then Directory.Delete(dir, True)
        Dim f = Open()
        f.butLetter.PerformClick()
        Dim text As String = File.ReadAllText(Directory.GetFiles(dir).Single)
        ' Line ends are normalised before matching: "a\nb" becomes "a\r\nb", and "a\r\nb" first
        ' becomes "a\r\r\nb" and then returns to "a\r\nb".
        Assert.Contains("Mrs Jane Smith" & vbCrLf & "1 High St" & vbCrLf & "Leeds", text.Replace(vbLf, vbCrLf).Replace(vbCr & vbCrLf, vbCrLf))
        Assert.Contains("Dear Mrs Smith,", text)
        Assert.Contains("Re: Anna Smith (7A)", text)
        f.Close()
    End Sub

    <Fact>
    Public Sub J24_MapsAreAddedRoomsPlacedAndDraggedAndMapsRemoved()
        Seed()
        ' The test starts with no maps and with no room placed on any map.
        TestDatabase.Exec("Delete from map")
        TestDatabase.Exec("Update rooms set mapid = null")
        ' Any copy left by an earlier run is deleted, so the Exists check below shows that the add
        ' copied the file.
        If File.Exists("pictures/maps/plan.png") Then File.Delete("pictures/maps/plan.png")
        Picture("plan.png")
        Dim v As Form = CType(ObjectFinder.CreateForm("frmVirtual", "F"), Form)
        v.MdiParent = Menu()
        v.Show()
        Dim fv As frmVirtual = v
        ' The hook answers dlgChange with the map name and the full path of the source image.
        fill = Sub(d)
                   Dim c As dlgChange = TryCast(d, dlgChange)
                   If c Is Nothing Then Return
                   c.q(0).TextBox1.Text = "Plan"
                   c.q(1).TextBox1.Text = Path.GetFullPath("plan.png")
               End Sub
        fv.butMapAdd.PerformClick()
        Assert.True(File.Exists("pictures/maps/plan.png"))
        fv.cmbMaps.Text = "Plan"
        ' A right-click on the map opens the locate menu, and its first item is expected to place
        ' R1 on the new map.
        Raise(fv.pbMap, "OnMouseDown", New MouseEventArgs(MouseButtons.Right, 1, 40, 30, 0))
        Raise(fv.mnuLocateRooms, "OnItemClicked", New ToolStripItemClickedEventArgs(fv.mnuLocateRooms.Items(0)))
        fv.mnuLocateRooms.Close()
        Assert.Equal(Look("Select mapid from map"), Look("Select mapid from rooms where roomcode = 'R1'"))
        Dim lbl As Label = fv.pbMap.Controls.OfType(Of Label).First(Function(x) x.Text = "R1")
        Dim x0 As Double = Look("Select xcoord from rooms")
        ' Pressing, moving 50 pixels right and releasing drags the room label, which must store a
        ' larger xcoord.
        Raise(lbl, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
        Raise(lbl, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 1, 50, 0, 0))
        Raise(lbl, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 50, 0, 0))
        Assert.True(Look("Select xcoord from rooms") > x0)
        ' Removing the map must delete both its row and the copied image.
        fv.butMapRemove.PerformClick()
        Assert.Equal(0, Count("Select * from map"))
        Assert.False(File.Exists("pictures/maps/plan.png"))
        v.Close()
    End Sub
End Class
