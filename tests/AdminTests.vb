Imports System.Reflection

''' <summary>
''' Class administration and admissions (J49-J57), each screen opened from its newMenus row by frmMenu.MenuClick,
''' on pupils, classes and applicants made here; and the rules they rest on.
''' </summary>
Public Class AdminTests
    ''' <summary>
    ''' Binding flags for private instance fields; Answer uses them to read a dialog's private
    ''' msgbox_text field.
    ''' </summary>
    Private Const Hidden As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic

    ''' <summary>
    ''' Each test starts here. It rebuilds the data with TestDatabase.Fresh and sets the licence
    ''' fields as licensed until 30 days from today. It then shows the project's default frmMenu
    ''' instance and pumps messages so its load handling runs before screens are opened. Because the
    ''' same default instance is reused, CloseAll hides it rather than closing it.
    ''' </summary>
    Private Shared Function Menu() As frmMenu
        TestDatabase.Fresh()
        Database.Licenced = True
        Database.LicenceDate = Today.AddDays(30)
        EvbeTo.My.MyProject.Forms.frmMenu.Show()
        Application.DoEvents()
        Return EvbeTo.My.MyProject.Forms.frmMenu
    End Function

    ''' <summary>
    ''' Opens a screen the way the menu does. The newMenus row is found by form name and flags, and
    ''' a throwaway menu item carrying that row's ID as Name and its caption as Text is passed to
    ''' MenuClick. Rows(0) throws when no row matches. The result is whatever MDI child is active
    ''' after the click, so callers' casts assume the click opened that screen.
    ''' </summary>
    Private Shared Function Open(ByVal m As frmMenu, ByVal name As String, Optional ByVal flags As String = "") As Form
        Dim r As DataRow = GetDatabaseTable("Select * from newMenus where FormName = '" & name & "' and Flags = '" & flags & "'", dcSchool).Rows(0)
        m.MenuClick(New ToolStripMenuItem With {.Name = r("newMenusID").ToString, .Text = r("Caption").ToString}, EventArgs.Empty)
        Application.DoEvents()
        Return m.ActiveMdiChild
    End Function

    ''' <summary>
    ''' Closes every child through the menu's own Close All item, then hides the default menu
    ''' instance so the next test's Menu can show it again.
    ''' </summary>
    Private Shared Sub CloseAll(ByVal m As frmMenu)
        m.MenuClick(New ToolStripMenuItem With {.Text = "Close All"}, EventArgs.Empty)
        m.Hide()
    End Sub

    ''' <summary>Runs act, answering each modal box in turn from replies ("=text" types into an input box first); gives the boxes' texts.</summary>
    Private Shared Function Answer(ByVal act As Action, ByVal ParamArray replies() As String) As List(Of String)
        ' A timer polls every 50 ms. It fires while act sits in a modal ShowDialog, because the
        ' modal loop still pumps messages.
        Dim seen As New List(Of String)
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               ' The forms are copied with ToList first, since pressing a button
                               ' closes forms and would change OpenForms during the loop.
                               For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
                                   ' Only visible modal boxes are answered. SAForm screens are
                                   ' skipped, so the program's own windows are never clicked.
                                   If Not f.Visible OrElse Not f.Modal OrElse TypeOf f Is SAForm Then Continue For
                                   Dim fi As FieldInfo = f.GetType.GetField("msgbox_text", Hidden)
                                   ' A box that has a private msgbox_text field is recorded by
                                   ' that text, and any other by its caption.
                                   seen.Add(If(fi Is Nothing, f.Text, fi.GetValue(f) & ""))
                                   ' Replies are used in order of the boxes seen, and any box past
                                   ' the last reply gets "OK". For example, with ("Save", "OK")
                                   ' the first box gets Save, the second OK and a third OK as
                                   ' well.
                                   Dim r As String = If(seen.Count <= replies.Length, replies(seen.Count - 1), "OK")
                                   ' "=07MA9AB" puts 07MA9AB into the box's first TextBox and then
                                   ' presses OK.
                                   If r.StartsWith("=") Then All(f).OfType(Of TextBox).First.Text = r.Substring(1) : r = "OK"
                                   ' Mnemonic ampersands are dropped before matching, so "&Yes"
                                   ' matches "Yes".
                                   Dim b As Button = All(f).OfType(Of Button).FirstOrDefault(Function(x) x.Text.Replace("&", "") = r)
                                   ' When no button has the reply's text, the dialog is closed by
                                   ' setting DialogResult: Yes for "Yes", otherwise OK.
                                   If b IsNot Nothing Then b.PerformClick() Else f.DialogResult = If(r = "Yes", DialogResult.Yes, DialogResult.OK)
                               Next
                           End Sub
        t.Start()
        Try
            act()
        Finally
            ' Disposed in Finally, so the timer never keeps answering boxes after act returns or
            ' throws.
            t.Dispose()
        End Try
        Return seen
    End Function

    ''' <summary>Acts on the dialog of type T once it shows, while act opens it.</summary>
    Private Shared Sub OnDialog(Of T As Form)(ByVal work As Action(Of T), ByVal act As Action)
        ' Polls for the first open, visible form of type T.
        Dim tm As New Timer With {.Interval = 50}
        AddHandler tm.Tick, Sub()
                                Dim d As T = Application.OpenForms.OfType(Of T).FirstOrDefault()
                                ' The timer is stopped before work runs, so a slow or blocking
                                ' work never runs a second time on a later tick while the dialog
                                ' is still open.
                                If d IsNot Nothing AndAlso d.Visible Then tm.Stop() : work(d)
                            End Sub
        tm.Start()
        Try
            act()
        Finally
            tm.Dispose()
        End Try
    End Sub

    ''' <summary>Types text into a box and leaves it, so that it validates.</summary>
    Private Shared Sub Type(ByVal box As Control, ByVal text As String, ByVal next_ As Control)
        ' Focus has to enter the box and then move away for the box's leave and validation
        ' handlers to run, which is where screens save a field. DoEvents lets each focus change be
        ' processed. The box and next_ must be on a visible tab, or Focus does not take.
        box.Focus() : Application.DoEvents()
        box.Text = text
        next_.Focus() : Application.DoEvents()
    End Sub

    ''' <summary>Ticks row r's check box (column 0) as a click does, and commits it.</summary>
    Private Shared Sub Tick(ByVal g As DataGridView, ByVal r As Integer)
        ' The new value is put into the editing cell and marked dirty before the content-click
        ' event is raised, so a handler reacting to the click sees the box as ticked. EndEdit then
        ' commits it to the cell's Value.
        g.Focus() : g.CurrentCell = g(0, r) : g.BeginEdit(False)
        CType(g(0, r), DataGridViewCheckBoxCell).EditingCellFormattedValue = True
        g.NotifyCurrentCellDirty(True)
        Raise(g, "OnCellContentClick", New DataGridViewCellEventArgs(0, r))
        g.EndEdit()
    End Sub

    ''' <summary>
    ''' Flattens a query result into text: fields are joined by "|" and rows by ";". For example,
    ''' rows (S1, 07MA2AB) and (S2, 07MA1AB) give "S1|07MA2AB;S2|07MA1AB". A DBNull field joins as
    ''' empty text, as "3|" in J56 shows. admissions picks the admissions connection instead of the
    ''' school one.
    ''' </summary>
    Private Shared Function Rows(ByVal sql As String, Optional ByVal admissions As Boolean = False) As String
        Dim t As DataTable = GetDatabaseTable(sql, If(admissions, dcAdmissions, dcSchool))
        Return String.Join(";", t.Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray)))
    End Function

    ''' <summary>
    ''' Joins the items' text with commas, as list boxes and columns show them.
    ''' </summary>
    Private Shared Function Items(ByVal l As IEnumerable) As String
        Return String.Join(",", l.Cast(Of Object))
    End Function

    ''' <summary>
    ''' The first word of name is the forename and the second the surname. The year comes from Val
    ''' of the form, so "11C" gives 11. With left at its default of NULL, the pupil is current with
    ''' no leaving date. A date literal such as "#2024-01-15#" instead makes a leaver who left on
    ''' that date. The UPN is "U" plus the code, so S1 gets US1.
    ''' </summary>
    Private Shared Sub Pupil(ByVal code As String, ByVal name As String, ByVal form As String, Optional ByVal left As String = "NULL")
        TestDatabase.Exec("Insert into students (studcode, forename, middlenames, surname, registrationgroup, NCyearActual, currentstudent, gender, dob, entrydate, leavingdate, upn) values ('" &
                          code & "','" & Split(name)(0) & "','','" & Split(name)(1) & "','" & form & "','" & Val(form) & "'," & If(left = "NULL", "true", "false") & ",'F',#2013-05-01#,#2020-09-01#," & left & ",'U" & code & "')")
    End Sub

    ''' <summary>
    ''' The membership, user and child rows share one new Guid as UserId. The parent's first name is
    ''' "P" plus the child's, the user name and e-mail come from the child's first name, and cid
    ''' becomes the CandidateID of an active applicant.
    ''' </summary>
    Private Shared Sub Applicant(ByVal cid As Integer, ByVal name As String, ByVal gender As String, ByVal postcode As String)
        Dim uid As String = Guid.NewGuid.ToString, first As String = Split(name)(0), last As String = Split(name)(1)
        ExecuteQuery("Insert into aspnet_Membership (UserId, FirstName, LastName, Email) values ('" & uid & "','P" & first & "','" & last & "','" & first & "@home.example')", dcAdmissions)
        ExecuteQuery("Insert into aspnet_Users (UserId, UserName) values ('" & uid & "','" & first & "')", dcAdmissions)
        ExecuteQuery("Insert into aspnet_Children (CandidateID, UserId, FirstName, LastName, Gender, AddressPostcode, AppActive, ExamDayNumber) values (" & cid & ",'" & uid & "','" & first & "','" & last & "','" & gender & "','" & postcode & "',true,'112')", dcAdmissions)
    End Sub

    <Fact>
    Public Sub J49_TickedPupilsAndClassesShowTheirEnrolmentsAndProcessSavesTheGrid()
        Dim m As frmMenu = Menu()
        Pupil("S1", "Zed Zane", "7A") : Pupil("S2", "Amy Able", "8B") : Pupil("S3", "Cy Cole", "7A")
        TestDatabase.Exec("Insert into classes (clsscode, subject, stffcode) values ('07MA1AB','Maths','AB'),('08AR1AB','Art','AB')")
        TestDatabase.Exec("Insert into reps (studcode, clsscode) values ('S1','07MA1AB'),('S2','08AR1AB')")
        Dim f As frmAdminAssignClasses = Open(m, "frmAdminAssignClasses")
        f.butSave.PerformClick() ' nothing shown yet: the redisplay is empty too
        ' Ticking every top-level node selects all three pupils, as the label confirms.
        For Each n As TreeNode In f.tvStudents.Nodes : n.Checked = True : Next
        Assert.Equal("3 students selected", f.lblCount.Text)
        f.butAll.PerformClick()
        f.butDisplay.PerformClick()
        ' Each grid row as its code (column 1), then the two class columns, with an empty cell
        ' counted as 0. S1, in Maths only, gives S1:10.
        Dim shown As Func(Of String) = Function() String.Join(";", f.dgvAssign.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(1).Value & ":" & If(r.Cells("C07MA1AB").Value, 0) & If(r.Cells("C08AR1AB").Value, 0)))
        ' Rows run by form and then surname: 7A Cole (S3), 7A Zane (S1), 8B Able (S2).
        Assert.Equal("S3:00;S1:10;S2:01", shown())
        f.dgvAssign.Rows(0).Cells("C07MA1AB").Value = True
        f.dgvAssign.Rows(2).Cells("C08AR1AB").Value = False
        ' Saving adds S3 to Maths and drops S2's Art row, and the grid is redisplayed from the
        ' saved rows.
        f.butSave.PerformClick()
        Assert.Equal("S1|07MA1AB;S3|07MA1AB", Rows("select studcode, clsscode from reps order by studcode"))
        Assert.Equal("S3:10;S1:10;S2:00", shown())
        f.rbMatched.Checked = True : f.cmbMaster.SelectedIndex = 1
        ' Moving focus off the class list must leave the chosen master class in place.
        f.clbClasses.Focus() : f.butSave.Focus() : Application.DoEvents() ' leaving the class list keeps the master
        Assert.Equal(1, f.cmbMaster.SelectedIndex)
        CloseAll(m)
    End Sub

    <Fact>
    Public Sub J50_CollectSavesSchoolFieldsClassesAndExclusionsSummarisesAndWritesTheReturn()
        Dim m As frmMenu = Menu()
        Pupil("S1", "Ann Able", "7A") : Pupil("S2", "Ben Best", "7A")
        TestDatabase.Exec("Insert into COLLECTData (Value, Description, Type) values ('FIXD','Fixed period','ExclusionCategory'),('PA','Physical assault','ExclusionReason')")
        TestDatabase.Exec("Insert into classes (clsscode, subject, stffcode) values ('07MA1TT','Maths','TT')")
        TestDatabase.Exec("Insert into reps (studcode, clsscode) values ('S1','07MA1TT'),('S2','07MA1TT')")
        TestDatabase.Exec("Insert into timetable ([day], period, room, clsscode) values (1,1,'R1','07MA1TT')")
        TestDatabase.Exec("Insert into FSM (studcode, startdate, finishdate) values ('S1',#2023-10-02#,#2024-01-10#),('S2',#2024-01-08#,NULL)")
        Dim f As frmAdminCOLLECT = Open(m, "frmAdminCOLLECT")
        ' The tabs holding the fields are selected first, so the boxes are visible and can take
        ' focus in Type.
        f.tabCOLLECT.SelectedTab = f.tbSchool : f.TabControl1.SelectedTab = f.tbCharacteristics : Application.DoEvents()
        Type(f.txtSchoolName, "Test & School", f.txtPhase)
        f.tabCOLLECT.SelectedTab = f.tbHeader : Application.DoEvents()
        Type(f.txtLA, "123", f.txtEstab)
        Type(f.txtEstab, "4567", f.txtYear)
        Type(f.txtYear, "2024", f.txtLA)
        Type(f.txtMessageNo, "7", f.txtLA)
        f.cmbTerm.Focus() : f.cmbTerm.Text = "SPR" : f.txtLA.Focus() : Application.DoEvents()
        ' Each typed field, and the term chosen in the combo, is saved on leaving its control.
        Assert.Equal("Test & School|123|4567|2024|SPR|1|1", Rows("select SchoolName, LEA, Estab, Year, Term, DayNumber, LessonNumber from COLLECT"))

        f.tabCOLLECT.SelectedTab = f.tbSchool : f.TabControl1.SelectedTab = f.tbClasses : Application.DoEvents()
        f.txtClass.Text = "Nurture" : f.txtTeachers.Text = "1" : f.txtSupport.Text = "2" : f.txtYeargroup.Text = "7" : f.txtHomePupils.Text = "6" : f.txtGuestPupils.Text = "1"
        f.butClassAdd.PerformClick()
        f.butAddClasses.PerformClick()
        ' Editing grid column 3 of the first row stores NonTeachers 3 for 07MA1TT. Its two home
        ' pupils match the two Reps rows.
        f.grdClasses.CurrentCell = f.grdClasses(3, 0) : f.grdClasses.BeginEdit(True)
        f.grdClasses.EditingControl.Text = "3" : f.grdClasses.NotifyCurrentCellDirty(True) : f.grdClasses.EndEdit()
        Assert.Equal("07MA1TT|1|3|7|2|0;Nurture|1|2|7|6|1", Rows("select CLSSCODE, Teachers, NonTeachers, YearGroup, HomePupils, GuestPupils from COLLECTClasses order by CLSSCODE"))

        f.tabCOLLECT.SelectedTab = f.tbPupil : f.tbPupils.SelectedTab = f.tbExclusions : Application.DoEvents()
        f.dtpExFrom.Value = New Date(2024, 1, 1) : f.dtpExTo.Value = New Date(2024, 4, 3)
        ' Best is S2, so the exclusion is recorded against S2.
        f.cmbExSurname.SelectedItem = "Best"
        f.cmbExclusionCategory.SelectedIndex = 0 : f.cmbExclusionReason.SelectedIndex = 0
        f.dtpExStart.Value = New Date(2024, 2, 5) : f.txtExSessions.Text = "3" : f.chkExInCare.Checked = True : f.txtExSEN.Text = "K"
        f.butExAdd.PerformClick()
        Assert.Equal("S2|FIXD|PA|3|True|K", Rows("select studcode, category, reason, sessions, incare, senprovision from Exclusions"))
        Assert.Equal(1, f.dgvExclusions.Rows.Count)

        f.tabCOLLECT.SelectedTab = f.tbHeader : Application.DoEvents()
        f.butSummary.PerformClick()
        ' The 2 classes are the timetabled 07MA1TT and the Nurture class added by hand.
        Assert.Equal("2 pupils on roll, 2 classes, 1 exclusions", f.lblProgress.Text)
        Assert.Equal({"2", "5", "8", "1", "-6"}, {f.TextBox12.Text, f.TextBox13.Text, f.TextBox14.Text, f.TextBox15.Text, f.TextBox35.Text})

        ' The FSM window takes in both FSM rows; S2's open finish date is written as an empty end
        ' date.
        f.dtpFSMFrom.Value = New Date(2023, 9, 1) : f.dtpFSMTo.Value = New Date(2024, 3, 31)
        f.PlascCD.InitialDirectory = IO.Path.GetTempPath
        ' The first modal box is answered Save and the next OK; the written file's path is then
        ' read from PlascCD.FileName.
        Answer(Sub() f.butCOLLECT.PerformClick(), "Save", "OK")
        ' Carriage returns are stripped so the multi-line checks below can join lines with vbLf
        ' alone.
        Dim xml As String = IO.File.ReadAllText(f.PlascCD.FileName).Replace(vbCr, "")
        IO.File.Delete(f.PlascCD.FileName)
        ' The name joins the LA and establishment numbers (123 and 4567 give 1234567) and ends
        ' with the message number padded to three digits (7 gives 007).
        Assert.EndsWith("1234567_ASC_123LL05_007.XML", f.PlascCD.FileName)
        Assert.Contains("<SchoolName>Test &amp; School</SchoolName>", xml)
        Assert.Contains("<FSMstartDate>2023-10-02</FSMstartDate>" & vbLf & "<FSMendDate>2024-01-10</FSMendDate>", xml)
        Assert.Contains("<FSMstartDate>2024-01-08</FSMstartDate>" & vbLf & "<FSMendDate></FSMendDate>", xml)
        Assert.Contains("<ClassName>07MA1TT</ClassName>" & vbLf & "<Teachers>1</Teachers>" & vbLf & "<NonTeachers>3</NonTeachers>", xml)
        Assert.Contains("<Category>FIXD</Category>", xml)
        Assert.Contains("<InCare>true</InCare>", xml)
        CloseAll(m)
    End Sub

    ''' <summary>A spring return lists the pupils who left from 1 September to 31 August of its year, with their exclusions in the exclusions window.</summary>
    <Fact>
    Public Sub CollectReturnTakesLeaversAndExclusionsInsideTheirWindows()
        Dim culture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        ' The en-GB culture is set for this test only and restored in Finally, so later tests keep
        ' their culture.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-GB")
        Try
            Dim m As frmMenu = Menu()
            Pupil("S1", "Ann Able", "7A")
            ' L1 left on 2024-01-15, inside the 2023-09-01 to 2024-08-31 window of a 2024 return.
            ' L2 left on 2023-07-20, before it, so no UL2 appears anywhere.
            Pupil("L1", "Lee Left", "7A", "#2024-01-15#") : Pupil("L2", "Old Gone", "7A", "#2023-07-20#")
            ' With only an AUT attendance row, L1's spring sessions possible come out as 0.
            TestDatabase.Exec("Insert into attendances (studcode, [year], term, sessionspossible) values ('L1',2024,'AUT',120)") ' another term's row only
            ' Only L1's exclusion on 2024-01-20 falls inside the 1 January to 3 April window. The
            ' 2023-12-20 and 2024-04-04 rows fall outside it, which is why no PERM category is
            ' written.
            TestDatabase.Exec("Insert into exclusions (studcode, startdate, category, reason, sessions, incare, senprovision) values ('L1',#2024-01-20#,'FIXD','PA',2,false,'K'),('L1',#2023-12-20#,'PERM','BU',1,false,'N'),('S1',#2024-04-04#,'PERM','DA',4,false,'N')")
            Dim f As frmAdminCOLLECT = Open(m, "frmAdminCOLLECT")
            f.txtYear.Text = "2024" : f.cmbTerm.Text = "SPR"
            f.dtpExFrom.Value = New Date(2024, 1, 1) : f.dtpExTo.Value = New Date(2024, 4, 3)
            f.PlascCD.InitialDirectory = IO.Path.GetTempPath
            Answer(Sub() f.butCOLLECT.PerformClick(), "Save", "OK")
            Dim xml As String = IO.File.ReadAllText(f.PlascCD.FileName)
            IO.File.Delete(f.PlascCD.FileName)
            Dim leavers As String = xml.Substring(xml.IndexOf("<PupilsNoLongerOnRoll>"))
            Assert.Contains("<UPN>UL1</UPN>", leavers)
            Assert.DoesNotContain("UL2", xml)
            Assert.Contains("<Category>FIXD</Category>", leavers)
            Assert.Contains("<StartDate>2024-01-20</StartDate>", leavers)
            Assert.Contains("<SENprovision>K</SENprovision>", leavers)
            Assert.Contains("<PartTime>false</PartTime>", leavers)
            Assert.Contains("<SessionsPossible>0</SessionsPossible>", leavers)
            Assert.DoesNotContain("<Category>PERM</Category>", xml)
            CloseAll(m)
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = culture
        End Try
    End Sub

    <Fact>
    Public Sub J51_ClassesGainMoveAndLosePupilsAndAreMadeCopiedAndRemoved()
        Dim m As frmMenu = Menu()
        Pupil("S1", "Ann Able", "7A") : Pupil("S2", "Ben Best", "7A")
        TestDatabase.Exec("Insert into staff (stffcode, forename, surname) values ('AB','Ann','Bell'),('CD','Cy','Dunn')")
        TestDatabase.Exec("Insert into subjects (subject, code, priority, reports) values ('Maths','MA',1,true)")
        TestDatabase.Exec("Insert into classes (clsscode, subject, stffcode) values ('07MA1AB','Maths','AB'),('07MA2AB','Maths','AB')")
        TestDatabase.Exec("Insert into reps (studcode, clsscode) values ('S1','07MA1AB')")
        Dim f As frmAdminClasses = Open(m, "frmAdminClasses", "A")
        ' The class combo shows code, year, subject and teacher code, starting on 07MA1AB.
        Assert.Equal("07MA1AB:  Y7 Maths (AB)", f.cmbClass.Text)
        ' Only pupils not already in the class are offered; S1 is in 07MA1AB, so Ben alone is
        ' listed.
        Assert.Equal("Ben Best (S2)", Items(f.chkList.Items))
        f.chkList.SetItemChecked(0, True)
        f.butAdd.PerformClick()
        ' After S2 is added, grid row 0 is S1, which is moved to 07MA2AB, the first class in the
        ' move list.
        Tick(f.dgvList, 0)
        f.lstClassesMove.SelectedIndex = 0
        f.butMove.PerformClick()
        Assert.Equal("S1|07MA2AB;S2|07MA1AB", Rows("select studcode, clsscode from reps order by studcode"))
        ' Row 0 is now S2, the only pupil left in 07MA1AB, and removing it leaves just S1's row.
        Tick(f.dgvList, 0)
        f.butRemove.PerformClick()
        Assert.Equal("S1|07MA2AB", Rows("select studcode, clsscode from reps"))

        f.cmbYear2.SelectedItem = "7" : f.cmbSubject2.SelectedItem = "Maths" : f.cmbStaff.SelectedIndex = f.cmbStaff.FindString("DUNN")
        ' The name is built from year, subject code, set and teacher: 07 + MA + 1 + CD gives
        ' 07MA1CD.
        Assert.Equal("07MA1CD", f.txtClassName.Text)
        f.butAddClass.PerformClick()
        ' Priority 1 and the report flag are taken from the Maths subjects row.
        Assert.Equal("Maths|CD|1|True", Rows("select subject, stffcode, priority, report from classes where clsscode = '07MA1CD'"))
        f.cmbClass.SelectedIndex = f.cmbClass.FindString("07MA2AB")
        f.cmbSubject2.SelectedItem = "Maths" : f.cmbStaff.SelectedIndex = f.cmbStaff.FindString("BELL") : f.txtClassName.Text = "07MA9AB"
        ' Copying puts 07MA2AB's pupils into the new class 07MA9AB while S1 keeps its 07MA2AB row.
        f.butCopyClass.PerformClick()
        Assert.Equal("S1|07MA2AB;S1|07MA9AB", Rows("select studcode, clsscode from reps order by clsscode"))
        ' A code another class holds is refused, for a copy and for a new name, so no two classes merge.
        f.cmbClass.SelectedIndex = f.cmbClass.FindString("07MA2AB")
        f.cmbSubject2.SelectedItem = "Maths" : f.cmbStaff.SelectedIndex = f.cmbStaff.FindString("BELL") : f.txtClassName.Text = "07MA9AB"
        ' With no replies the one box is answered OK; Single also checks that exactly one box
        ' appeared.
        Assert.Contains("already in use", Answer(AddressOf f.butCopyClass.PerformClick).Single)
        f.cmbClass.SelectedIndex = f.cmbClass.FindString("07MA2AB")
        ' The input box is given the taken code 07MA9AB, and the last box seen is the refusal.
        Assert.Contains("already in use", Answer(Sub() f.butClassNameChange.PerformClick(), "=07MA9AB").Last)
        Assert.Equal("S1|07MA2AB;S1|07MA9AB", Rows("select studcode, clsscode from reps order by clsscode"))
        f.cmbClass.SelectedIndex = f.cmbClass.FindString("07MA2AB")
        ' The box confirming removal names the class in brackets. Removing it also deletes its
        ' Reps rows.
        Assert.Contains("(07MA2AB)", Answer(Sub() f.butRemoveClass.PerformClick(), "Yes").Single)
        Assert.Equal("07MA1AB,07MA1CD,07MA9AB", Rows("select clsscode from classes order by clsscode").Replace(";", ","))
        Assert.Equal("S1|07MA9AB", Rows("select studcode, clsscode from reps"))
        CloseAll(m)
    End Sub

    ''' <summary>A class's new code, typed or made by a change of teacher, reaches its Classes, Reps, Timetable, FormFile and HTRs rows.</summary>
    <Fact>
    Public Sub ClassCodeChangesReachAllFiveTables()
        Dim m As frmMenu = Menu()
        TestDatabase.Exec("Insert into staff (stffcode, forename, surname) values ('AB','Ann','Bell'),('CD','Cy','Dunn')")
        TestDatabase.Exec("Insert into classes (clsscode, subject, stffcode) values ('07MA1AB','Maths','AB')")
        TestDatabase.Exec("Insert into reps (studcode, clsscode) values ('S1','07MA1AB')")
        TestDatabase.Exec("Insert into timetable ([day], period, clsscode) values (1,1,'07MA1AB')")
        TestDatabase.Exec("Insert into formfile (studcode, clsscode) values ('S1','07MA1AB')")
        TestDatabase.Exec("Insert into htrs (studcode, clsscode) values ('S1','07MA1AB')")
        ' One query per table, joined by commas; each table holds a single row, so each part is
        ' one code.
        Dim codes As Func(Of String) = Function() String.Join(",", {"Classes", "Reps", "Timetable", "FormFile", "HTRs"}.Select(Function(t) Rows("select clsscode from " & t)))
        Dim f As frmAdminClasses = Open(m, "frmAdminClasses", "A")
        ' The input box gets the new code, and all five tables follow it.
        Answer(Sub() f.butClassNameChange.PerformClick(), "=07MA5AB")
        Assert.Equal("07MA5AB,07MA5AB,07MA5AB,07MA5AB,07MA5AB", codes())
        f.cmbClass.SelectedIndex = 0
        f.cmbStaffChange.SelectedItem = "CD"
        ' A new teacher replaces the code's last two letters, so 07MA5AB becomes 07MA5CD, and the
        ' class's staff code changes with it.
        Answer(Sub() f.butStaffChange.PerformClick(), "Yes")
        Assert.Equal("07MA5CD,07MA5CD,07MA5CD,07MA5CD,07MA5CD", codes())
        Assert.Equal("CD", Rows("select stffcode from classes"))
        CloseAll(m)
    End Sub

    <Fact>
    Public Sub J52_NewYearMovesAFormUpMarksLeaversAndListsClashes()
        Dim m As frmMenu = Menu()
        Pupil("S1", "Ann Able", "7A") : Pupil("S2", "Ben Best", "7A") : Pupil("S3", "Di Dale", "11C")
        TestDatabase.Exec("Insert into staff (stffcode, forename, surname, teaching) values ('AB','Ann','Bell',true)")
        TestDatabase.Exec("Insert into rooms (roomcode, roomdescription) values ('R1','Room One')")
        TestDatabase.Exec("Insert into classes (clsscode, subject, stffcode) values ('07MA1AB','Maths','AB'),('07EN1AB','English','AB')")
        TestDatabase.Exec("Insert into reps (studcode, clsscode) values ('S1','07MA1AB'),('S1','07EN1AB')")
        TestDatabase.Exec("Insert into timetable ([day], period, room, clsscode) values (1,1,'R1','07MA1AB'),(1,1,'R1','07EN1AB')")
        TestDatabase.Exec("Update students set middlenames = Null")
        Dim f As frmAdminNewYear = Open(m, "frmAdminNewYear")
        ' S1 has two classes at day 1, period 1, both in R1 and both taught by AB. That gives one
        ' pupil, one staff and one room clash.
        Assert.Equal("Able, Ann", Items(f.lstStudentClash.Items).Trim)
        Assert.Equal("Bell, Ann (AB)", Items(f.lstStaffClash.Items))
        Assert.Equal("Room One", Items(f.lstRoomClash.Items))
        ' S2, who has no classes, is listed here with surname, forename and form.
        Assert.Contains("Best, Ben   (7A)", Items(f.lstLight.Items))
        ' Tree nodes are keyed "F" plus the form and "S" plus the pupil code, which is how 7A and
        ' S3 are found.
        f.tvwStudents.Nodes.Find("F7A", True).Single.Checked = True
        f.butMoveUp.PerformClick()
        f.tvwStudents.Nodes.Find("SS3", True).Single.Checked = True
        f.dpDate.Value = New Date(2024, 7, 19)
        f.butLeavers.PerformClick()
        ' Moving 7A up gives 8A and year 8 for S1 and S2. Marking S3 as a leaver keeps 11C but
        ' sets currentstudent False, with the leaving date taken from dpDate.
        Assert.Equal("S1|8A|8|True;S2|8A|8|True;S3|11C|11|False", Rows("select studcode, registrationgroup, ncyearactual, currentstudent from students order by studcode"))
        Assert.Equal("2024-07-19", Format(CDate(Rows("select leavingdate from students where studcode = 'S3'")), "yyyy-MM-dd"))
        ' With 7A moved up and S3 gone, the first top-level node holds a single Y8 child.
        Assert.Equal("Y8", f.tvwStudents.Nodes(0).Nodes.Cast(Of TreeNode).Single.Text)
        CloseAll(m)
    End Sub

    <Fact>
    Public Sub J53_ClassListTakesChosenColumnsAndShowsThePhotoPage()
        Dim m As frmMenu = Menu()
        Pupil("S1", "Ann Able", "7A") : Pupil("S2", "Ben Best", "7A")
        TestDatabase.Exec("Update students set house = 'Rose Cottage', town = 'Town', photo = 's1.png' where studcode = 'S1'")
        TestDatabase.Exec("Insert into registrationgroup (reggroup, stffcode, homeroom) values ('7A','AB','R7')")
        TestDatabase.Exec("Insert into classes (clsscode, subject, stffcode) values ('07MA1AB','Maths','AB')")
        TestDatabase.Exec("Insert into reps (studcode, clsscode) values ('S1','07MA1AB'),('S2','07MA1AB')")
        TestDatabase.Exec("Insert into contacts (studcode, priority, title, forename, surname, relationship, parental, phone) values ('S1',1,'Mrs','Pam','Able','Mother',true,'0123')")
        ' A 4 by 5 image is saved under pictures, relative to the current directory, as S1's photo
        ' file; S2 has none.
        IO.Directory.CreateDirectory("pictures")
        Using b As New Bitmap(4, 5) : b.Save("pictures/s1.png") : End Using
        Dim f As frmClassesStudents = Open(m, "frmClassesStudents")
        For Each n As String In {"Address", "Form Room", "Parent Contacts", "UPN"}
            f.chkFields.SetItemChecked(f.chkFields.Items.IndexOf(n), True)
        Next
        f.butAddFields.PerformClick()
        ' The three fixed columns come first, then the chosen ones in list order, with Parent
        ' Contacts shown as Parent 1.
        Assert.Equal("Student Name,Registration Group,Student Code,Address,Form Room,UPN,Parent 1", Items(f.dgvList.Columns.Cast(Of DataGridViewColumn).Select(Function(c) c.HeaderText)))
        ' The address joins house and town with vbLf and ends with vbCrLf. The form room is the
        ' registration group's home room, and the UPN is US1.
        Assert.Equal("Rose Cottage" & vbLf & "Town" & vbCrLf & "|R7|US1", f.dgvList(3, 0).Value & "|" & f.dgvList(4, 0).Value & "|" & f.dgvList(5, 0).Value)
        Assert.StartsWith("Mother: Mrs Pam Able", f.dgvList(6, 0).Value)
        ' The photo page has three slots, and the third is blank with only two pupils in the
        ' class.
        Assert.Equal({"Ann Able", "Ben Best", ""}, {f.lblName0.Text, f.lblName1.Text, f.lblName2.Text})
        ' The screen's own loads run in the background; Load reads the same ImageLocation at once.
        f.pbphoto0.Load() : f.pbphoto1.Load()
        ' S2, with no photo file, ends up with a 1 by 1 image.
        Assert.Equal({New Size(4, 5), New Size(1, 1)}, {f.pbphoto0.Image.Size, f.pbphoto1.Image.Size})
        CloseAll(m)
    End Sub

    <Fact>
    Public Sub J54_RegisterGivesTwoPupilsAFormFileCommentWithHousePoints()
        Dim m As frmMenu = Menu()
        ' Staff code TT matches the class's teacher, so the register offers 07MA1TT.
        Database.stffcode = "TT"
        Pupil("S1", "Ann Able", "7A") : Pupil("S2", "Ben Best", "7A") : Pupil("S3", "Cy Cole", "7A")
        TestDatabase.Exec("Insert into classes (clsscode, subject, stffcode) values ('07MA1TT','Maths','TT')")
        TestDatabase.Exec("Insert into reps (studcode, clsscode) values ('S1','07MA1TT'),('S2','07MA1TT'),('S3','07MA1TT')")
        TestDatabase.Exec("Insert into timetable ([day], period, room, clsscode) values (2,4,'R1','07MA1TT')")
        ' The school date 2026-01-06 is timetable day 2, which matches the class's day 2, period 4
        ' lesson once the menu calendar is set to it.
        TestDatabase.Exec("Insert into TimetableDates (SchoolDate, DAYID, Sessions) values (#2026-01-06#, 2, 2)")
        m.calDate.Value = New Date(2026, 1, 6)
        Dim f As frmStaffClassRegistration = Open(m, "frmStaffClassRegistration")
        ' The current cell on row 0 plus selecting row 1 picks the first two pupils, whom the
        ' dialog shows already ticked.
        f.dgvAttend.CurrentCell = f.dgvAttend(0, 0)
        f.dgvAttend(0, 1).Selected = True
        Dim ticked As String = ""
        OnDialog(Of dlgFormFile)(Sub(d)
                                     ticked = Items(d.clbStudents.CheckedItems)
                                     d.chkHP.Checked = True : d.udHP.Value = 3 : d.txtComment.Text = "Great group work"
                                     d.OK_Button.PerformClick()
                                 End Sub, Sub() f.butFormFile.PerformClick())
        Assert.Equal("Ann Able,Ben Best", ticked)
        ' The period comes from the timetable row; house points 3 and praise come from the dialog.
        Assert.Equal("S1|07MA1TT|4|3|True|Great group work;S2|07MA1TT|4|3|True|Great group work", Rows("select studcode, clsscode, period, hp, praise, comment from formfile order by studcode"))
        CloseAll(m)
    End Sub

    <Fact>
    Public Sub J55_ApplicantsAreAddedListedFilteredAndEdited()
        Dim m As frmMenu = Menu()
        Dim f As frmAdmissionsAdminister = Open(m, "frmAdmissionsAdminister")
        ' Each array is parent forename, child forename, surname and gender. The female button is
        ' checked only for "F".
        For Each a As String() In {New String() {"Pat", "Sam", "Jones", "M"}, New String() {"Kim", "Zoe", "Able", "F"}}
            OnDialog(Of dlgAdmissionsAddApplicant)(Sub(d)
                                                       d.txtPFirstname.Text = a(0) : d.txtPLastname.Text = a(2) : d.txtEmail.Text = a(0) & "@home.example" : d.txtHome.Text = "0123"
                                                       d.txtCAddress.Text = "1 Long Road" : d.txtCPostcode.Text = "AB1 2CD"
                                                       d.txtAFirstname.Text = a(1) : d.txtALastname.Text = a(2) : d.txtDOB.Text = "2014-03-04" : d.rbFemale.Checked = a(3) = "F"
                                                       d.OK_Button.PerformClick()
                                                   End Sub, Sub() f.butAddApplicant.PerformClick())
        Next
        ' The list is sorted by surname, and after the last add the newest applicant, Zoe with
        ' candidate ID 2, is the one shown.
        Assert.Equal("Able, Zoe,Jones, Sam", Items(f.lstApplicants.Items))
        Assert.Equal("2 applicants", f.lblCount.Text)
        Assert.Equal({"Zoe", "Kim", "Kim@home.example", "2", "True"}, {f.txtAFirstname.Text, f.txtPFirstname.Text, f.txtEmail.Text, f.txtCandidateID.Text, f.rbFemale.Checked.ToString})
        f.chkFemale.Checked = True
        Assert.Equal("Able, Zoe", Items(f.lstApplicants.Items))
        f.chkFemale.Checked = False
        f.cmbDisplay.SelectedItem = "Parents"
        ' The Parents view shows parent surname and forename with the child's forename in
        ' brackets.
        Assert.Equal("Able, Kim (Zoe),Jones, Pat (Sam)", Items(f.lstApplicants.Items))
        f.cmbDisplay.SelectedItem = "Children"

        ' Index 1 is Jones, Sam, candidate 1. Each edit is saved on leaving its box, and the
        ' English score sits on the exam days tab.
        f.lstApplicants.SelectedIndex = 1
        Type(f.txtAFirstname, "Samuel", f.txtPostcode)
        Type(f.txtEmail, "new@home.example", f.txtAFirstname)
        f.TabControl1.SelectedTab = f.tbExamDays : Application.DoEvents()
        Type(f.txtEnglish, "87.5", f.txtReasoning)
        f.chkPELSARAPass.Checked = True
        Assert.Equal("Samuel|87.5|True", Rows("select FirstName, EnglishScore, PassPELSARA from aspnet_Children where CandidateID = 1", True))
        Assert.Equal("new@home.example", Rows("select Email from aspnet_Membership where FirstName = 'Pat'", True))
        f.chkPELSARAPassFilter1.Checked = True
        ' The pass filter now leaves only the edited applicant.
        Assert.Equal("Jones, Samuel", Items(f.lstApplicants.Items))
        CloseAll(m)
    End Sub

    <Fact>
    Public Sub J56_TickedApplicantsAreAssignedATestSchoolAndCleared()
        Dim m As frmMenu = Menu()
        ' The site's two postcodes and the postcode coordinates are set up; AB1 2EF and QQ7 1AA
        ' have no Postcodes row.
        ExecuteQuery("Update SiteSettings set TLPostcode = 'AA1 1AA', BRPostcode = 'ZZ9 9ZZ'", dcAdmissions)
        ExecuteQuery("Insert into Postcodes (Postcode, Easting, Northing) values ('AA1 1AA',500000,200000),('ZZ9 9ZZ',540000,160000),('AB1 2CD',510000,190000)", dcAdmissions)
        TestDatabase.Exec("Insert into AdmissionSchools (SchoolCode, SchoolName, Capacity) values ('SGS','Test School',100)")
        Applicant(1, "Sam Jones", "M", "AB1 2CD") : Applicant(2, "Zoe Able", "F", "AB1 2EF") : Applicant(3, "Tom Far", "M", "QQ7 1AA")
        Dim f As frmAdmissionsAssignSchool = Open(m, "frmAdmissionsAssignSchool")
        ' Each area is a check box on the picture named "P" plus the outward code.
        Dim area As CheckBox = f.PictureBox1.Controls("PAB1")
        ' Sam (AB1 2CD) and Zoe (AB1 2EF) share AB1, so the count is 2. Tom's QQ7 goes to the
        ' other-postcodes grid instead.
        Assert.Equal("AB1" & vbCrLf & " (2)", area.Text)
        Assert.Equal("QQ7", f.dgvPostcodesOther(0, 0).Value)
        Raise(area, "OnClick", EventArgs.Empty)
        Assert.Equal("Applicants (2 selected)", f.gbDetails.Text)
        f.butAll.PerformClick()
        f.butAssignSGS.PerformClick()
        ' Tom, outside the area, stays unassigned, so his empty TestAt shows as "3|".
        Assert.Equal("1|SGS;2|SGS;3|", Rows("select CandidateID, TestAt from aspnet_Children", True))
        Assert.Equal("Assign to SGS (2 currently assigned)", f.butAssignSGS.Text)
        ' Clicking the area again relists its applicants; ticking row 1 (Zoe) and clearing takes
        ' only her assignment away.
        Raise(area, "OnClick", EventArgs.Empty)
        f.dgvApplicants(0, 1).Value = True
        f.butClearAssignment.PerformClick()
        Assert.Equal("1|SGS;2|;3|", Rows("select CandidateID, TestAt from aspnet_Children", True))
        CloseAll(m)
    End Sub

    ''' <summary>Opens the e-mail centre on one message with the children's first names and the parents' e-mails chosen.</summary>
    Private Shared Function EmailCentre(ByVal m As frmMenu, ByVal message As String) As frmAdmissionsEmailCentre
        ' Two applicants, a room row carrying zone and entrance, and one message whose stored
        ' filter takes every child and whose fields are the child's first name and the parent's
        ' e-mail. The message text goes into the SQL literal as given, so callers pass text
        ' without single quotes.
        Applicant(1, "Sam Jones", "M", "AB1 2CD") : Applicant(2, "Zoe Able", "F", "AB1 3EF")
        ExecuteQuery("Insert into Rooms (Room, School, Zone, Entrance) values ('12','GHS','Blue zone','North gate')", dcAdmissions)
        ExecuteQuery("Insert into Messages (Description, DisplayOrder, Message, SQLText, SQLData) values ('Invitation',1,'" & message & "','aspnet_Children.CandidateID > 0','aspnet_Children.FirstName,aspnet_Membership.Email')", dcAdmissions)
        Return Open(m, "frmAdmissionsEmailCentre")
    End Function

    ''' <summary>Tokens naming a chosen field take the applicant's value, and Zone and Entrance come from the exam day's room; others stay.</summary>
    <Fact>
    Public Sub EmailPreviewReplacesFieldZoneAndEntranceTokens()
        Dim m As frmMenu = Menu()
        Dim f As frmAdmissionsEmailCentre = EmailCentre(m, "Dear <FirstName>, come to <Zone> by the <Entrance>; <Unknown> to <Email>.")
        ' Index 1 is Jones, Sam. <FirstName> and <Email> are chosen fields, Zone and Entrance come
        ' from the room row, and <Unknown> is left as typed.
        f.lstApplicants.SelectedIndex = 1
        Assert.Equal("Dear Sam, come to Blue zone by the North gate; <Unknown> to Sam@home.example.", f.txtSample.Text)
        CloseAll(m)
    End Sub

    <Fact>
    Public Sub J57_MessageIsEditedPreviewedAndSentToTheTickedApplicant()
        Dim m As frmMenu = Menu()
        Dim f As frmAdmissionsEmailCentre = EmailCentre(m, "Dear parent")
        ' Applicants are listed by surname and forename with the candidate ID in brackets.
        Assert.Equal("Able, Zoe (2),Jones, Sam (1)", Items(f.lstApplicants.Items))
        ' The ticked fields are those named in the message's stored field list, each labelled by
        ' its table.
        Assert.Equal("Children: FirstName,Parent: Email", Items(f.chkEmailFields.CheckedItems))
        ' Leaving the box saves the message, and the typed apostrophe reaches the table intact.
        Type(f.txtMessage, "Dear <FirstName>'s parent", f.lstApplicants)
        Assert.Equal("Dear <FirstName>'s parent", Rows("select Message from Messages", True))
        f.lstApplicants.SelectedIndex = 1
        Assert.Equal("Dear Sam's parent", f.txtSample.Text)
        f.lstApplicants.SetItemChecked(1, True)
        ' Every box that appears while sending is answered OK, and its text is kept for the check
        ' below.
        Dim seen As List(Of String) = Answer(Sub() f.butSendAll.PerformClick())
        ' Sent and recorded where the mail settings name a server; else the failure names the applicant.
        Assert.True(Rows("select MessagesID, CandidateID from MessageRecord", True) = "1|1" OrElse seen.Single.EndsWith(":1 Jones, Sam"), String.Join("|", seen))
        CloseAll(m)
    End Sub
End Class
