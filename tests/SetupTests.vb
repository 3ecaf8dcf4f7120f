Imports System.IO
Imports System.Reflection

''' <summary>
''' Issue 11 (J25-J37): the setup screens opened from their newMenus rows as frmMenu.MenuClick opens them, on a
''' fresh database. Every modal the screens raise (MsgBox, InputBox, dlgChange, dlgTableInput, the file and colour
''' dialogs) is answered while the test waits: filled by Answer when set, then OK / Yes / Open is pressed.
''' </summary>
Public Class SetupTests
    Implements IDisposable
    ''' <summary>
    ''' Drives the setup screens end to end. Each test seeds a fresh database through Open, which
    ''' opens the screen the way the main menu does. The test then sets control values or hands a
    ''' control and the name of its event method to Raise, and checks the stored rows through Q,
    ''' Look and Rows. Auto runs on Application.Idle and on a 200 ms timer and answers any modal the
    ''' screen raises. It passes the modal to the shared Answer delegate, then presses the accept
    ''' button or closes the modal. Answer must be set before the click that opens a modal, and it
    ''' stays in force for every later modal until it is replaced or Dispose clears it.
    ''' </summary>
    Private Shared Answer As Action(Of Form)
    ''' <summary>
    ''' Holds the Text of each modal that Auto answered, in order. A test can assert how many modals
    ''' a sequence of edits raised.
    ''' </summary>
    Private Shared ReadOnly Seen As New List(Of String)
    ''' <summary>
    ''' Records when each DialogForm was first seen, so it is answered no sooner than one second
    ''' later. The entry is removed once the dialog is answered, so a later dialog gets its own
    ''' wait.
    ''' </summary>
    Private Shared ReadOnly Shown As New Dictionary(Of Form, Date)
    ''' <summary>
    ''' Temporary folder for the pictures, spreadsheets and database files the tests make. Picture
    ''' and the individual tests create it on demand.
    ''' </summary>
    Private Shared ReadOnly Pics As String = Path.Combine(Path.GetTempPath(), "setup-tests")

    ''' <summary>
    ''' This is a Windows Forms timer, so Tick runs on the UI thread inside whatever message loop is
    ''' pumping. That includes the loop of a modal the test is blocked on.
    ''' </summary>
    Private ReadOnly Ticker As New Timer With {.Interval = 200}

    ''' <summary>Dialogs are answered on Idle and on a timer too, as Idle may not come while a file dialog is open.</summary>
    Public Sub New()
        ' Seen is shared, so it is cleared for every new test instance and each test counts only
        ' its own modals.
        Seen.Clear()
        ' Both sources call the same handler. The DialogForm wait and the Modal check stop a modal
        ' from being answered twice in one pass.
        AddHandler Application.Idle, AddressOf Auto
        AddHandler Ticker.Tick, AddressOf Auto
        Ticker.Start()
    End Sub

    ''' <summary>
    ''' Runs after every test, so one test's Answer lambda, which may capture its form, never fills
    ''' the next test's dialogs.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        RemoveHandler Application.Idle, AddressOf Auto
        ' Disposing the timer stops its ticks, so Auto is no longer called from this instance.
        Ticker.Dispose()
        Answer = Nothing
    End Sub

    ''' <summary>
    ''' Mono's file and colour dialogs (DialogForm) are answered only after a second open, as a user would: pressing
    ''' Open while the file view still builds its thumbnails deadlocks Mono.
    ''' </summary>
    Private Shared Sub Auto(o As Object, e As EventArgs)
        ' Takes a snapshot of the open forms because Answer, PerformClick and Close can all close
        ' forms while the loop runs.
        For Each d As Form In Application.OpenForms.Cast(Of Form).ToList
            ' MDI children, the main menu and any other non-modal window are left alone. Only
            ' forms shown with ShowDialog are answered.
            If Not d.Modal Then Continue For
            ' For a DialogForm, the first sighting only stores the time. Later calls skip it until
            ' one second has passed. For example, a dialog first seen on Idle is skipped on the
            ' next four 200 ms ticks and answered on the first call at or after one second.
            If d.GetType.Name = "DialogForm" Then
                If Not Shown.ContainsKey(d) Then Shown(d) = Now
                If Now < Shown(d).AddSeconds(1) Then Continue For
                Shown.Remove(d)
            End If
            ' The title is recorded before Answer runs, so a modal whose Answer throws is still
            ' counted.
            Seen.Add(d.Text)
            ' Answer lambdas assume a particular dialog. A confirmation box with no TextBox makes
            ' Typed's First() throw, for example. The exception is swallowed so the modal is still
            ' dismissed below.
            Try
                If Answer IsNot Nothing Then Answer(d)
            Catch
            End Try
            ' Looks for the accept button by its designer name OK_Button or by the caption OK, Yes
            ' or Open. The & mnemonic markers are removed first, so "&Open" matches. When several
            ' buttons match, the first in All's order is pressed.
            Dim b As Button = All(d).OfType(Of Button).FirstOrDefault(Function(x) x.Name = "OK_Button" Or {"OK", "Yes", "Open"}.Contains(x.Text.Replace("&", "")))
            ' A modal with no recognised accept button is closed without a choice being made.
            If b IsNot Nothing Then b.PerformClick() Else d.Close()
        Next
    End Sub

    ''' <summary>
    ''' Flattens a tree depth first, each node followed by all its descendants. A First() search
    ''' over it therefore meets a parent before its children and an earlier branch before a later
    ''' one.
    ''' </summary>
    Private Shared Function Nodes(c As TreeNodeCollection) As IEnumerable(Of TreeNode)
        Return c.Cast(Of TreeNode).SelectMany(Function(x) {x}.Concat(Nodes(x.Nodes)))
    End Function

    ''' <summary>Fresh database plus the given rows, then the screen opened from its menu row.</summary>
    Private Shared Function Open(Of T As Form)(name As String, ParamArray rows() As String) As T
        ' Every screen starts from the same fresh database, so the tests do not depend on each
        ' other's rows.
        TestDatabase.Fresh()
        Database.DefineCellStyles()
        ' Sets the licence flags to licensed, with an expiry 30 days after today, before any
        ' screen opens.
        Database.Licenced = True
        Database.LicenceDate = Today.AddDays(30)
        ' The extra statements run in the order given, after the fresh data, so they can update
        ' rows already seeded as well as insert new ones.
        For Each s As String In rows : TestDatabase.Exec(s) : Next
        Dim m As frmMenu = EvbeTo.My.MyProject.Forms.frmMenu
        ' Done hides the menu, so it is shown again here for every test.
        If Not m.Visible Then m.Show()
        ' Takes the first newMenus row with this form name. A form with no menu row makes Rows(0)
        ' throw before anything opens.
        Dim r As DataRow = Q("Select * from newMenus where FormName = '" & name & "'").Rows(0)
        ' Builds a stand-alone menu item carrying the row's id in Name and its caption in Text,
        ' and passes it to MenuClick as the sender.
        m.MenuClick(New ToolStripMenuItem With {.Name = r("newMenusID").ToString, .Text = r("Caption").ToString}, EventArgs.Empty)
        ' Lets queued window messages from opening the child run before the active child is read.
        Application.DoEvents()
        ' Fails unless the active MDI child is exactly of type T, and returns it already typed.
        Return Assert.IsType(Of T)(m.ActiveMdiChild)
    End Function

    ''' <summary>
    ''' Every query goes through the school connection, dcSchool.
    ''' </summary>
    Private Shared Function Q(sql As String) As DataTable
        Return Database.GetDatabaseTable(sql, Database.dcSchool)
    End Function

    Private Shared Function Look(sql As String) As String
        ' Row 0, column 0 of the query. Concatenating "" gives a string even when the lookup
        ' yields Nothing.
        Return Database.LookUpInfo(sql, 0, 0, Database.dcSchool) & ""
    End Function

    ''' <summary>
    ''' One string per row, joined by single spaces in the query's order. An empty result gives "",
    ''' which is how tests assert that rows were removed.
    ''' </summary>
    Private Shared Function Rows(sql As String, f As Func(Of DataRow, String)) As String
        Return String.Join(" ", Q(sql).Rows.Cast(Of DataRow).Select(f))
    End Function

    ''' <summary>
    ''' The current cell is set first so that handlers reading CurrentCell see the edited cell. The
    ''' value is then written and the cell-validated handler raised, as when a user leaves the cell.
    ''' </summary>
    Private Shared Sub Edit(g As DataGridView, col As Integer, row As Integer, v As Object)
        g.CurrentCell = g(col, row)
        g(col, row).Value = v
        Raise(g, "OnCellValidated", New DataGridViewCellEventArgs(col, row))
    End Sub

    ''' <summary>
    ''' Text controls are saved by their Validated handlers. Setting Text alone would leave the
    ''' database unchanged.
    ''' </summary>
    Private Shared Sub Leave(c As Control, v As String)
        c.Text = v
        Raise(c, "OnValidated")
    End Sub

    ''' <summary>Answers an InputBox with s.</summary>
    Private Shared Sub Typed(s As String)
        ' Fills the first TextBox found in the modal, which is the input box's entry field. A
        ' modal without one throws, and Auto swallows the exception.
        Answer = Sub(d) All(d).OfType(Of TextBox).First().Text = s
    End Sub

    Private Shared Sub Questions(fill As Action(Of dlgChange))
        ' Only dlgChange modals are filled. Confirmations raised along the way are just accepted
        ' by Auto.
        Answer = Sub(d) If TypeOf d Is dlgChange Then fill(d)
    End Sub

    ''' <summary>Types a path into the file dialog.</summary>
    Private Shared Sub PickFile(file As String)
        ' The file name goes into the first combo whose style is DropDown, the only editable kind.
        ' This Answer also stays set for later modals.
        Answer = Sub(d) All(d).OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = file
    End Sub

    ''' <summary>Clicks the red base colour in the colour dialog.</summary>
    Private Shared Sub PickRed()
        Answer = Sub(d)
                     ' Reads a colour control's colour from its first private instance field of
                     ' type Color, found by reflection.
                     Dim col = Function(c As Control) CType(c.GetType.GetFields(BindingFlags.Instance Or BindingFlags.NonPublic).First(Function(x) x.FieldType Is GetType(Color)).GetValue(c), Color)
                     ' Clicks the swatch whose colour matches red by ARGB value. Every colour
                     ' modal that opens while this Answer is set picks red.
                     Raise(All(d).First(Function(c) c.GetType.Name = "SmallColorControl" AndAlso col(c).ToArgb = Color.Red.ToArgb), "OnClick")
                 End Sub
    End Sub

    ''' <summary>
    ''' Writes a 40 by 20 bitmap filled with the one colour c, overwriting any earlier file of that
    ''' name, and returns its full path. The tests later check a pixel's colour to prove the picked
    ''' file was loaded.
    ''' </summary>
    Private Shared Function Picture(name As String, c As Color) As String
        Directory.CreateDirectory(Pics)
        Using b As New Bitmap(40, 20)
            Using g As Graphics = Graphics.FromImage(b) : g.Clear(c) : End Using
            b.Save(Path.Combine(Pics, name))
        End Using
        Return Path.Combine(Pics, name)
    End Function

    ''' <summary>
    ''' Disposes the screen and hides the menu, so the next Open starts with a freshly shown menu.
    ''' </summary>
    Private Shared Sub Done(f As Form)
        f.Dispose()
        EvbeTo.My.MyProject.Forms.frmMenu.Hide()
    End Sub

    ''' <summary>
    ''' One token per day in dayid order: DayID, Week, the first two letters of Day, DayNumber, "o",
    ''' then WeekOrder. For example, "62Mo1o2" is day 6 in week 2, Monday, day number 1, with week
    ''' order 2.
    ''' </summary>
    Private Shared Function Days() As String
        Return Rows("Select days.*, weekorder from days inner join weeks on week = weekcode order by dayid", Function(r) r("DayID") & r("Week") & Left(r("Day"), 2) & r("DayNumber") & "o" & r("WeekOrder"))
    End Function

    ''' <summary>
    ''' One token per lesson of a pattern: Code, start as HHmm, a dash, finish as HHmm. For example,
    ''' "L10800-0920" is lesson L1 from 08:00 to 09:20.
    ''' </summary>
    Private Shared Function Lessons(pattern As Integer) As String
        Return Rows("Select * from lessons where patternid = " & pattern & " order by lesson", Function(r) r("Code") & Format(r("tStart"), "HHmm") & "-" & Format(r("tFinish"), "HHmm"))
    End Function

    <Fact>
    Public Sub J25_LaAndSchoolFromSchoolListSchoolFieldsYearsGendersLetterheadAndMap()
        ' Two of the three schools share LA 383, so the school list can be checked for filtering
        ' by LA.
        Dim f = Open(Of frmSetupWizard)("frmSetupWizard", "Insert into schoollist (lea,leaname,estab,schoolname,address1,town,postcode) values (383,'Leeds',4001,'Leeds High','1 Road','Leeds','LS1 1AA'),(383,'Leeds',4002,'Leeds Park','','',''),(380,'Bradford',4100,'Brad Acad','','','')")
        f.optState.Checked = True
        f.cmbLA.SelectedIndex = f.cmbLA.FindStringExact("383")
        ' After a placeholder entry, only the estab numbers of LA 383 are listed. The school in LA
        ' 380 is left out.
        Assert.Equal({"[Choose a school number]", "4001", "4002"}, f.cmbSchool.Items.Cast(Of Object).Select(Function(x) x.ToString))
        f.cmbSchool.SelectedIndex = 1
        Leave(f.txtSchool9, "office@leeds.example")
        For Each y As String In {"7", "8"} : f.lstYears.SetItemChecked(f.lstYears.FindStringExact(y), True) : Next
        Raise(f.lstYears, "OnValidated")
        f.clbGenders.SetItemChecked(0, False)
        Raise(f.clbGenders, "OnValidated")
        ' Shows the school details copied from the chosen schoollist row together with the e-mail.
        ' The years are stored as "/7/8/" and, with the first gender unchecked, the range is
        ' stored as F.
        Assert.Equal("383 4001 Leeds High 1 Road Leeds LS1 1AA office@leeds.example /7/8/ F", Rows("Select * from currentschool", Function(r) String.Join(" ", {"LEA", "SchoolNumber", "SchoolName", "Address1", "Town", "Postcode", "Email", "NCYears", "GenderRange"}.Select(Function(c) r(c)))))
        f.rbLogo.PerformClick()
        PickFile(Picture("crest.png", Color.Red))
        Raise(f.pbLogos, "OnClick")
        ' A red pixel shows that the chosen crest file, and not some other image, is shown as the
        ' logo.
        Assert.Equal(Color.Red.ToArgb, New Bitmap(f.pbLogos.Image).GetPixel(1, 1).ToArgb)
        ' The input box that Add raises takes the map's name, so Answer must be set before the
        ' button is pressed.
        Typed("Main Site")
        f.butMapAdd.PerformClick()
        PickFile(Picture("plan.png", Color.Green))
        Raise(f.pbMaps, "OnClick")
        Assert.Equal("Main Site plan.png", Rows("Select * from map", Function(r) r("Description") & " " & r("FileName")))
        Assert.Equal({"Main Site"}, f.clbMaps.Items.Cast(Of Object).Select(Function(x) x.ToString))
        ' The map picture is copied into pictures\maps under the application's start-up folder,
        ' and only its file name is stored in the map row.
        Assert.True(File.Exists(Path.Combine(Application.StartupPath, "pictures", "maps", "plan.png")))
        Assert.NotNull(f.pbMaps.Image)
        Done(f)
    End Sub

    <Fact>
    Public Sub J26_StaffRecordEditedCreatedThroughTableInputAndDeletedAndTheWizardCloses()
        Dim f = Open(Of frmSetupWizard)("frmSetupWizard", "Insert into staff (stffcode,forename,surname) values ('T1','Tom','One'),('T2','Amy','Two')")
        f.tabWizard.SelectedTab = f.tbStaff
        ' Delete with nothing selected. The final staff rows show that no record was lost by it.
        f.clbStaffRecords.SelectedIndex = -1
        f.butStaffDelete.PerformClick()
        f.clbStaffRecords.SelectedIndex = 1
        ' Finds a field editor on the staff panel by its Tag, skipping the labels that share the
        ' tag.
        Dim box = Function(tag As String) f.pnlStaffFields.Controls.Cast(Of Control).First(Function(c) Not TypeOf c Is Label AndAlso c.Tag = tag)
        Assert.Equal("Amy", box("Forename").Text)
        Leave(box("Forename"), "Amelia")
        CType(box("Teaching"), CheckBox).Checked = True
        Raise(box("Teaching"), "OnValidated")
        ' The table-input modal's fields are found by Tag. Only the code and surname are filled,
        ' so the new record has a blank forename.
        Answer = Sub(d)
                     For Each c As Control In All(d).Where(Function(x) x.Tag IsNot Nothing)
                         If c.Tag = "STFFCODE" Then c.Text = "T3"
                         If c.Tag = "Surname" Then c.Text = "Three"
                     Next
                 End Sub
        f.butStaffCreate.PerformClick()
        ' Entries read "code: forename SURNAME", with the surname in capitals. The blank forename
        ' of T3 leaves two spaces.
        Assert.Equal({"T1: Tom ONE", "T3:  THREE", "T2: Amelia TWO"}, f.clbStaffRecords.Items.Cast(Of String))
        f.clbStaffRecords.SelectedIndex = 0
        ' Index 0 is T1, so T1 is the record deleted.
        f.butStaffDelete.PerformClick()
        f.Close()
        ' Close disposes the wizard because it was not shown modally.
        Assert.True(f.IsDisposed)
        ' The Teaching tick made through the panel was saved for T2, while the new T3 kept the
        ' default False.
        Assert.Equal("T2 Amelia True T3  False", Rows("Select * from staff order by stffcode", Function(r) r("STFFCODE") & " " & r("Forename") & " " & r("Teaching")))
        Done(f)
    End Sub

    <Fact>
    Public Sub J27_StaffImportedFromASpreadsheetThenOverwrittenByKey()
        Dim f = Open(Of frmSetupWizard)("frmSetupWizard")
        Directory.CreateDirectory(Pics)
        ' Both sheets are plain text with an .xlsx name: a sheet-name line, then a header line,
        ' then one comma-separated row per record.
        File.WriteAllText(Path.Combine(Pics, "staff.xlsx"), "Staff" & vbLf & "StaffID,STFFCODE,Forename,Surname,Teaching,FTE" & vbLf & ",AB,Ann,Brown,True,1" & vbLf & ",CD,Carl,Dean,False,0.5" & vbLf)
        File.WriteAllText(Path.Combine(Pics, "fte.xlsx"), "Staff" & vbLf & "StaffID,FTE" & vbLf & "1,0.6" & vbLf)
        f.tabWizard.SelectedTab = f.tbStaff
        For Each sheet As String In {"staff.xlsx", "fte.xlsx"}
            f.butStaffImport.PerformClick()
            PickFile(Path.Combine(Pics, sheet))
            f.butStaffLoad.PerformClick()
            f.butStaffFieldsSelectAll.PerformClick()
            f.butStaffRecordsSelectAll.PerformClick()
            ' Overwrite is ticked only for the second sheet. Its StaffID 1 row then updates the
            ' existing record's FTE instead of adding a record.
            f.chkStaffOverwrite.Checked = sheet = "fte.xlsx"
            f.butStaffBulkImport.PerformClick()
        Next
        ' The second import changed only AB's FTE, from 1 to 0.6. CD still has 0.5, and no third
        ' record appeared.
        Assert.Equal("1AB Ann Brown True 0.6 2CD Carl Dean False 0.5", Rows("Select * from staff order by staffid", Function(r) r("StaffID") & r("STFFCODE") & " " & r("Forename") & " " & r("Surname") & " " & r("Teaching") & " " & r("FTE")))
        Assert.Equal(2, f.clbStaffRecords.Items.Count)
        Done(f)
    End Sub

    <Fact>
    Public Sub J28_DayPatternAddedRenamedLessonsAddedRemovedEqualisedSyncedAndPatternRemoved()
        Dim f = Open(Of frmSetupWizard)("frmSetupWizard")
        f.tabWizard.SelectedTab = f.tbSchoolDay
        ' The dlgChange answers are the pattern name, six lessons and the tick box.
        Questions(Sub(d)
                      d.q(0).TextBox1.Text = "Short Day"
                      d.q(1).ComboBox1.SelectedItem = "6"
                      d.q(2).CheckBox1.Checked = True
                  End Sub)
        f.ButAddPatternDay.PerformClick()
        ' The school day from 08:00 to 16:00 is 480 minutes. Shared between six lessons, each gets
        ' 80 minutes, with the before-school and after-school periods outside that span.
        Assert.Equal("BS0700-0800 L10800-0920 L20920-1040 L31040-1200 L41200-1320 L51320-1440 L61440-1600 AS1600-1700", Lessons(2))
        f.lstDays.SelectedIndex = 1
        Typed("Short Days")
        f.butRenameDayPattern.PerformClick()
        Assert.Equal("Short Days", Look("Select patterndescription from lessonpattern where lessonpatternid = 2"))
        ' After each insert the rows shift. A lesson added above row 1 splits L1 into E 0800-0840
        ' and L1 0840-0920. The break at row 4 halves L3. Row 7 is then L5, whose removal leaves a
        ' gap from 13:20 to 14:40.
        f.dgvDayPattern.CurrentCell = f.dgvDayPattern(1, 1)
        f.mnuAddLessonAbove.PerformClick()
        f.dgvDayPattern.CurrentCell = f.dgvDayPattern(1, 4)
        f.mnuAddBreak.PerformClick()
        f.dgvDayPattern.CurrentCell = f.dgvDayPattern(1, 7)
        f.mnuRemoveLesson.PerformClick()
        Assert.Equal("BS0700-0800 E0800-0840 L10840-0920 L20920-1040 BR1040-1120 L31120-1200 L41200-1320 L61440-1600 AS1600-1700", Lessons(2))
        f.chkContinuous.Checked = True
        f.butEqual.PerformClick()
        f.butSync.PerformClick()
        ' Equalising splits each run of lessons between fixed periods into equal whole minutes.
        ' From 08:00 to the 10:40 break is 160 minutes, so three lessons of 53 minutes end at
        ' 10:39. From 11:20 to 16:00 is 280 minutes, so three lessons of 93 minutes end at 15:59.
        ' Syncing renumbers the codes L1 to L6.
        Assert.Equal("BS0700-0800 L10800-0853 L20853-0946 L30946-1039 BR1040-1120 L41120-1253 L51253-1426 L61426-1559 AS1600-1700", Lessons(2))
        f.lstDays.SelectedIndex = 1
        f.butRemovePattern.PerformClick()
        Assert.Equal({"Standard Day"}, f.lstDays.Items.Cast(Of String))
        ' Removing the pattern also deletes its lessons.
        Assert.Equal("", Lessons(2))
        Done(f)
    End Sub

    <Fact>
    Public Sub J29_DayPatternTickDaysAndWeeksAddedAndRemoved()
        Dim f = Open(Of frmSetupWizard)("frmSetupWizard", "Insert into lessonpattern (lessonpatternid,patterndescription) values (2,'Late Start')")
        f.tabWizard.SelectedTab = f.tbSchoolDay
        ' The first three grid columns are fixed, and one column per lesson pattern follows them.
        Assert.Equal({"Standard Day", "Late Start"}, f.dgvDays.Columns.Cast(Of DataGridViewColumn).Skip(3).Select(Function(c) c.HeaderText))
        f.dgvDays.CurrentCell = f.dgvDays(4, 1)
        Raise(f.dgvDays, "OnCellContentClick", New DataGridViewCellEventArgs(4, 1))
        ' Clicking the Late Start column on row 1 gives day 2 pattern 2.
        Assert.Equal("2", Look("Select lessonpatternid from days where dayid = 2"))
        ' Adds week 2 after week 1. Choosing Wednesday gives it Monday to Wednesday, and the day
        ' added next puts Thursday in week 2.
        Questions(Sub(d)
                      d.q(0).TextBox1.Text = "2"
                      d.q(1).ComboBox1.SelectedItem = "After 1"
                      d.q(3).ComboBox1.SelectedItem = "Wednesday"
                  End Sub)
        f.butWeekAdd.PerformClick()
        Questions(Sub(d)
                      d.q(0).ComboBox1.SelectedItem = "Thursday"
                      d.q(2).TextBox1.Text = "2"
                  End Sub)
        f.butDayAdd.PerformClick()
        ' Week 2's days take ids 6 to 9 with week order 2 after week 1's five days.
        Assert.Equal("11Mo1o1 21Tu2o1 31We3o1 41Th4o1 51Fr5o1 62Mo1o2 72Tu2o2 82We3o2 92Th4o2", Days())
        ' Remove with no current cell must leave the days as they are. Row 8, Thursday of week 2,
        ' is then removed.
        f.dgvDays.CurrentCell = Nothing
        f.butDayRemove.PerformClick()
        f.dgvDays.CurrentCell = f.dgvDays(1, 8)
        f.butDayRemove.PerformClick()
        f.tabWizard.SelectedTab = f.tbHouses
        f.dgvWeeksColours.CurrentCell = f.dgvWeeksColours(1, 1)
        ' Removing week 2 from the weeks colour grid also removes its remaining days, leaving week
        ' 1's five days in both the table and the grid.
        f.butWeekTypeRemove.PerformClick()
        Assert.Equal("11Mo1o1 21Tu2o1 31We3o1 41Th4o1 51Fr5o1", Days())
        Assert.Equal(5, f.dgvDays.Rows.Count)
        Done(f)
    End Sub

    <Fact>
    Public Sub J30_TermDatesHalfTermTermEditAndRemoval()
        Dim f = Open(Of frmSetupWizard)("frmSetupWizard")
        f.tabWizard.SelectedTab = f.tbTerms
        ' A three-day range gives three rows in the grid but six rows in timetabledates, one for
        ' each of two sessions a day.
        f.dtpFrom.Value = New Date(2025, 9, 1)
        f.dtpTo.Value = New Date(2025, 9, 3)
        f.butAddTermDays.PerformClick()
        ' The term dlgChange takes its start and end dates and, in q(3), its start week.
        Questions(Sub(d)
                      d.q(0).DateTimePicker1.Value = New Date(2025, 10, 27)
                      d.q(1).DateTimePicker1.Value = New Date(2025, 10, 31)
                      d.q(3).ComboBox1.SelectedItem = "1"
                  End Sub)
        f.butTermAdd.PerformClick()
        Assert.Equal(3, f.dgvTimetableDates.Rows.Count)
        ' Renames the new term in row 1. Row 0, the first term, is removed after it.
        Edit(f.dgvTerms, f.dgvTerms.Columns("Term").Index, 1, "AUTUMN 2")
        f.dgvTerms.CurrentCell = f.dgvTerms(1, 0)
        f.butTermRemove.PerformClick()
        Assert.Equal("AUTUMN 2 2025-10-27 1", Rows("Select * from terms", Function(r) r("Term") & " " & Format(r("StartDate"), "yyyy-MM-dd") & " " & r("StartWeek")))
        ' Removing a term leaves the timetable dates that were already added.
        Assert.Equal(6, Q("Select * from timetabledates").Rows.Count)
        Done(f)
    End Sub

    <Fact>
    Public Sub J31_HousesAddedRenamedRemovedAndHouseWeekSubjectColoursChanged()
        Dim f = Open(Of frmSetupWizard)("frmSetupWizard", "Insert into subjects (subject) values ('Maths'),('Art')")
        f.tabWizard.SelectedTab = f.tbHouses
        For Each h As String In {"Red", "Blue"}
            Typed(h)
            f.butHouseAdd.PerformClick()
        Next
        ' Column 1 is the house name and column 2 its short name.
        Edit(f.dgvHouseColour, 1, 0, "Blue Wolves")
        Edit(f.dgvHouseColour, 2, 0, "BW")
        ' Answer stays set, so each colour modal raised by the cell clicks below picks red.
        PickRed()
        For Each c As DataGridView In {f.dgvHouseColour, f.dgvWeeksColours}
            c.CurrentCell = c(c.Columns("BC").Index, 0)
            Raise(c, "OnCellClick", New DataGridViewCellEventArgs(c.Columns("BC").Index, 0))
        Next
        f.tabWizard.SelectedTab = f.tbSubjects
        ' Every subject is selected, so the one colour click on row 0 colours both subjects.
        For Each r As DataGridViewRow In f.dgvSubjects.Rows : r.Cells("Selected").Value = True : Next
        f.dgvSubjects.CurrentCell = f.dgvSubjects(2, 0)
        Raise(f.dgvSubjects, "OnCellClick", New DataGridViewCellEventArgs(2, 0))
        f.tabWizard.SelectedTab = f.tbHouses
        f.dgvHouseColour.CurrentCell = f.dgvHouseColour(1, 1)
        ' Row 1 is the second house, Blue, so only the renamed first house remains.
        f.butHouseRemove.PerformClick()
        Dim red As Integer = Color.Red.ToArgb
        Assert.Equal("Blue Wolves BW " & red, Rows("Select * from houses", Function(r) r("House") & " " & r("ShortName") & " " & r("BackColour")))
        Assert.Equal(red.ToString, Look("Select backcolour from weeks"))
        Assert.Equal(red & " " & red, Rows("Select * from subjects", Function(r) r("BackColour")))
        Done(f)
    End Sub

    <Fact>
    Public Sub J32_FacultyDepartmentSubjectTreeAndSubjectGrid()
        Dim f = Open(Of frmSetupWizard)("frmSetupWizard", "Insert into subjects (subject) values ('PE')")
        f.tabWizard.SelectedTab = f.tbSubjects
        ' Selects a node by the start of its text by calling the tree's private mouse-click
        ' handler through reflection with a right click. This fills the context menu. The menu is
        ' then closed so it stays off screen, the reply is set for any input box, and the item is
        ' clicked by its caption.
        Dim menu = Sub(node As String, item As String, reply As String)
                       Dim n As TreeNode = Nodes(f.tvFaculties.Nodes).First(Function(x) x.Text.StartsWith(node))
                       f.GetType.GetMethod("tvFaculties_NodeMouseClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f, {f.tvFaculties, New TreeNodeMouseClickEventArgs(n, MouseButtons.Right, 1, 0, 0)})
                       f.mnuSubjects.Close()
                       If reply IsNot Nothing Then Typed(reply)
                       f.mnuSubjects.Items.Cast(Of ToolStripItem).First(Function(i) i.Text = item).PerformClick()
                   End Sub
        menu("School", "Add Faculty", "Science")
        menu("School", "Add Faculty", "Arts")
        menu("Science", "Add Department", "Physics")
        menu("Arts", "Add Department", "Music")
        menu("Physics", "Add Subject", "Optics")
        ' Moves the Physics department under Arts. PE is then moved into Music, so all four
        ' subjects end up under Arts.
        menu("Physics", "Arts ()", Nothing)
        menu("PE", "Music", Nothing)
        Dim subjects = Function() Rows("Select * from subjects order by subject", Function(r) r("Subject") & "/" & r("Department") & "/" & r("Faculty"))
        ' The result shows that each new department also has a subject of its own name.
        Assert.Equal("Music/Music/Arts Optics/Physics/Arts PE/Music/Arts Physics/Physics/Arts", subjects())
        f.tvFaculties.SelectedNode = f.tvFaculties.Nodes(0)
        ' Column 5 holds the subject code and column 7 its priority. Row 0 is Music.
        Edit(f.dgvSubjects, 5, 0, "MU")
        Edit(f.dgvSubjects, 7, 0, "3")
        ' The add-subject modal's name box is found by its Subject tag.
        Answer = Sub(d)
                     For Each c As Control In All(d).Where(Function(x) x.Tag IsNot Nothing AndAlso x.Tag.ToString = "Subject")
                         c.Text = "Drama"
                     Next
                 End Sub
        f.dgvSubjects.CurrentCell = f.dgvSubjects(0, 0)
        Raise(f.dgvSubjects, "OnCellMouseDown", New DataGridViewCellMouseEventArgs(0, 0, 1, 1, New MouseEventArgs(MouseButtons.Right, 1, 1, 1, 0)))
        f.mnuSubjects2.Close()
        f.mnuSubjects2.Items.Cast(Of ToolStripItem).First(Function(i) i.Text = "Add Subject").PerformClick()
        Assert.Equal("MU 3", Rows("Select * from subjects where subject = 'Music'", Function(r) r("Code") & " " & r("Priority")))
        Assert.Equal(1, Q("Select * from subjects where subject = 'Drama'").Rows.Count)
        menu("Optics", "Remove Subject", Nothing)
        menu("Music", "Remove Department", Nothing)
        menu("Science", "Remove Faculty", Nothing)
        ' Removing the Music department removed Music and PE and left Drama with no department or
        ' faculty. Removing Science left Arts as the only faculty.
        Assert.Equal("Drama// Physics/Physics/Arts", subjects())
        Assert.Equal("Arts", Rows("Select * from faculties", Function(r) r("FacultyName")))
        Done(f)
    End Sub

    <Fact>
    Public Sub J33_ReviewRoundAddedEditedAndRemoved()
        Dim f = Open(Of frmSetupWizard)("frmSetupWizard", "Update currentschool set ncyears = '/7/8/'",
                                         "Insert into students (studcode,surname,registrationgroup,currentstudent,ftemployed,mathsgcseexempt,englishgcseexempt) values ('1','A','7A',1,0,0,0),('2','B','8B',1,0,0,0)")
        f.tabWizard.SelectedTab = f.tbReviews
        ' Counts every modal passed to Answer. A modal without the calendars fails at the first
        ' lookup, after the count, and is then accepted by Auto.
        Dim shown As Integer = 0
        Answer = Sub(d)
                     shown += 1
                     CType(d.Controls("calStart"), MonthCalendar).SetDate(New Date(2025, 11, 3))
                     ' On the first call the finish date comes before the start date. On the
                     ' second call it comes later. The stored round shows the second set of dates.
                     CType(d.Controls("calFinish"), MonthCalendar).SetDate(New Date(2025, 11, If(shown = 1, 1, 14)))
                     CType(d.Controls("calPublish"), MonthCalendar).SetDate(New Date(2025, 11, 28))
                     CType(d.Controls("chkYears"), CheckedListBox).SetItemChecked(0, True)
                 End Sub
        f.butReviewAdd.PerformClick()
        ' Exactly two modals were answered in all.
        Assert.Equal(2, shown)
        Assert.Equal("2025-11-03 2025-11-14 2025-11-28 /7/", Rows("Select * from htrdates", Function(r) Format(r("StartDate"), "yyyy-MM-dd") & " " & Format(r("EndDate"), "yyyy-MM-dd") & " " & Format(r("PublishDate"), "yyyy-MM-dd") & " " & r("Years")))
        Edit(f.dgvReviews, 2, 0, New Date(2025, 11, 21))
        Edit(f.dgvReviews, 4, 0, 2)
        ' Column 2 is the end date, column 4 the round and column 6 a year tick, which adds year 8
        ' to the stored years.
        Edit(f.dgvReviews, 6, 0, True)
        Assert.Equal("2025-11-21 2 /7/8/", Rows("Select * from htrdates", Function(r) Format(r("EndDate"), "yyyy-MM-dd") & " " & r("HTRRound") & " " & r("Years")))
        f.dgvReviews.CurrentCell = f.dgvReviews(1, 0)
        f.butReviewRemove.PerformClick()
        Assert.Equal(0, Q("Select * from htrdates").Rows.Count)
        Done(f)
    End Sub

    <Fact>
    Public Sub J34_TimetablingStatisticsAndTheNineScreens()
        Dim f = Open(Of frmSetupWizard)("frmSetupWizard", "Insert into staff (stffcode,forename,surname,teaching,fte) values ('T1','Tom','One',1,1)", "Insert into subjects (subject) values ('Maths')",
                                         "Insert into staffsubjects (stffcode,subject) values ('T1','Maths')", "Insert into blocks (blocksid,byear,description) values (1,7,'7A'),(2,12,'12A')",
                                         "Insert into superblocks (superblocksid,sbyear,description) values (1,8,'S8')", "Insert into options (optionsid,blockid,subject) values (1,1,'Maths')",
                                         "Insert into optionsplit (optionsid,stffcode,lessons) values (1,'T1',30)")
        ' Each statistic label holds several lines, and only the first line, up to the carriage
        ' return, is compared.
        Assert.Equal("Staff Allocated to Subjects: 1", f.lblStaffSubjects.Text.Split(vbCr)(0))
        Assert.Equal("Blocks Created: 2", f.lblBlocks.Text.Split(vbCr)(0))
        Assert.Equal("No of Year 12 Blocks: 1", f.lblVIMatrix.Text.Split(vbCr)(0))
        Assert.StartsWith("Staff Over: (1) T1", f.lblSummary.Text)
        f.tabWizard.SelectedTab = f.tbTimetables
        Dim m As frmMenu = EvbeTo.My.MyProject.Forms.frmMenu
        Dim opened As New List(Of String)
        ' Each button opens its screen as the active MDI child. The child is disposed so the next
        ' button's screen becomes active.
        For Each b As Button In {f.butStaffSubjectChange, f.butBlocksChange, f.butVIMatrix, f.butOverview, f.butAssign, f.butFitBlocks, f.butPopulate, f.butSummary, f.butAdmin}
            b.PerformClick()
            opened.Add(m.ActiveMdiChild.GetType.Name)
            m.ActiveMdiChild.Dispose()
        Next
        Assert.Equal({"frmTimetablingStaffSubjects", "frmTimetablingBlocks", "frmTimetablingMatrix", "frmTimetablingStaffGrid", "frmTimetablingBlocksAssign",
                      "frmTimetablingBlockFit", "frmTimetablingClasses", "frmTimetablingSummary", "frmTimetablingAdmin"}, opened)
        Done(f)
    End Sub

    <Fact>
    Public Sub J35_BasicsLockPathsPasswordPreTestDayBoxesSessionsAndColours()
        Dim f = Open(Of frmSetupBasics)("frmSetupBasics", "Insert into subjects (subject) values ('Maths'),('Art')")
        ' Counts the enabled controls placed directly on the setup tab pages.
        Dim enabled = Function() f.tbSetup.TabPages.Cast(Of TabPage).SelectMany(Function(p) p.Controls.Cast(Of Control)).Count(Function(c) c.Enabled)
        f.chkLocked.Checked = True
        ' Locking disables every one of them, and unlocking enables at least one again.
        Assert.Equal(0, enabled())
        f.chkLocked.Checked = False
        Assert.True(enabled() > 0)
        Directory.CreateDirectory(Pics)
        ' An empty file is enough for the file modal to accept the path, which is then stored in
        ' examseason.
        File.WriteAllText(Path.Combine(Pics, "exams.mdb"), "")
        PickFile(Path.Combine(Pics, "exams.mdb"))
        f.butBrowseExams.PerformClick()
        Assert.Equal(Path.Combine(Pics, "exams.mdb"), Look("Select examseason from currentschool"))
        f.tbSetup.SelectedTab = f.tbLists
        f.txtPrePassword.Text = "abc"
        f.txtPrePassword2.Text = "abc"
        f.butSetPrePassword.PerformClick()
        ' The password is stored as Encrypt256 of the typed text.
        Assert.Equal(Database.Encrypt256("abc"), Look("Select securitypassword from currentschool"))
        f.tbcLists.SelectedTab = f.tbStudents
        Questions(Sub(d) d.q(0).TextBox1.Text = "Reading Age")
        f.butPreTestAdd.PerformClick()
        Assert.Equal({"Reading Age"}, f.lstPreTest.Items.Cast(Of String))
        f.tbSetup.SelectedTab = f.tbLessons
        f.dgvDays.CurrentCell = f.dgvDays(1, 2)
        Assert.Equal("Wednesday", f.txtDay.Text)
        ' Validating the day number writes it to day 3.
        Leave(f.txtDayNumber, "6")
        Assert.Equal("Wednesday 6", Rows("Select * from days where dayid = 3", Function(r) r("Day") & " " & r("DayNumber")))
        ' No Answer, so any modal raised by the week change is simply accepted.
        Answer = Nothing
        Leave(f.txtWeek, "Z")
        Assert.Equal("Monday 1 Wednesday Z", Rows("Select * from days where dayid in (1,3) order by dayid", Function(r) r("Day") & " " & r("Week")))
        ' Only day 3 moves to week Z, and its grid row shows the day name with its week.
        Assert.Equal("Wednesday Z", f.dgvDays.CurrentRow.Cells("Day").Value)
        ' With no current cell, Remove must not delete any day.
        f.dgvDays.CurrentCell = Nothing
        f.butDayRemove.PerformClick()
        f.tbSetup.SelectedTab = f.tbTerms
        f.dtpFrom.Value = New Date(2025, 9, 1)
        f.dtpTo.Value = New Date(2025, 9, 2)
        ' Two days give four session rows. Remove with nothing selected deletes none, and
        ' unticking column 4 of row 0 drops only that day's PM session.
        f.butAddTermDays.PerformClick()
        f.dgvTimetableDates.CurrentCell = Nothing : f.dgvTimetableDates.ClearSelection()
        f.butDateRemove.PerformClick()
        Edit(f.dgvTimetableDates, 4, 0, False)
        Assert.Equal("01AM 02AM 02PM", Rows("Select * from timetabledates order by schooldate, sessions", Function(r) Format(r("SchoolDate"), "dd") & r("Sessions")))
        f.tbSetup.SelectedTab = f.tbColours
        For Each r As DataGridViewRow In f.dgvSubjectColour.Rows : r.Cells("Selected").Value = True : Next
        Raise(f.dgvSubjectColour, "OnCellContentClick", New DataGridViewCellEventArgs(1, 0))
        ' The button caption reports how many subjects are selected, here 2.
        Assert.Equal("Change 2 Back Colours", f.butSubjectsBackColourChange.Text)
        PickRed()
        f.butSubjectsBackColourChange.PerformClick()
        Assert.Equal(Color.Red.ToArgb & " " & Color.Red.ToArgb, Rows("Select * from subjects", Function(r) r("BackColour")))
        Done(f)
    End Sub

    <Fact>
    Public Sub J36_MenuButtonPrivilegesAndStaffLevelThenMenusRestarted()
        Dim f = Open(Of frmSetupMenus)("frmSetupMenus", "Insert into staff (stffcode,forename,surname,security) values ('T9','Tim','Nine','')")
        f.lstLevel.SelectedIndex = 0
        ' Setup is searched for among the children of the first root node.
        f.tvwMenus.SelectedNode = f.tvwMenus.Nodes(0).Nodes.Cast(Of TreeNode).First(Function(n) n.Text = "S&etup")
        Typed("Try Menu")
        f.mnuMenuItemAdd.PerformClick()
        ' Finds the new node by its key, the newmenusid of the row just added.
        f.tvwMenus.SelectedNode = f.tvwMenus.Nodes.Find(Look("Select newmenusid from newmenus where caption = 'Try Menu'"), True)(0)
        f.cmbScreenMenu.SelectedIndex = f.cmbScreenMenu.FindStringExact("E-mail Log")
        Leave(f.txtMenuAdminFlags, "Z")
        ' The list items are privilege numbers, so IndexOf(0) finds level 0. Level 0 is appended
        ' after the 254 and 255 already held.
        f.clbMenuSecurity.SetItemChecked(f.clbMenuSecurity.Items.IndexOf(0), True)
        f.clbMenuSecurity.SelectedIndex = f.clbMenuSecurity.Items.IndexOf(0)
        Assert.Equal("9 frmStaffEmails mnuStaffEmails Z /254/255/0/", Rows("Select * from newmenus where caption = 'Try Menu'", Function(r) r("Parent") & " " & r("FormName") & " " & r("Menu") & " " & r("Flags") & " " & r("Privilege")))
        Typed("Try Button")
        f.mnuButtonAdd.PerformClick()
        ' Column 1 of the buttons grid holds the caption.
        Dim row As DataGridViewRow = f.dgvButtons.Rows.Cast(Of DataGridViewRow).First(Function(x) x.Cells(1).Value = "Try Button")
        f.dgvButtons.CurrentCell = row.Cells(1)
        Raise(f.dgvButtons, "OnCellClick", New DataGridViewCellEventArgs(1, row.Index))
        f.cmbScreen.SelectedIndex = f.cmbScreen.FindStringExact("E-mail Log")
        f.clbButtonSecurity.SetItemChecked(f.clbButtonSecurity.Items.IndexOf(254), True)
        f.clbButtonSecurity.SelectedIndex = f.clbButtonSecurity.Items.IndexOf(254)
        Assert.Equal("frmStaffEmails /0/254/", Rows("Select * from newbuttons where form = 'Try Button'", Function(r) r("FormName") & " " & r("Privilege")))
        f.lstStaffOther.SelectedIndex = f.lstStaffOther.FindString("T9")
        ' With level 0 selected, a double click gives T9 the security /0/ and moves T9 into the
        ' staff list.
        Raise(f.lstStaffOther, "OnMouseDoubleClick", New MouseEventArgs(MouseButtons.Left, 2, 1, 1, 0))
        Assert.Equal("/0/", Look("Select security from staff where stffcode = 'T9'"))
        Assert.Equal({"T9: Tim NINE"}, f.lstStaff.Items.Cast(Of String))
        ' After the restart the rebuilt menu holds the new item, which opens its screen with the
        ' admin flag Z, and the button bar holds the new button.
        f.butRestart.PerformClick()
        Dim m As frmMenu = EvbeTo.My.MyProject.Forms.frmMenu
        Dim setup = CType(m.MenuStrip1.Items.Cast(Of ToolStripItem).First(Function(i) i.Text = "S&etup"), ToolStripMenuItem)
        setup.DropDownItems.Cast(Of ToolStripItem).First(Function(i) i.Text = "Try Menu").PerformClick()
        Application.DoEvents()
        Assert.Equal("Z", Assert.IsType(Of frmStaffEmails)(m.ActiveMdiChild).StartFlag)
        Assert.Contains("Try Button", m.tsButtons.Items.Cast(Of ToolStripItem).Select(Function(i) i.Text))
        m.ActiveMdiChild.Dispose()
        Done(f)
    End Sub

    <Fact>
    Public Sub J37_CtfFileForTwoTickedPupils()
        Dim f = Open(Of frmSetupCTFExport)("frmSetupCTFExport", "Update currentschool set lea = 383, schoolnumber = 4999, schoolname = 'Our School'",
                                            "Insert into schoollist (lea,leaname,estab,schoolname) values (383,'Leeds',4001,'Leeds High'),(380,'Bradford',4100,'Brad Acad')",
                                            "Insert into students (studcode,forename,surname,registrationgroup,currentstudent,dob,upn,senstage,provision1) values ('1','Ann','Smith','7A',1,'2012-03-04 00:00:00','A1','S','SpLD'),('2','Ben','Jones','7A',1,'2012-05-06 00:00:00','B2',null,null),('3','Cy','Lee','7B',1,'2012-01-01 00:00:00','C3',null,null)",
                                            "Insert into fsm (studcode,startdate,finishdate) values ('1','2024-09-01 00:00:00','2025-07-18 00:00:00')", "Update students set fsmreviewdate = '2025-09-01 00:00:00', senstartdate = '2024-09-02 00:00:00', road = 'Mill & Dam', town = 'Leeds' where studcode = '1'", "Insert into contacts (studcode,priority,surname,relationship) values ('1',1,'Smith','MOTHER')")
        ' The destination is LA 383, school 4001. The file name below joins this school's LA and
        ' number, "_CTF_", the destination's LA and number, and "_001".
        f.cmbLA.SelectedIndex = f.cmbLA.FindString("383")
        f.cmbSchool.SelectedIndex = f.cmbSchool.FindString("4001")
        With f.UcStudents.clbStudents
            .SelectedIndex = .FindString("Ann")
            ' Selecting a pupil shows their details, with the surname in row 2, column 1.
            Assert.Equal("Smith", f.dgvStudent.Rows(2).Cells(1).Value)
            .SetItemChecked(.FindString("Ann"), True)
            .SetItemChecked(.FindString("Ben"), True)
        End With
        Dim file As String = Path.Combine(Application.StartupPath, "3834999_CTF_3834001_001.XML")
        ' Any file left from an earlier run is deleted, so Load reads only what this click writes.
        If IO.File.Exists(file) Then IO.File.Delete(file)
        f.butCTF.PerformClick()
        Dim x As New Xml.XmlDocument
        x.Load(file)
        Assert.Equal("383 4001", x.SelectSingleNode("/CTfile/Header/DestSchool/LEA").InnerText & " " & x.SelectSingleNode("/CTfile/Header/DestSchool/Estab").InnerText)
        ' Only the two ticked pupils are exported, Ben's UPN first.
        Assert.Equal({"B2", "A1"}, x.SelectNodes("//Pupil/UPN").Cast(Of Xml.XmlNode).Select(Function(n) n.InnerText))
        ' Only Ann has an FSM row, so the whole file holds one FSMinstance.
        Assert.Equal("2024-09-02 S MOTHER 1", x.SelectSingleNode("//Pupil[UPN='A1']/SENhistory/SEN/StartDate").InnerText & " " & x.SelectSingleNode("//Pupil[UPN='A1']/SENhistory/SEN/SENprovision").InnerText & " " & x.SelectSingleNode("//Pupil[UPN='A1']/Contacts/Contact/Relationship").InnerText & " " & x.SelectNodes("//FSMinstance").Count)
        ' The & in the road survives the XML escaping and is read back as it was typed.
        Assert.Equal("Mill & Dam Leeds", x.SelectSingleNode("//Pupil[UPN='A1']/Address/BS7666Address/Street").InnerText & " " & x.SelectSingleNode("//Pupil[UPN='A1']/Address/BS7666Address/PostTown").InnerText)
        Assert.Equal("2025-09-01 2024-09-01 2025-07-18", String.Join(" ", {"FSMreviewDate", "FSMinstance/FSMstartDate", "FSMinstance/FSMendDate"}.Select(Function(n) x.SelectSingleNode("//Pupil[UPN='A1']/FSMhistory/" & n).InnerText)))
        Done(f)
    End Sub

    <Fact>
    Public Sub LessonTimesMayNotOverlapTheirNeighbours()
        Dim f = Open(Of frmSetupWizard)("frmSetupWizard")
        Dim g As DataGridView = f.dgvDayPattern
        ' Each entry is a column, a row and the time typed there.
        For Each t As String() In {New String() {"3", "1", "09:30"}, New String() {"4", "0", "10:00"}, New String() {"4", "1", "09:40"}, New String() {"3", "1", "10:00"}}
            g.CurrentCell = g(CInt(t(0)), CInt(t(1)))
            Edit(g, CInt(t(0)), CInt(t(1)), t(2))
        Next
        ' Three of the four edits raised a modal.
        Assert.Equal(3, Seen.Count)
        ' Row 0 still ends at 09:50 after the edits, and the saved lessons show L2 starting at
        ' 10:00.
        Assert.Equal("09:50", g(4, 0).Value)
        Assert.StartsWith("L10850-0950 L21000-1050 BR1050-1110", Lessons(1))
        Done(f)
    End Sub

    <Fact>
    Public Sub TermDatesCycleThroughTheWeeksFromTheStartWeek()
        ' Adds week 2 with five days, ids 6 to 10, after the seeded week 1.
        Dim f = Open(Of frmSetupWizard)("frmSetupWizard", "Insert into weeks (weekcode,weekorder) values ('2',2)",
                                         "Insert into days (dayid,day,week,daynumber,lessonpatternid) values (6,'Monday','2',1,1),(7,'Tuesday','2',2,1),(8,'Wednesday','2',3,1),(9,'Thursday','2',4,1),(10,'Friday','2',5,1)")
        f.tabWizard.SelectedTab = f.tbTerms
        ' Index 1 picks week 2 as the week the range starts in.
        f.cmbStartWeek.SelectedIndex = 1
        f.dtpFrom.Value = New Date(2025, 9, 4)
        f.dtpTo.Value = New Date(2025, 9, 15)
        f.butAddTermDays.PerformClick()
        ' The range starts on Thursday the 4th in week 2 (day 9). Weekends are skipped, the Monday
        ' after wraps to week 1 (day 1), and week 2 comes round again on Monday the 15th (day 6).
        ' Eight school days make 16 session rows.
        Assert.Equal("04=9 05=10 08=1 09=2 10=3 11=4 12=5 15=6", Rows("Select * from timetabledates where sessions = 'AM' order by schooldate", Function(r) Format(r("SchoolDate"), "dd") & "=" & r("DayID")))
        Assert.Equal(16, Q("Select * from timetabledates").Rows.Count)
        Done(f)
    End Sub

    <Fact>
    Public Sub CreateWeekRenumbersTheDaysAndWeeksAfterIt()
        Dim f = Open(Of frmSetupWizard)("frmSetupWizard")
        f.tabWizard.SelectedTab = f.tbSchoolDay
        ' Week F is added first with days up to Tuesday, then week M after F with Monday only.
        For Each w As String() In {New String() {"F", "First Week", "Tuesday"}, New String() {"M", "After F", "Monday"}}
            Questions(Sub(d)
                          d.q(0).TextBox1.Text = w(0)
                          d.q(1).ComboBox1.SelectedItem = w(1)
                          d.q(3).ComboBox1.SelectedItem = w(2)
                      End Sub)
            f.butWeekAdd.PerformClick()
        Next
        ' The days are renumbered in week order: F gets ids 1 and 2, M gets 3, and the seeded week
        ' 1 moves to ids 4 to 8 with week order 3.
        Assert.Equal("1FMo1o1 2FTu2o1 3MMo1o2 41Mo1o3 51Tu2o3 61We3o3 71Th4o3 81Fr5o3", Days())
        Assert.Equal({"F", "M", "1"}, f.cmbStartWeek.Items.Cast(Of String))
        Done(f)
    End Sub

    <Fact>
    Public Sub StaffFieldsGoToStaffAfterTheWizardIsActivatedAgain()
        Dim f = Open(Of frmSetupWizard)("frmSetupWizard", "Insert into staff (stffcode,forename,surname) values ('T1','Tom','One'),('T2','Amy','Two')",
                                         "Insert into students (studentsid,studcode,forename,surname) values (1,'S1','Sam','Ash'),(2,'S2','Sue','Birch')")
        f.tabWizard.SelectedTab = f.tbStaff
        ' The wizard is activated again before and after the edits. The rows must still go to
        ' staff, and the students keep their names.
        Raise(f, "OnActivated")
        f.clbStaffRecords.SelectedIndex = 1
        Dim box = Function(tag As String) f.pnlStaffFields.Controls.Cast(Of Control).First(Function(c) Not TypeOf c Is Label AndAlso c.Tag = tag)
        Assert.Equal("Amy", box("Forename").Text)
        Leave(box("Forename"), "Amelia")
        ' The query joins the code and forename with & inside the SQL.
        Assert.Equal("T2 Amelia", Look("Select stffcode & ' ' & forename from staff where staffid = 2"))
        ' Deletes the selected record, T2, so the new T3 leaves T1 and T3.
        f.butStaffDelete.PerformClick()
        Raise(f, "OnActivated")
        Answer = Sub(d) All(d).First(Function(c) c.Tag IsNot Nothing AndAlso c.Tag = "STFFCODE").Text = "T3"
        f.butStaffCreate.PerformClick()
        Assert.Equal("T1 T3", Rows("Select * from staff order by stffcode", Function(r) r("STFFCODE")))
        Assert.Equal("Sam Sue", Rows("Select * from students order by studentsid", Function(r) r("Forename")))
        Done(f)
    End Sub

    ''' <summary>Types 2 over the start week, as keys reach Mono's combo text box, and adds term days from Thursday 4 to Monday 8 September 2025.</summary>
    Private Shared Function TermFromTypedWeek(c As ComboBox, from As DateTimePicker, upto As DateTimePicker, add As Button) As String
        ' Sets the combo's private inner text box, found by reflection, and then validates the
        ' combo so the typed week is read.
        CType(GetType(ComboBox).GetField("textbox_ctrl", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(c), TextBox).Text = "2"
        Raise(c, "OnValidated")
        from.Value = New Date(2025, 9, 4)
        upto.Value = New Date(2025, 9, 8)
        add.PerformClick()
        ' Returns the AM session rows as day-of-month=DayID tokens in date order.
        Return Rows("Select * from timetabledates where sessions = 'AM' order by schooldate", Function(r) Format(r("SchoolDate"), "dd") & "=" & r("DayID"))
    End Function

    <Fact>
    Public Sub TermDatesStartFromAStartWeekTypedIntoTheCombo()
        ' Both screens get the same second week, days 6 to 10.
        Dim week2 = {"Insert into weeks (weekcode,weekorder) values ('2',2)", "Insert into days (dayid,day,week,daynumber,lessonpatternid) values (6,'Monday','2',1,1),(7,'Tuesday','2',2,1),(8,'Wednesday','2',3,1),(9,'Thursday','2',4,1),(10,'Friday','2',5,1)"}
        Dim b = Open(Of frmSetupBasics)("frmSetupBasics", week2)
        b.tbSetup.SelectedTab = b.tbTerms
        ' Starting from the typed week 2, Thursday is day 9 and Friday day 10, and Monday wraps to
        ' week 1's day 1.
        Assert.Equal("04=9 05=10 08=1", TermFromTypedWeek(b.cmbStartWeek, b.dtpFrom, b.dtpTo, b.butAddTermDays))
        Done(b)
        Dim w = Open(Of frmSetupWizard)("frmSetupWizard", week2)
        w.tabWizard.SelectedTab = w.tbTerms
        Assert.Equal("04=9 05=10 08=1", TermFromTypedWeek(w.cmbStartWeek, w.dtpFrom, w.dtpTo, w.butAddTermDays))
        Done(w)
    End Sub
End Class
