Imports System.Reflection

''' <summary>
''' Each test builds its own data with TestDatabase.Fresh and Exec and opens a screen by name. It
''' then drives the screen's private handlers and controls through reflection (Ctl, Run) and checks
''' the database with Q, FindRecords or Bookings. Modal dialogs are answered by arming OnDialog or
''' AnswerMessage before the call that shows them, because ShowDialog blocks the test thread until
''' the dialog closes.
''' </summary>
Public Class TimetablingTests
    ''' <summary>
    ''' Matches instance members of any visibility, so Ctl and Run reach designer controls and
    ''' Private event handlers; Shared members are not found with these flags.
    ''' </summary>
    Private Const Flags As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic

    ''' <summary>Opens a screen as frmMenu.MenuClick does: by name, with the menu row's Flags.</summary>
    Private Shared Function Open(ByVal name As String, Optional ByVal flag As String = "") As SAForm
        Dim f As SAForm = ObjectFinder.CreateForm(name, "F")
        ' StartFlag is set before Show because the form's Load runs on the first Show, so load
        ' code sees the flag; an empty string means no flag was given.
        f.StartFlag = flag
        f.Show()
        ' Lets the messages queued by Show, such as layout and painting, be handled before the
        ' test starts reading controls.
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>
    ''' Looks the name up first as a property, then as a field. A VB WithEvents control is exposed
    ''' as a property whose backing field has a different name, so the property must be tried first.
    ''' If neither exists, GetField returns Nothing and GetValue throws, which fails the test.
    ''' </summary>
    Private Shared Function Ctl(ByVal o As Object, ByVal name As String) As Object
        Dim p As PropertyInfo = o.GetType().GetProperty(name, Flags)
        If p IsNot Nothing Then Return p.GetValue(o)
        Return o.GetType().GetField(name, Flags).GetValue(o)
    End Function

    Private Shared Sub Run(ByVal o As Object, ByVal name As String, ByVal ParamArray args() As Object)
        ' GetMethod throws AmbiguousMatchException for an overloaded name, and Invoke wraps any
        ' exception thrown inside the handler in a TargetInvocationException.
        o.GetType().GetMethod(name, Flags).Invoke(o, args)
    End Sub

    Private Shared Function Q(ByVal sql As String) As Object
        ' Reads the single value at row 0, column 0 of the query's result on the school database.
        Return Database.LookUpInfo(sql, 0, 0, Database.dcSchool)
    End Function

    ''' <summary>Acts on the modal dialog of type T once it shows (ShowDialog blocks the test until it closes).</summary>
    Private Shared Sub OnDialog(Of T As Form)(ByVal act As Action(Of T), Optional ByVal pick As Func(Of T, Boolean) = Nothing)
        ' A Windows Forms Timer ticks on the UI thread's message loop, which keeps running while
        ' ShowDialog is modal. The tick can therefore find and act on the dialog even though the
        ' test is blocked inside the call that opened it.
        Dim tm As New Timer With {.Interval = 50}
        AddHandler tm.Tick, Sub()
                                ' pick narrows the search when T is a broad type such as Form.
                                ' Without it, the first open form of type T is taken, which may be
                                ' the screen under test rather than the dialog.
                                Dim d As T = Application.OpenForms.OfType(Of T).FirstOrDefault(Function(x) pick Is Nothing OrElse pick(x))
                                ' Waiting for Visible skips a dialog that exists but is not yet
                                ' shown. Stopping the timer before act keeps the tick from firing
                                ' again while act clicks buttons or closes the dialog.
                                If d IsNot Nothing AndAlso d.Visible Then
                                    tm.Stop()
                                    act(d)
                                End If
                            End Sub
        ' Polls every 50 ms until a matching dialog shows, so it must be started before the action
        ' that opens the dialog.
        tm.Start()
    End Sub

    ''' <summary>Two teachers, a Year 10 block with Maths (split AB/CD) and French (CD), placed at Monday L1, AB also on Year 11 Art then.</summary>
    Private Shared Sub DraftTimetable()
        TestDatabase.Fresh()
        ' Cell styles are set up before any grid is filled, since the tests compare cell back
        ' colours.
        Database.DefineCellStyles()
        ' CD's fte of 0.5 makes CD the only part-time teacher, the one column J42 expects in the
        ' part-time grid.
        TestDatabase.Exec("Insert into staff (stffcode,forename,surname,teaching,fte) values ('AB','Ann','Bell',true,1),('CD','Cy','Dunn',true,0.5)")
        TestDatabase.Exec("Insert into subjects (subject,code,backcolour) values ('Maths','Ma',-7278960),('French','Fr',-1),('Art','Ar',-1)")
        TestDatabase.Exec("Insert into rooms (roomcode,roomdescription,teachingroom,bookable) values ('R1','Room 1',true,true),('R2','Room 2',true,true)")
        ' A superblockid of 0 means the block belongs to no superblock, as J38's expected
        ' '10/X1/3/0' also shows.
        TestDatabase.Exec("Insert into blocks (blocksid,byear,description,superblockid) values (1,10,'X1',0),(2,11,'Y1',0)")
        TestDatabase.Exec("Insert into options (optionsid,blockid,item,subject) values (1,1,1,'Maths'),(2,1,2,'French'),(3,2,1,'Art')")
        ' Option 1 (Maths) is split, with AB teaching 3 lessons and CD 2. Split 3 is CD on French
        ' and split 4 is AB on Year 11 Art.
        TestDatabase.Exec("Insert into optionsplit (optionsplitid,optionsid,stffcode,lessons) values (1,1,'AB',3),(2,1,'CD',2),(3,2,'CD',5),(4,3,'AB',5)")
        ' All three rows are on day 1 period 1. AB appears there twice (Maths split 1 and Art
        ' split 4), which is the clash J42 expects to show black; CD has only French there.
        TestDatabase.Exec("Insert into newtt (day,period,sid,bid,oid,osid,room,item) values (1,1,0,1,1,1,'R1',1),(1,1,0,1,2,3,'R2',2),(1,1,0,2,3,4,'R1',1)")
    End Sub

    ''' <summary>The live timetable: AB teaches 10Ma1 on Monday L1 in R1; CD teaches 11Fr1 on Monday L2 in R2.</summary>
    Private Shared Sub LiveTimetable()
        TestDatabase.Fresh()
        Database.DefineCellStyles()
        ' Both teachers start with empty login and domain and no booking override; BookingCalendar
        ' later ties CD to the running user.
        TestDatabase.Exec("Insert into staff (stffcode,forename,surname,teaching,email,login,domain,bookingoverride) values ('AB','Ann','Bell',true,'ab@school.test','','',false),('CD','Cy','Dunn',true,'cd@school.test','','',false)")
        TestDatabase.Exec("Insert into subjects (subject,code) values ('Maths','Ma'),('Art','Ar'),('French','Fr')")
        TestDatabase.Exec("Insert into rooms (roomcode,roomdescription,teachingroom,bookable) values ('R1','Room 1',true,true),('R2','Room 2',true,true)")
        ' 11Ar1 belongs to AB but has no timetable row here, so tests can add it, move it or make
        ' it clash.
        TestDatabase.Exec("Insert into classes (clsscode,subject,stffcode) values ('10Ma1','Maths','AB'),('11Ar1','Art','AB'),('11Fr1','French','CD')")
        TestDatabase.Exec("Insert into timetable ([day],period,room,clsscode) values (1,1,'R1','10Ma1'),(1,2,'R2','11Fr1')")
    End Sub

    ''' <summary>SMTP on 127.0.0.1:25 (the program's mail setting) keeping the RCPT lines it is sent.</summary>
    Private Shared Function MailCatcher(ByVal got As List(Of String)) As Net.Sockets.TcpListener
        ' Needs port 25 on loopback to be free; otherwise Start throws and the test fails before
        ' any booking is made.
        Dim l As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 25)
        l.Start()
        ' The thread runs in the background so a blocked AcceptTcpClient cannot keep the process
        ' alive. When the caller stops the listener, the accept call throws and the empty Catch
        ' ends the thread.
        Call New Threading.Thread(Sub()
                                      Try
                                          Do
                                              ' Handles one SMTP session per accepted client.
                                              ' AutoFlush sends each reply at once, and the CRLF
                                              ' line endings match SMTP.
                                              Using c = l.AcceptTcpClient(), r As New IO.StreamReader(c.GetStream()), w As New IO.StreamWriter(c.GetStream()) With {.NewLine = vbCrLf, .AutoFlush = True}
                                                  w.WriteLine("220 test")
                                                  Dim line As String = r.ReadLine(), data As Boolean
                                                  ' The session ends on QUIT, which gets no reply, or
                                                  ' when the client closes the stream and ReadLine
                                                  ' returns Nothing.
                                                  Do Until line Is Nothing OrElse line = "QUIT"
                                                      ' Each RCPT command is kept whole, so the test
                                                      ' compares complete lines of the form RCPT TO:<...>.
                                                      If line.StartsWith("RCPT") Then got.Add(line)
                                                      ' Outside a message body every command gets 250,
                                                      ' except DATA, which gets 354. Inside the body only
                                                      ' the lone '.' terminator is answered, with 250.
                                                      If Not data OrElse line = "." Then w.WriteLine(If(line = "DATA", "354 go", "250 ok"))
                                                      ' DATA sets data to True and body lines keep it
                                                      ' True. When '.' arrives, data is still True, so the
                                                      ' line above answers it with 250 before this line
                                                      ' turns data False.
                                                      data = (data AndAlso line <> ".") OrElse line = "DATA"
                                                      line = r.ReadLine()
                                                  Loop
                                              End Using
                                          Loop
                                      Catch
                                      End Try
                                  End Sub) With {.IsBackground = True}.Start()
        ' Returned so the test can Stop the listener once mail is sent, which frees the port.
        Return l
    End Function

    Private Shared Sub AnswerMessage(ByVal answer As String)
        ' Clicks the button whose caption, with & accelerator marks removed, equals answer. The
        ' dialog is matched by the type name MessageBoxForm, the managed form used for message
        ' boxes here. Like OnDialog, this must be armed before the call that raises the message.
        OnDialog(Of Form)(Sub(d) d.Controls.OfType(Of Button).First(Function(b) b.Text.Replace("&", "") = answer).PerformClick(), Function(d) d.GetType().Name = "MessageBoxForm")
    End Sub

    Private Shared Function MouseAt(ByVal g As DataGridView, ByVal col As String, ByVal row As Integer, Optional ByVal b As MouseButtons = MouseButtons.Left) As DataGridViewCellMouseEventArgs
        ' Builds the args a DataGridView cell mouse handler receives, finding the column by name
        ' and passing the button, so handlers see the intended cell and button.
        Return New DataGridViewCellMouseEventArgs(g.Columns(col).Index, row, 1, 1, New MouseEventArgs(b, 1, 0, 0, 0))
    End Function

    ''' <summary>School dates for the next three weeks as the calendar gives them (Monday is day 1 ... Friday day 5), and the globals frmMenu sets at start for user CD.</summary>
    Private Shared Sub BookingCalendar(ByVal override As Boolean)
        LiveTimetable()
        ' Covers today and the next 20 days (21 dates), so about three weeks of school days exist
        ' whatever weekday the tests run on.
        For i As Integer = 0 To 20
            Dim d As Date = Today.AddDays(i)
            ' Weekends get no rows. Each weekday gets an AM and a PM session with dayid set to the
            ' DayOfWeek number, which runs Monday = 1 to Friday = 5; a Wednesday, for example,
            ' gives dayid 3.
            If d.DayOfWeek <> DayOfWeek.Saturday AndAlso d.DayOfWeek <> DayOfWeek.Sunday Then
                ' Dates are written as #yyyy-MM-dd# literals, the form used for date values
                ' throughout this SQL.
                TestDatabase.Exec("Insert into timetabledates (schooldate,sessions,dayid) values (#" & Format(d, "yyyy-MM-dd") & "#,'AM'," & CInt(d.DayOfWeek) & "),(#" & Format(d, "yyyy-MM-dd") & "#,'PM'," & CInt(d.DayOfWeek) & ")")
            End If
        Next
        ' Ties CD's staff row to the account running the tests (user name and domain). The Boolean
        ' override is concatenated into the SQL as True or False.
        TestDatabase.Exec("Update staff set login=" & Database.ToSqLTextOLE(Environment.UserName, "String") & ", domain=" & Database.ToSqLTextOLE(Environment.UserDomainName, "String") & ", bookingoverride=" & override & " where stffcode='CD'")
        Database.stffcode = "CD"
        Database.stfflogincode = Environment.UserName
        ' dServerDate is today, the same day the calendar rows start from, so day counts for the
        ' booking limit begin there.
        Database.dServerDate = Today
        ' The booking limit comes from the shipped currentschool row; J48 then replaces it with 5.
        Database.MaxBookingDays = Q("Select bookingperiod from currentschool")
    End Sub

    Private Shared Function Bookings(ByVal where As String) As Integer
        ' Counts booking rows that match a raw SQL condition. Callers write their own quotes and
        ' #date# literals, and '1=1' counts every row.
        Return Database.FindRecords("Select * from booking where " & where, Database.dcSchool)
    End Function

    ''' <summary>
    ''' Sets up a superblock, a block, two options, a staff split and an option lock on
    ''' frmTimetablingBlocks, checking both the tree and the tables after each step.
    ''' </summary>
    <Fact>
    Public Sub J38BlocksAddsASuperblockABlockOptionsASplitAndALock()
        TestDatabase.Fresh()
        TestDatabase.Exec("Insert into students (studcode,forename,surname,registrationgroup,currentstudent) values ('1001','Ann','Able','10A',true)")
        TestDatabase.Exec("Insert into subjects (subject,code) values ('French','Fr'),('Maths','Ma')")
        TestDatabase.Exec("Insert into staffsubjects (stffcode,subject) values ('AB','Maths'),('CD','Maths')")
        Dim f As SAForm = Open("frmTimetablingBlocks")
        ' Activated is raised by hand, because the test needs what that handler does before it
        ' looks up any tree nodes.
        Run(f, "frmTimetablingBlocks_Activated", f, EventArgs.Empty)
        Dim tv As TreeView = Ctl(f, "tvwBlocks")
        ' Nodes are found by their Name anywhere in the tree (Find with searchAllChildren True);
        ' indexing (0) throws if no node has that name, which fails the test.
        Dim Pick = Sub(name As String) tv.SelectedNode = tv.Nodes.Find(name, True)(0)
        Pick("SUPERBLOCKS")
        Ctl(f, "txtSuperBlockAddDescription").Text = "SB1"
        Run(f, "butSuperBlockAdd_Click", f, EventArgs.Empty)
        Pick("BLOCKS")
        Ctl(f, "cmbBlockAddYear").Text = "10"
        Ctl(f, "txtBlockAddDescription").Text = "X1"
        ' The lesson count of 3 is stored as the block's size, the third field of the expected
        ' '10/X1/3/0'.
        CType(Ctl(f, "nudBlockAddLessons"), NumericUpDown).Value = 3
        Run(f, "cmdBlocksAddNew_Click", f, EventArgs.Empty)
        Assert.Equal("10/X1/3/0", Q("Select byear & '/' & description & '/' & [size] & '/' & superblockid from blocks"))
        ' After the add, the new block's node is selected, so the subject double-clicks below add
        ' options to that block.
        Assert.Equal("Bbbb1", tv.SelectedNode.Name)
        Dim subjects As ListBox = Ctl(f, "lstBlockSubjects")
        For Each s As String In {"Maths", "French"}
            subjects.SelectedItem = s
            ' Each double-click adds the selected subject as the block's next option, so Maths
            ' becomes item 1 and French item 2.
            Run(f, "lstBlockSubjects_MouseDoubleClick", subjects, New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0))
        Next
        Assert.Equal("1: Maths (1)", tv.Nodes.Find("Booo1", True)(0).Text)
        Assert.Equal("2: French (2)", tv.Nodes.Find("Booo2", True)(0).Text)

        Pick("Booo1")
        ' Adding a split fills gbSplit with rows of controls named with a 0-based suffix, each row
        ' a staff combo and a lesson spinner.
        Run(f, "butAddSplit_Click", f, EventArgs.Empty)
        Dim split As GroupBox = Ctl(f, "gbSplit")
        split.Controls("cmbOptionStaff0").Text = "AB"
        CType(split.Controls("vsSplit0"), NumericUpDown).Value = 2
        split.Controls("cmbOptionStaff1").Text = "CD"
        CType(split.Controls("vsSplit1"), NumericUpDown).Value = 1
        Run(f, "butSplitSave_Click", f, EventArgs.Empty)
        ' Joins stffcode & lessons for each split row in id order; AB2CD1 shows both rows were
        ' saved with their lesson counts.
        Assert.Equal("AB2CD1", String.Join("", Database.GetDatabaseTable("Select stffcode & lessons from optionsplit where optionsid=1 order by optionsplitid", Database.dcSchool).Rows.Cast(Of DataRow).Select(Function(r) r(0))))
        ' The box turns blue after the save, with the splits adding up to 3 lessons, the block's
        ' size.
        Assert.Equal(Color.Blue, split.BackColor)

        Dim locks As CheckedListBox = Ctl(f, "clbLocks")
        ' With option 1 selected, the lock list offers only the block's other option.
        Assert.Equal({"2: French (2)"}, locks.Items.Cast(Of String))
        locks.SelectedIndex = 0
        ' Checking the item writes the lock at once. The row stores the listed option as option1
        ' and the selected option as option2.
        locks.SetItemChecked(0, True)
        Assert.Equal(1, Database.FindRecords("Select * from optionlocks where option1=2 and option2=1", Database.dcSchool))

        Pick("Ssss1")
        Dim outside As ListBox = Ctl(f, "lstSuperblockOut")
        ' Blocks outside the superblock are listed with their option count, here X1 with its 2
        ' options.
        Assert.Equal({"1: X1 (2 options)"}, outside.Items.Cast(Of String))
        outside.SelectedIndex = 0
        Run(f, "lstSuperblockOut_MouseDoubleClick", outside, New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0))
        ' The move into superblock 1 is checked twice: in the blocks table and in the node under
        ' the superblock.
        Assert.Equal(1, Q("Select superblockid from blocks where blocksid=1"))
        Assert.Equal("X1 (1)", tv.Nodes.Find("Sbbb1", True)(0).Text)
        f.Close()
    End Sub

    ''' <summary>
    ''' Places a block and a superblock on the year's week grid from the right-click menu, then
    ''' swaps them, removes them and previews a slot.
    ''' </summary>
    <Fact>
    Public Sub J39BlocksAssignPlacesABlockAndASuperblockSwapsThemAndRemovesOne()
        TestDatabase.Fresh()
        Database.DefineCellStyles()
        TestDatabase.Exec("Insert into subjects (subject,code) values ('Maths','Ma'),('French','Fr'),('Art','Ar')")
        TestDatabase.Exec("Insert into superblocks (superblocksid,sbyear,description) values (1,10,'SB1')")
        TestDatabase.Exec("Insert into blocks (blocksid,byear,description,superblockid,[size]) values (1,10,'X1',0,2),(2,10,'Y1',1,2)")
        TestDatabase.Exec("Insert into options (optionsid,blockid,item,subject) values (1,1,1,'Maths'),(2,1,2,'French'),(3,2,1,'Art')")
        Dim f As SAForm = Open("frmTimetablingBlocksAssign")
        Run(f, "frmTimetablingBlocksAssign_Activated", f, EventArgs.Empty)
        ' Row 0 of dgvBlocks holds the placements, with columns named P1, P2 and so on. The newtt
        ' checks below put P1 at day 1 period 1, P2 at day 2 period 1 and P3 at day 3 period 1.
        Dim g As DataGridView = Ctl(f, "dgvBlocks")
        Dim mnu As ContextMenuStrip = Ctl(f, "mnuBlocks")
        ' Selects the given cells and raises right mouse-up and click on the first one, as the
        ' grid would. It then closes the popup and clicks the named item directly, so the menu
        ' never has to be shown on screen.
        Dim Pick = Sub(cells As String(), item As String)
                       g.ClearSelection()
                       For Each c As String In cells
                           g(c, 0).Selected = True
                       Next
                       Run(f, "dgvBlocks_CellMouseUp", g, MouseAt(g, cells(0), 0, MouseButtons.Right))
                       Run(f, "dgvBlocks_CellMouseClick", g, MouseAt(g, cells(0), 0, MouseButtons.Right))
                       mnu.Close()
                       mnu.Items.Cast(Of ToolStripItem).First(Function(i) i.Text = item).PerformClick()
                   End Sub
        ' Inserting block X1 writes one newtt row per option, giving 2 rows with bid 1 (Maths and
        ' French) at day 1 period 1.
        Pick({"P1"}, "Insert X1 (1)")
        ' A superblock is placed as a single row keyed by sid, here at day 2 period 1.
        Pick({"P2"}, "Insert SB1 (1)")
        Assert.Equal(2, Database.FindRecords("Select * from newtt where bid=1 and [day]=1 and period=1", Database.dcSchool))
        Assert.Equal(1, Database.FindRecords("Select * from newtt where sid=1 and [day]=2 and period=1", Database.dcSchool))
        Assert.Contains("X1", g("P1", 0).Value)
        Assert.Contains("SB1", g("P2", 0).Value)
        ' The block list's L column counts X1's placements, so L - 1 = 0 means exactly one lesson
        ' is placed.
        Assert.Equal(0, CType(Ctl(f, "dgvBlockList"), DataGridView).Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells("Description").Value = "X1").Cells("L").Value - 1)

        ' Swap exchanges the two slots: X1's 2 rows move to day 2 and SB1's row moves to day 1.
        Pick({"P1", "P2"}, "Swap Blocks")
        Assert.Equal(2, Database.FindRecords("Select * from newtt where bid=1 and [day]=2", Database.dcSchool))
        Assert.Equal(1, Database.FindRecords("Select * from newtt where sid=1 and [day]=1", Database.dcSchool))

        ' P1 now holds SB1, so removing it deletes SB1's row and leaves X1's 2 rows.
        Pick({"P1"}, "Remove Blocks")
        Assert.Equal(0, Database.FindRecords("Select * from newtt where sid=1", Database.dcSchool))
        Assert.Equal(2, Database.FindRecords("Select * from newtt", Database.dcSchool))

        TestDatabase.Exec("Insert into optionsplit (optionsplitid,optionsid,stffcode,lessons) values (1,1,'AB',2)")
        g.ClearSelection()
        g("P3", 0).Selected = True
        ' A left mouse-up on P3, after Maths gets a split, shows preview grids in pnlBlocks for
        ' the selected slot.
        Run(f, "dgvBlocks_CellMouseUp", g, MouseAt(g, "P3", 0))
        Dim preview = CType(Ctl(f, "pnlBlocks"), Panel).Controls.OfType(Of DataGridView)
        ' Each preview column header stacks the subject code, teacher and lesson count on separate
        ' lines.
        Assert.Contains("Ma" & vbCrLf & "AB" & vbCrLf & "2", preview.SelectMany(Function(b) b.Columns.Cast(Of DataGridViewColumn)).Select(Function(c) c.HeaderText))

        ' An empty cell among those removed takes nothing: year 11's superblock in that slot stays.
        TestDatabase.Exec("Insert into superblocks (superblocksid,sbyear,description) values (2,11,'SB2')")
        TestDatabase.Exec("Insert into newtt ([day],period,sid,bid) values (3,1,2,0)")
        ' For year 10, P2 holds X1 after the swap and P3 is empty. The removal must clear X1's two
        ' rows while year 11's SB2 row in P3's slot stays, leaving a single sid of 2.
        Pick({"P2", "P3"}, "Remove Blocks")
        Assert.Equal("2", String.Join(",", Database.GetDatabaseTable("Select sid from newtt", Database.dcSchool).Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString)))
        f.Close()
    End Sub

    ''' <summary>
    ''' Offers two choosable subjects, records pupils' ranked choices by double-click and checks
    ''' that the student choices wizard reads them back.
    ''' </summary>
    <Fact>
    Public Sub J40ChoicesOffersSubjectsRecordsRankedChoicesAndTheWizardShowsThem()
        TestDatabase.Fresh()
        TestDatabase.Exec("Insert into students (studcode,forename,surname,registrationgroup,currentstudent) values ('1001','Ann','Able','10A',true),('1002','Bob','Best','10B',true)")
        TestDatabase.Exec("Insert into subjects (subject,optionchoosable) values ('Art',true),('French',true),('Maths',true),('PE',false)")
        Dim f As SAForm = Open("frmTimetablingChoices")
        ' The year starts at 10. Only optionchoosable subjects are offered, in name order, so PE
        ' is absent.
        Assert.Equal("10", Ctl(f, "cmbYear").Text)
        Dim avail As DataGridView = Ctl(f, "dgvSubjectsAvailable")
        Assert.Equal({"Art", "French", "Maths"}, avail.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(0).Value)))
        For Each s As String In {"French", "Maths"}
            ' The grid is read again from the form on each pass, so the loop always works on the
            ' current dgvSubjectsAvailable.
            avail = Ctl(f, "dgvSubjectsAvailable")
            avail.CurrentCell = avail.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells(0).Value = s).Cells(0)
            Run(f, "dgvSubjects_CellDoubleClick", avail, New DataGridViewCellEventArgs(0, avail.CurrentCell.RowIndex))
        Next
        Dim ch As DataGridView = Ctl(f, "dgvChoices")
        ' Each chosen subject becomes a visible column after Student, in the order chosen.
        Assert.Equal({"Student", "French", "Maths"}, ch.Columns.Cast(Of DataGridViewColumn).Where(Function(c) c.Visible).Select(Function(c) c.Name))
        ' Each entry is a row digit followed by a column name: Val reads the leading digit as the
        ' row and Substring(1) gives the subject. Double-click order sets the rank, so pupil 1001
        ' gets Maths as 1 and French as 2, and pupil 1002 gets French as 1.
        For Each p As String In {"0Maths", "0French", "1French"}
            Run(f, "dgvChoices_CellDoubleClick", ch, New DataGridViewCellEventArgs(ch.Columns(p.Substring(1)).Index, Val(p)))
        Next
        Assert.Equal(2, Q("Select optionorder from timetablestudentoptions where studcode='1001' and subject='French'"))
        ' Button1_Click shows the wizard modally, so the handler is armed first. Inside it,
        ' Activated is raised by hand before the lists are read.
        OnDialog(Of wzdStudentChoices)(Sub(w)
                                           Run(w, "wzdStudentChoices_Activated", w, EventArgs.Empty)
                                           Assert.Equal("Ann ABLE (1001)", w.lstStudents.Text)
                                           ' Pupil 1001's choices come back in rank order, while
                                           ' the two buttons show the chosen subjects in column
                                           ' order.
                                           Assert.Equal({"Maths", "French"}, w.lstChoices.Items.Cast(Of String))
                                           Assert.Equal({"French", "Maths"}, {w.Button1.Text, w.Button2.Text})
                                           w.OK_Button.PerformClick()
                                       End Sub)
        Run(f, "Button1_Click", f, EventArgs.Empty)
        f.Close()
    End Sub

    ''' <summary>
    ''' Double-clicks on the header row (row index -1) of either subject grid must move no subject,
    ''' leaving timetableoptionchoices empty.
    ''' </summary>
    <Fact>
    Public Sub ChoicesHeaderDoubleClicksMoveNoSubject()
        TestDatabase.Fresh()
        TestDatabase.Exec("Insert into students (studcode,forename,surname,registrationgroup,currentstudent) values ('1001','Ann','Able','10A',true)")
        TestDatabase.Exec("Insert into subjects (subject,optionchoosable) values ('Art',true),('French',true)")
        Dim f As SAForm = Open("frmTimetablingChoices")
        Dim avail As DataGridView = Ctl(f, "dgvSubjectsAvailable")
        Run(f, "dgvSubjects_CellDoubleClick", Ctl(f, "dgvSubjectsChosen"), New DataGridViewCellEventArgs(0, -1))
        ' A real cell is current in the available grid, so only the event's row index of -1 keeps
        ' French from being chosen.
        avail.CurrentCell = avail(0, 1)
        Run(f, "dgvSubjects_CellDoubleClick", avail, New DataGridViewCellEventArgs(0, -1))
        Assert.Equal(0, Database.FindRecords("Select * from timetableoptionchoices", Database.dcSchool))
        f.Close()
    End Sub

    ''' <summary>
    ''' Fills sets for a block's options from a form group and by ticking pupils, then removes a
    ''' pupil back to the unplaced list.
    ''' </summary>
    <Fact>
    Public Sub J41ClassesFillsASetFromAFormGroupAndByTickingAndRemovesPupils()
        TestDatabase.Fresh()
        TestDatabase.Exec("Insert into students (studcode,forename,surname,registrationgroup,currentstudent) values ('00101','Ann','Able','9A',true),('00102','Bob','Best','9A',true),('00103','Cy','Cole','9B',true)")
        TestDatabase.Exec("Insert into blocks (blocksid,byear,description,superblockid,fixed) values (1,10,'X1',0,true)")
        TestDatabase.Exec("Insert into options (optionsid,blockid,item,subject) values (1,1,1,'Maths'),(2,1,2,'French')")
        Dim f As SAForm = Open("frmTimetablingClasses")
        Dim lst As ListBox = Ctl(f, "lstBlocks")
        ' Selecting the block by its list text builds the per-option controls in pnlClasses.
        lst.SelectedIndex = lst.FindString("1: 10 - X1(B)")
        Dim pnl As Panel = Ctl(f, "pnlClasses")
        ' Controls made for each option are found by name at any depth below the panel;
        ' Find(...)(0) throws if the name is absent.
        Dim Part = Function(n As String) pnl.Controls.Find(n, True)(0)
        ' Typing group 9A and pressing BP1 fills set 1 with that group's pupils, listed as
        ' SURNAME, forename, and takes them out of the unplaced list.
        Part("C1").Text = "9A"
        CType(Part("BP1"), Button).PerformClick()
        Dim set1 As CheckedListBox = Part("BLB1")
        Assert.Equal({"ABLE, Ann", "BEST, Bob"}, set1.Items.Cast(Of String))
        Dim rest As CheckedListBox = Ctl(f, "clbStudents")
        Assert.Equal({"COLE, Cy"}, rest.Items.Cast(Of String))
        ' Only the ticked pupil moves when BP2 is pressed, so set 2 gets just the 9B pupil.
        rest.SetItemChecked(0, True)
        CType(Part("BP2"), Button).PerformClick()
        Assert.Equal({"COLE, Cy"}, CType(Part("BLB2"), CheckedListBox).Items.Cast(Of String))
        ' Ticking the second pupil in set 1 and pressing butRemove sends that pupil back to
        ' clbStudents.
        set1.SetItemChecked(1, True)
        CType(Ctl(f, "butRemove"), Button).PerformClick()
        Assert.Equal({"ABLE, Ann"}, set1.Items.Cast(Of String))
        Assert.Equal({"BEST, Bob"}, rest.Items.Cast(Of String))
        f.Close()
    End Sub

    ''' <summary>
    ''' Checks clashes on the draft staff grid, a teacher swap, a lesson move, the empty-row filter,
    ''' part-time marking, the room clash and special blocks.
    ''' </summary>
    <Fact>
    Public Sub J42StaffGridShowsClashesSwapsAndMovesLessonsMarksPartTimeStaff()
        DraftTimetable()
        Dim f As SAForm = Open("frmTimetablingStaffGrid")
        ' Form_Activate takes no parameters, so Run passes no arguments.
        Run(f, "Form_Activate")
        Dim g As DataGridView = Ctl(f, "grdStaff")
        Assert.Equal("[All]", Ctl(f, "cmbBlockFilter").Text)
        ' Finds the row for the Monday 1 Lesson 1 slot by the key 101 in its first cell; the key
        ' is used as the grid stores it.
        Dim mon1 As Integer = g.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells(0).Value = 101).Index
        ' AB has two lessons in that slot (Maths and Year 11 Art), so the cell is black; CD, with
        ' French only, is not.
        Assert.Equal(Color.Black, g("AB", mon1).Style.BackColor)
        Assert.NotEqual(Color.Black, g("CD", mon1).Style.BackColor)

        ' Clicking CD's cell lists every block lesson in the slot; sorted, both X1 options appear
        ' with their teachers.
        Run(f, "grdStaff_CellClick", g, New DataGridViewCellEventArgs(g.Columns("CD").Index, mon1))
        Dim lstBlocks As ListBox = Ctl(f, "lstBlocks")
        Assert.Equal({"10 X1: French (CD)", "10 X1: Maths (AB)"}, lstBlocks.Items.Cast(Of String).OrderBy(Function(s) s))
        lstBlocks.SelectedItem = "10 X1: Maths (AB)"
        Dim lstSwap As ListBox = Ctl(f, "lstSwap")
        ' With AB's Maths lesson selected, lstSwap offers CD as the only teacher to swap with.
        Assert.Equal({"CD"}, lstSwap.Items.Cast(Of String))
        lstSwap.SelectedIndex = 0
        ' The swap asks for confirmation, so Yes is armed before the double-click that raises it.
        AnswerMessage("Yes")
        Run(f, "lstSwap_DoubleClick", lstSwap, EventArgs.Empty)
        ' Option 1 moves from split 1 (AB) to split 2 (CD). CD now has Maths and French at once
        ' and shows black, while AB, left with Art, does not.
        Assert.Equal(2, Q("Select osid from newtt where oid=1"))
        Assert.Equal(Color.Black, g("CD", mon1).Style.BackColor)
        Assert.NotEqual(Color.Black, g("AB", mon1).Style.BackColor)

        Dim lstFree As ListBox = Ctl(f, "lstFreeSlots")
        ' The slot that now clashes is not offered as free.
        Assert.DoesNotContain("Monday 1 Lesson 1", lstFree.Items.Cast(Of String))
        lstBlocks.SelectedItem = "10 X1: Maths (CD)"
        lstFree.SelectedItem = "Tuesday 1 Lesson 2"
        AnswerMessage("Yes")
        ' CD's Maths lesson moves to Tuesday lesson 2, so its newtt row becomes day 2 period 2
        ' once the confirmation is answered.
        Run(f, "butMoveLesson_Click", f, EventArgs.Empty)
        Assert.Equal("2/2", Q("Select [day] & '/' & period from newtt where oid=1"))

        ' Ticking chkEmptyRows leaves only the two slots that still hold lessons visible; the grid
        ' is read again afterwards.
        Ctl(f, "chkEmptyRows").Checked = True
        g = Ctl(f, "grdStaff")
        Assert.Equal({"Monday 1 Lesson 1", "Tuesday 1 Lesson 2"}, g.Rows.Cast(Of DataGridViewRow).Where(Function(r) r.Visible).Select(Function(r) CStr(r.Cells(1).Value)))

        Dim pt As DataGridView = Ctl(f, "grdPTStaff")
        ' Only part-time staff get a visible column, here CD with fte 0.5.
        Assert.Equal({"CD"}, pt.Columns.Cast(Of DataGridViewColumn).Where(Function(c) c.Visible).Select(Function(c) c.Name))
        pt.CurrentCell = pt("CD", 3)
        Dim mnu As ContextMenuStrip = Ctl(f, "mnuPopup")
        ' ItemClicked is raised with the item found by its text, so the menu never has to open;
        ' the grid is read again to see the Not In mark in row 3.
        Run(f, "mnuPopup_ItemClicked", mnu, New ToolStripItemClickedEventArgs(mnu.Items.Cast(Of ToolStripItem).First(Function(i) i.Text = "Mark as Not In")))
        pt = Ctl(f, "grdPTStaff")
        Assert.Equal("Not In", pt("CD", 3).Value)

        ' With French moved into R1, both French and Year 11 Art are in R1 at Monday lesson 1, so
        ' R1 shows black and R2 is empty.
        TestDatabase.Exec("Update newtt set room='R1' where oid=2")
        Dim tabs As TabControl = Ctl(f, "tabStaff")
        ' Selecting the tab fills the room grid, whose rows use the same first-cell keys as the
        ' staff grid.
        tabs.SelectedTab = Ctl(f, "tbRoom")
        Dim rooms As DataGridView = Ctl(f, "grdRooms")
        Dim rmon1 As Integer = rooms.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells(0).Value = 101).Index
        Assert.Equal(Color.Black, rooms("R1", rmon1).Style.BackColor)
        Assert.Equal("", rooms("R2", rmon1).Value & "")

        ' The special block code MTG adds a column to dgvSpecial. Double-clicking AB's MTG cell
        ' creates a year-99 block 'Meeting AB' whose option is split to AB, which the joined query
        ' confirms.
        TestDatabase.Exec("Insert into specialblocks (code,description) values ('MTG','Meeting')")
        tabs.SelectedTab = Ctl(f, "tbSpecialBlocks")
        Dim sp As DataGridView = Ctl(f, "dgvSpecial")
        Dim abRow As Integer = sp.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells(0).Value = "AB").Index
        sp.CurrentCell = sp("MTG", abRow)
        Run(f, "dgvSpecial_CellMouseDoubleClick", sp, MouseAt(sp, "MTG", abRow))
        Assert.Equal("AB", Q("Select stffcode from (blocks inner join options on blocks.blocksid=options.blockid) inner join optionsplit on options.optionsid=optionsplit.optionsid where blocks.byear=99 and blocks.description='Meeting AB'"))
        ' Clear all removes the options created for the special block, whose subject is its
        ' description.
        Run(f, "mnuClearAll_Click", f, EventArgs.Empty)
        Assert.Equal(0, Database.FindRecords("Select * from options where subject='Meeting'", Database.dcSchool))
        f.Close()
    End Sub

    ''' <summary>
    ''' Shows draft timetables per teacher, room and pupil, re-rooms a lesson, adds and removes a
    ''' responsibility, and reads the staff and class summaries.
    ''' </summary>
    <Fact>
    Public Sub J43SummaryShowsDraftTimetablesReroomsAddsAResponsibilityAndSummarises()
        DraftTimetable()
        TestDatabase.Exec("Insert into responsibility (responsibilityid,responsibility,code,timetabled) values (1,'Head of Year','HOY',false)")
        TestDatabase.Exec("Insert into students (studcode,forename,surname,registrationgroup,currentstudent) values ('00001','Eve','Ford','10A',true)")
        ' Pupil 00001 takes option 2 (Year 10 French), so the pupil timetable shows Fr at P1.
        TestDatabase.Exec("Insert into optionlist (optionsid,studcode) values (2,'00001')")
        Dim f As SAForm = Open("frmTimetablingSummary", "A")
        Run(f, "frmTimetablingSummary_Activated", f, EventArgs.Empty)
        Dim lstStaff As ListBox = Ctl(f, "lstStaff")
        ' Selecting CD fills the staff grid, where P1 row 0 is Monday lesson 1, the slot of CD's
        ' French in R2.
        lstStaff.SelectedIndex = lstStaff.FindString("CD:")
        Dim staffTT As DataGridView = Ctl(f, "dgvTimetableStaff")
        Assert.Contains("Fr", staffTT("P1", 0).Value)
        Assert.Contains("R2", staffTT("P1", 0).Value)

        ' A right mouse-down on the lesson fills mnuRooms with one item per room; each item's text
        ' starts with the room code and a colon.
        Run(f, "dgvTimetableStaff_CellMouseDown", staffTT, New DataGridViewCellMouseEventArgs(staffTT.Columns("P1").Index, 0, 1, 1, New MouseEventArgs(MouseButtons.Right, 1, 0, 0, 0)))
        Dim mnu As ContextMenuStrip = Ctl(f, "mnuRooms")
        Dim r1 As ToolStripItem = mnu.Items.Cast(Of ToolStripItem).First(Function(i) i.Text.StartsWith("R1:"))
        mnu.Close()
        ' Choosing R1 for CD's French swaps rooms with the other lesson of that block slot that
        ' held R1: split 3 goes to R1 and split 1 to R2. osid is compared as text here.
        Run(f, "mnuRooms_ItemClicked", mnu, New ToolStripItemClickedEventArgs(r1))
        Assert.Equal("R1", Q("Select room from newtt where osid='3'"))
        Assert.Equal("R2", Q("Select room from newtt where osid='1'"))

        ' The dialog is armed before the menu click that opens it; ticking its first entry adds
        ' Head of Year to the grid.
        OnDialog(Of dlgClassesAdd)(Sub(d)
                                       d.clbList.SetItemChecked(0, True)
                                       d.OK_Button.PerformClick()
                                   End Sub)
        Run(f, "mnuAddResponsibility_Click", f, EventArgs.Empty)
        Assert.Equal("Head of Year", CType(Ctl(f, "dgvResponsibilities"), DataGridView)(0, 0).Value)
        ' The same dialog type is used for removal; ticking its first entry empties the
        ' responsibilities table.
        OnDialog(Of dlgClassesAdd)(Sub(d)
                                       d.clbList.SetItemChecked(0, True)
                                       d.OK_Button.PerformClick()
                                   End Sub)
        Run(f, "mnuRemoveResponsibility_Click", f, EventArgs.Empty)
        Assert.Equal(0, Database.FindRecords("Select * from responsibilities", Database.dcSchool))

        Dim lstRooms As ListBox = Ctl(f, "lstRooms")
        lstRooms.SelectedIndex = lstRooms.FindString("R1:")
        ' R1 now holds CD's French lesson, so R1's room timetable shows CD at P1.
        Assert.Contains("CD", CType(Ctl(f, "dgvTimetableRooms"), DataGridView)("P1", 0).Value)

        ' The pupil list sits inside the UcStudentSearch1 user control, so Ctl is applied twice.
        Dim pupils As ListBox = Ctl(Ctl(f, "UcStudentSearch1"), "lstStudents")
        pupils.SelectedIndex = pupils.FindString("Eve")
        Assert.Contains("Fr", CType(Ctl(f, "dgvStudents"), DataGridView)("P1", 0).Value)

        Dim summary As DataGridView = Ctl(f, "dgvStaffSummary")
        Assert.Contains("AB", summary.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(0).Value)))
        ' chkGreen is ticked before the class summary is read, and the French option of X1 is
        ' expected among its Class cells.
        Ctl(f, "chkGreen").Checked = True
        Dim classes As DataGridView = Ctl(f, "dgvClassSummary")
        Assert.Contains("Y10 X1[2]: Fr", classes.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("Class").Value)))
        f.Close()
    End Sub

    ''' <summary>
    ''' Re-rooms, adds, drags and deletes lessons in the live staff timetable.
    ''' </summary>
    <Fact>
    Public Sub J45StaffTimetableReroomsAddsDeletesAndDragsLessons()
        LiveTimetable()
        Dim f As SAForm = Open("frmStaffTimetable", "A")
        Dim cmb As ComboBox = Ctl(f, "cmbStaff")
        ' Choosing AB fills dgvBookings; P1 row 0 is Monday lesson 1, where 10Ma1 sits in R1.
        cmb.SelectedIndex = cmb.FindString("AB:")
        Dim g As DataGridView = Ctl(f, "dgvBookings")
        Assert.Contains("Ma", g("P1", 0).Value)
        Assert.Contains("R1", g("P1", 0).Value)

        ' Mouse-down, mouse-up and click all on the same cell make a plain click rather than a
        ' drag, which selects the lesson for re-rooming.
        Run(f, "dgvBookings_CellMouseDown", g, MouseAt(g, "P1", 0))
        Run(f, "dgvBookings_CellMouseUp", g, MouseAt(g, "P1", 0))
        Run(f, "dgvBookings_CellMouseClick", g, MouseAt(g, "P1", 0))
        Dim rooms As ListBox = Ctl(f, "lstRooms")
        rooms.SelectedIndex = rooms.FindString("R2")
        ' Double-clicking R2 in the room list moves 10Ma1 into R2.
        Run(f, "lstRooms_MouseDoubleClick", rooms, New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0))
        Assert.Equal("R2", Q("Select room from timetable where clsscode='10Ma1'"))

        ' mnuBook is a classic ContextMenu whose items are reached by position; the asserts show
        ' item 2 adds a class and item 3 deletes one.
        Dim menu As ContextMenu = Ctl(f, "mnuBook")
        g.CurrentCell = g("P2", 1)
        OnDialog(Of dlgClassesAdd)(Sub(d)
                                       d.lstSelection.SelectedIndex = d.lstSelection.FindString("Art")
                                       d.OK_Button.PerformClick()
                                   End Sub)
        ' ProcessCommands is the shared menu handler; the MenuItem is passed as sender so the
        ' handler can tell which command ran.
        Run(f, "ProcessCommands", menu.MenuItems(2), EventArgs.Empty)
        Assert.Equal("2/2", Q("Select [day] & '/' & period from timetable where clsscode='11Ar1'"))

        Run(f, "dgvBookings_CellMouseDown", g, MouseAt(g, "P2", 1))
        ' Mouse-down on one cell and mouse-up on another is a drag, and the lesson lands at day 3
        ' period 6 for the drop cell P3, row 3.
        Run(f, "dgvBookings_CellMouseUp", g, MouseAt(g, "P3", 3))
        Assert.Equal("3/6", Q("Select [day] & '/' & period from timetable where clsscode='11Ar1'"))

        g.CurrentCell = g("P3", 3)
        ' Deleting asks for confirmation, which is answered Yes before the command runs.
        AnswerMessage("Yes")
        Run(f, "ProcessCommands", menu.MenuItems(3), EventArgs.Empty)
        Assert.Equal(0, Database.FindRecords("Select * from timetable where clsscode='11Ar1'", Database.dcSchool))
        f.Close()
    End Sub

    <Fact>
    Public Sub J46RoomTimetableShowsTheRoomsLessonsAndTheirTeacher()
        LiveTimetable()
        Dim f As SAForm = Open("frmRoomTimetable")
        Dim cmb As ComboBox = Ctl(f, "cmbRooms")
        cmb.SelectedIndex = cmb.FindString("Room 2")
        Dim g As DataGridView = Ctl(f, "dgvBookings")
        ' Row 1 of P1 is Monday lesson 2, where CD teaches 11Fr1 in R2; row 0 is empty because R2
        ' is free at lesson 1.
        Assert.Contains("CD", g("P1", 1).Value)
        Assert.True(g("P1", 0).Value & "" = "")
        Run(f, "dgvBookings_CellMouseClick", g, MouseAt(g, "P1", 1))
        ' Clicking the lesson lists its year, subject and teacher as one line in lstDetails.
        Assert.Equal({"Year 11 French with C Dunn"}, CType(Ctl(f, "lstDetails"), ListBox).Items.Cast(Of String))
        f.Close()
    End Sub

    ''' <summary>
    ''' Books, unbooks and books for someone else on the room booking grid, clears one of two
    ''' bookings in a slot, and overbooks a timetabled lesson.
    ''' </summary>
    <Fact>
    Public Sub J47RoomBookingBooksUnbooksBooksForOthersClearsADoubleBookingAndShowsTheNotice()
        ' CD has override True, which the final overbooking of AB's timetabled lesson depends on.
        BookingCalendar(True)
        Dim f As SAForm = Open("frmRoomBooking")
        Dim cmb As ComboBox = Ctl(f, "cmbRooms")
        cmb.SelectedIndex = cmb.FindString("Room 1")
        Dim g As DataGridView = Ctl(f, "dgvBookings")
        Dim mnu As ContextMenu = Ctl(f, "mnuBook")
        ' Date columns are named with a date, and the first one is the earliest day shown. Row 2
        ' is the period 4 slot, as the slot condition shows.
        Dim day0 As String = g.Columns.Cast(Of DataGridViewColumn).First(Function(c) IsDate(c.Name)).Name
        Dim slot As String = "room='R1' and period=4 and [date]=#" & day0 & "#"
        ' Makes one cell both current and the only selected cell, the cell the booking commands
        ' act on.
        Dim Choose = Sub(col As String, row As Integer)
                         g.ClearSelection()
                         g.CurrentCell = g(col, row)
                         g.CurrentCell.Selected = True
                     End Sub
        Choose(day0, 2)
        ' By position, menu item 0 books, item 1 unbooks, item 2 is Controlled Assessment and item
        ' 3 books for someone else, as the asserts below show.
        Run(f, "ProcessBookings", mnu.MenuItems(0), EventArgs.Empty)
        Assert.Equal(1, Bookings(slot & " and description='CD'"))
        Assert.Contains("Booked by CD", g(day0, 2).Value)
        ' The last PictureBox added to the grid carries a label telling the user the booking is
        ' theirs.
        Assert.Equal("You have made this booking", g.Controls.OfType(Of PictureBox).Last().Controls(0).Text)

        ' Controlled Assessment on one's own booking shows the coming-soon notice and keeps it.
        AnswerMessage("OK")
        Choose(day0, 2)
        Run(f, "ProcessBookings", mnu.MenuItems(2), EventArgs.Empty)
        Assert.Equal(1, Bookings(slot & " and description='CD'"))

        Choose(day0, 2)
        Run(f, "ProcessBookings", mnu.MenuItems(1), EventArgs.Empty)
        Assert.Equal(0, Bookings(slot))

        ' Booking for someone else opens a modal input form. The first modal form found gets AB
        ' typed into its first text box, and its OK button is clicked.
        OnDialog(Of Form)(Sub(d)
                              d.Controls.OfType(Of TextBox).First().Text = "AB"
                              d.Controls.OfType(Of Button).First(Function(x) x.Text = "OK").PerformClick()
                          End Sub, Function(d) d.Modal)
        Choose(day0, 2)
        Run(f, "ProcessBookings", mnu.MenuItems(3), EventArgs.Empty)
        Assert.Equal(1, Bookings(slot & " and description='AB'"))

        ' A second booking in the slot under EF means unbooking opens dlgBooking listing both.
        ' Only EF's entry has no teacher name, and only the ticked second entry is deleted.
        TestDatabase.Exec("Insert into booking ([date],period,room,description) values (#" & day0 & "#,4,'R1','EF')")
        OnDialog(Of dlgBooking)(Sub(d)
                                    Assert.Equal({"Booking:  with A Bell", "Booking:  with "}, d.chkBookings.Items.Cast(Of String))
                                    d.chkBookings.SetItemChecked(1, True)
                                    d.OK_Button.PerformClick()
                                End Sub)
        Choose(day0, 2)
        Run(f, "ProcessBookings", mnu.MenuItems(1), EventArgs.Empty)
        Assert.Equal(0, Bookings(slot & " and description='EF'"))
        Assert.Equal(1, Bookings(slot & " and description='AB'"))

        ' The first Monday column has AB's timetabled 10Ma1 in R1 at period 1, on row 0.
        Dim monday As String = g.Columns.Cast(Of DataGridViewColumn).First(Function(c) IsDate(c.Name) AndAlso CDate(c.Name).DayOfWeek = DayOfWeek.Monday).Name
        Assert.Contains("Ma", g(monday, 0).Value)
        Choose(monday, 0)
        ' The catcher must be listening before the booking, because overbooking a timetabled
        ' lesson sends mail. Exactly one RCPT, to AB's address, is expected.
        Dim mail As New List(Of String), smtp = MailCatcher(mail)
        Run(f, "ProcessBookings", mnu.MenuItems(0), EventArgs.Empty)
        ' Stopping the listener frees port 25 and ends the catcher thread's accept loop.
        smtp.Stop()
        Assert.Equal({"RCPT TO:<ab@school.test>"}, mail)
        Assert.Equal(1, Bookings("room='R1' and period=1 and [date]=#" & monday & "# and description='CD'"))
        ' The booking row is written for CD, and the cell now reads Overbooked by CD.
        Assert.Contains("Overbooked by CD", g(monday, 0).Value)
        f.Close()
    End Sub

    <Fact>
    Public Sub J48FreeRoomsListsFreeRoomsPerLessonBooksOneAndKeepsTheBookingLimit()
        ' CD has no override here, so the booking limit applies.
        BookingCalendar(False)
        Database.MaxBookingDays = 5
        Dim f As SAForm = Open("frmRoomFree")
        Run(f, "frmRoomFree_Activated", f, EventArgs.Empty)
        Dim dates As DataGridView = Ctl(f, "dgvDates")
        Dim lessons As DataGridView = Ctl(f, "dgvLessons")
        ' Selects a date row, then the L2 cell showing the given room, and double-clicks it; L2 is
        ' lesson 2, as the period=2 check confirms.
        Dim BookAt = Sub(dateRow As Integer, room As String)
                         dates.CurrentCell = dates(1, dateRow)
                         lessons.CurrentCell = lessons.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("L2")).First(Function(c) c.Value = room)
                         Run(f, "dgvLessons_CellDoubleClick", lessons, New DataGridViewCellEventArgs(lessons.CurrentCell.ColumnIndex, lessons.CurrentCell.RowIndex))
                     End Sub
        Dim monday As Integer = dates.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(1).Value).Contains("Monday")).Index
        dates.CurrentCell = dates(1, monday)
        ' At Monday lesson 2, R2 holds 11Fr1, so Room 1 is the only free room listed.
        Assert.Equal({"Room 1"}, lessons.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("L2").Value)).Where(Function(v) v > ""))
        Assert.Equal(10, lessons.Columns.Count)
        BookAt(monday, "Room 1")
        Assert.Equal("Room 1 (Booked by CD)", lessons("L2", 0).Value)
        Assert.Equal(1, Bookings("room='R1' and period=2 and description='CD'"))

        AnswerMessage("OK")
        ' The last date row lies beyond the 5-day limit, so the booking is refused with a message,
        ' answered OK, and the count stays 1.
        BookAt(dates.Rows.Count - 1, "Room 1")
        Assert.Equal(1, Bookings("1=1"))
        TestDatabase.Exec("Update staff set bookingoverride=true where stffcode='CD'")
        ' With CD's override now set, the same booking beyond the limit goes through.
        BookAt(dates.Rows.Count - 1, "Room 1")
        Assert.Equal(2, Bookings("1=1"))
        f.Close()
    End Sub

    <Fact>
    Public Sub FreeRoomsBooksNoBlankCellOrHeaderAndKeepsWorkingWhenTheDateListShrinks()
        BookingCalendar(False)
        Dim f As SAForm = Open("frmRoomFree")
        Run(f, "frmRoomFree_Activated", f, EventArgs.Empty)
        Dim dates As DataGridView = Ctl(f, "dgvDates")
        Dim lessons As DataGridView = Ctl(f, "dgvLessons")
        dates.CurrentCell = dates(1, dates.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(1).Value).Contains("Monday")).Index)
        ' Only Room 1 is free at Monday lesson 2, so row 1 of L2 is blank and double-clicking it
        ' books nothing.
        Assert.True(lessons("L2", 1).Value & "" = "")
        lessons.CurrentCell = lessons("L2", 1)
        Run(f, "dgvLessons_CellDoubleClick", lessons, New DataGridViewCellEventArgs(lessons.Columns("L2").Index, 1))
        lessons.CurrentCell = lessons("L2", 0)
        ' The current cell is a real room while the event points at the header row (-1) of L4, so
        ' only the row index keeps this from booking.
        Run(f, "dgvLessons_CellDoubleClick", lessons, New DataGridViewCellEventArgs(lessons.Columns("L4").Index, -1))
        Assert.Equal(0, Bookings("1=1"))

        ' The last date row is selected, then the menu calendar moves a week ahead before
        ' Activated rebuilds the date list. The current row must fall back to 0 rather than point
        ' past the end.
        dates.CurrentCell = dates(1, dates.Rows.Count - 1)
        Dim was As Date = EvbeTo.My.MyProject.Forms.frmMenu.calDate.Value
        EvbeTo.My.MyProject.Forms.frmMenu.calDate.Value = Today.AddDays(7)
        ' Finally restores the shared frmMenu date, so later tests start from the same calendar.
        Try
            Run(f, "frmRoomFree_Activated", f, EventArgs.Empty)
            Assert.Equal(0, dates.CurrentRow.Index)
        Finally
            EvbeTo.My.MyProject.Forms.frmMenu.calDate.Value = was
        End Try
        f.Close()
    End Sub

    <Fact>
    Public Sub FreeRoomsLetsAnOwnerWithNoOverrideSetClearTheirBooking()
        BookingCalendar(False)
        ' Sets CD's override to null rather than False.
        TestDatabase.Exec("Update staff set bookingoverride=null where stffcode='CD'")
        ' The first Monday from today, searching seven days ahead.
        Dim monday As Date = Enumerable.Range(0, 7).Select(Function(i) Today.AddDays(i)).First(Function(d) d.DayOfWeek = DayOfWeek.Monday)
        ' CD holds R1 and R2 at Monday lesson 2 and R2 at lesson 4, and EF also holds R2 at lesson
        ' 4.
        TestDatabase.Exec("Insert into booking ([date],period,room,description) values (#" & Format(monday, "yyyy-MM-dd") & "#,2,'R1','CD'),(#" & Format(monday, "yyyy-MM-dd") & "#,2,'R2','CD'),(#" & Format(monday, "yyyy-MM-dd") & "#,4,'R2','CD'),(#" & Format(monday, "yyyy-MM-dd") & "#,4,'R2','EF')")
        Dim f As SAForm = Open("frmRoomFree")
        Run(f, "frmRoomFree_Activated", f, EventArgs.Empty)
        Dim dates As DataGridView = Ctl(f, "dgvDates")
        Dim lessons As DataGridView = Ctl(f, "dgvLessons")
        dates.CurrentCell = dates(1, dates.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(1).Value).Contains("Monday")).Index)
        ' Each entry is a column name and a row number. After the three double-clicks, CD's R1
        ' booking is gone and all three R2 rows remain.
        For Each c As String In {"L2 1", "L2 0", "L4 2"}
            lessons.CurrentCell = lessons(c.Split(" "c)(0), CInt(c.Split(" "c)(1)))
            Run(f, "dgvLessons_CellDoubleClick", lessons, New DataGridViewCellEventArgs(lessons.CurrentCell.ColumnIndex, lessons.CurrentCell.RowIndex))
        Next
        Assert.Equal(0, Bookings("room='R1'"))
        Assert.Equal(3, Bookings("room='R2'"))
        f.Close()
    End Sub

    <Fact>
    Public Sub LiveTimetableCellsShowClashesBlackAndSkipBreaksWhenHidden()
        LiveTimetable()
        ' 11Ar1 at Monday lesson 1 in R2 clashes with AB's 10Ma1; a second 11Ar1 lesson is at
        ' Monday lesson 4 in R1.
        TestDatabase.Exec("Insert into timetable ([day],period,room,clsscode) values (1,1,'R2','11Ar1'),(1,4,'R1','11Ar1')")
        Database.Maxdays = 5
        ' The grid sits on a shown form, so it is created and laid out as on a screen before it is
        ' filled.
        Using host As New Form, g As New DataGridView
            host.Controls.Add(g)
            host.Show()
            ' With breaks hidden, AB's staff view ('S') has 5 rows. Two classes at row 0 give a
            ' black CLASH cell, and the lesson-4 Art is on row 2 with year, subject, room and
            ' class on separate lines.
            Database.FillTimetable("AB", True, g, "AB", "S"c, Today, True)
            Assert.Equal(5, g.Rows.Count)
            Assert.Equal("CLASH", g("P1", 0).Value)
            Assert.Equal(Color.Black, g("P1", 0).Style.BackColor)
            Assert.Equal("Y11" & vbCrLf & "Ar" & vbCrLf & "R1" & vbCrLf & "(11Ar1)", g("P1", 2).Value)
            ' With breaks shown there are 7 rows: row 2 takes the light break style and the Art
            ' lesson moves to row 3.
            Database.FillTimetable("AB", True, g, "AB", "S"c, Today, False)
            Assert.Equal(7, g.Rows.Count)
            Assert.Contains("Ar", g("P1", 3).Value)
            Assert.Equal(Database.stBreaksLight.BackColor, g("P1", 2).Style.BackColor)
            ' In the room view ('R') the teacher appears where the staff view shows the room; R2
            ' has Art on row 0 and French on row 1.
            Database.FillTimetable("R2", True, g, "R2", "R"c, Today, True)
            Assert.Equal({"Y11" & vbCrLf & "Ar" & vbCrLf & "AB" & vbCrLf & "(11Ar1)", "Y11" & vbCrLf & "Fr" & vbCrLf & "CD" & vbCrLf & "(11Fr1)"}, {g("P1", 0).Value, g("P1", 1).Value})
        End Using
        ' Matches the fills above: with breaks hidden, row 2 stands for lesson 4.
        Assert.Equal(4, Database.AdjustForBreaks(2, True, 1))
        Assert.Equal(3, Database.AdjustForBreaks(2, False, 1))
    End Sub

    <Fact>
    Public Sub DraftTimetableCellsForStaffRoomPupilBlocksAndSuperblocks()
        DraftTimetable()
        ' Pupil 1001 takes French, so the pupil view ('T') starts with French, its teacher and its
        ' room.
        TestDatabase.Exec("Insert into optionlist (optionsid,studcode) values (2,'1001')")
        TestDatabase.Exec("Insert into superblocks (superblocksid,sbyear,description) values (1,11,'S11')")
        ' Year 11's block 2 joins superblock S11, and its placement is marked with sid 1.
        TestDatabase.Exec("Update blocks set superblockid=1 where blocksid=2")
        TestDatabase.Exec("Update newtt set sid=1 where bid=2")
        TestDatabase.Exec("Insert into blocks (blocksid,byear,description,superblockid) values (3,10,'X2',0)")
        TestDatabase.Exec("Insert into options (optionsid,blockid,item,subject) values (4,3,1,'Art')")
        ' Block X2 with Art is placed on days 1 and 2 at period 1. The year-10 block view then has
        ' X1 and X2 together at P1, a clash, and only X2 at P2.
        TestDatabase.Exec("Insert into newtt (day,period,sid,bid,oid,item) values (1,1,0,3,4,1),(2,1,0,3,4,1)")
        Database.Maxdays = 5
        Using host As New Form, g As New DataGridView
            host.Controls.Add(g)
            host.Show()
            ' Fills the draft grid for a code and view type, with 'N'c as the last argument, and
            ' returns the text of P1, row 0.
            Dim Cell = Function(code As String, t As String) As String
                           Database.FillTimetable(code, True, g, code, t, Today, True, "N"c)
                           Return g("P1", 0).Value & ""
                       End Function
            ' AB's cell lists both placements one after the other, Year 10 Maths with room and
            ' block, then Year 11 Art, and is black for the clash.
            Assert.Equal("Y10" & vbCrLf & "Ma" & vbCrLf & "R1" & vbCrLf & "(10  X1[1])" & vbCrLf & "Y11" & vbCrLf & "Ar", Cell("AB", "S"))
            Assert.Equal(Color.Black, g("P1", 0).Style.BackColor)
            Assert.Equal("Y10" & vbCrLf & "Fr" & vbCrLf & "CD" & vbCrLf & "(10  X1)", Cell("R2", "R"))
            Assert.StartsWith("Fr" & vbCrLf & "CD" & vbCrLf & "R2", Cell("1001", "T"))
            ' P2 holds only X2, shown by name in SteelBlue.
            Assert.Equal("CLASH", Cell("10", "BL"))
            Assert.Equal("X2", g("P2", 0).Value)
            Assert.Equal(Color.SteelBlue, g("P2", 0).Style.BackColor)
            ' The Year 11 superblock view shows S11's name, coloured LightSteelBlue.
            Assert.Equal("S11", Cell("11", "SB"))
            Assert.Equal(Color.LightSteelBlue, g("P1", 0).Style.BackColor)
        End Using
    End Sub
End Class
