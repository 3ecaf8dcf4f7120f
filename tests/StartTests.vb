''' <summary>
''' J1–J5: the start, the main window, opening a screen from a menu row, window commands and the working date.
''' frmMenu is never closed here: its FormClosing ends the program.
''' </summary>
Public Class StartTests
    ''' <summary>
    ''' Each test starts here: the database is reset, the licence is marked valid until thirty days
    ''' from today, child windows left by an earlier test are disposed so MdiChildren starts empty,
    ''' and the shared default frmMenu is shown and given one DoEvents pass before the caller
    ''' inspects it.
    ''' </summary>
    Private Shared Function ShowMenu() As frmMenu
        TestDatabase.Fresh()
        Database.Licenced = True
        Database.LicenceDate = Today.AddDays(30)
        For Each c As Form In EvbeTo.My.MyProject.Forms.frmMenu.MdiChildren
            c.Dispose()
        Next
        EvbeTo.My.MyProject.Forms.frmMenu.Show()
        Application.DoEvents()
        Return EvbeTo.My.MyProject.Forms.frmMenu
    End Function

    ''' <summary>
    ''' Takes the row with the lowest newMenusID for the form name; Rows(0) throws when newMenus has
    ''' no row for that name, so only names present there can be passed.
    ''' </summary>
    Private Shared Function MenuRow(formName As String) As DataRow
        Return Database.GetDatabaseTable("Select * from newMenus where FormName = '" & formName & "' order by newMenusID", Database.dcSchool).Rows(0)
    End Function

    <Fact>
    Public Sub UnlicensedStartStaysOnTheRegistrationPanel()
        TestDatabase.Fresh()
        Dim s As New frmSplash
        s.Show()
        Application.DoEvents()
        ' Only TestDatabase.Fresh runs before the splash, so the licence flag is still false and
        ' the splash must keep its licence box showing without bringing up the main window.
        Assert.False(Database.Licenced)
        Assert.True(s.txtLicence.Visible)
        Assert.False(EvbeTo.My.MyProject.Forms.frmMenu.Visible)
        s.Dispose()
    End Sub

    <Fact>
    Public Sub MainWindowBuildsMenusAndToolbarForAUserWithNoStaffRow()
        Dim m As frmMenu = ShowMenu()
        ' Ampersands are stripped because they mark access keys in ToolStripItem text.
        Dim captions As List(Of String) = m.MenuStrip1.Items.Cast(Of ToolStripItem).Select(Function(i) i.Text.Replace("&", "")).ToList()
        Assert.Contains("Setup", captions)
        Assert.Contains("Students", captions)
        Assert.True(m.tsButtons.Items.Count > 1)
        Assert.True(m.gbStandard.Controls.Count >= 4)
        m.Hide()
    End Sub

    <Fact>
    Public Sub MenuRowOpensItsScreenWithFlagsAndWindowCommandsCloseThem()
        Dim m As frmMenu = ShowMenu()
        Dim row As DataRow = MenuRow("frmStaffEmails")
        ' The item built here carries the row's newMenusID as its Name and its Caption as its
        ' Text, the two values MenuClick is given to find and open the screen.
        m.MenuClick(New ToolStripMenuItem With {.Name = row("newMenusID").ToString, .Text = row("Caption").ToString}, EventArgs.Empty)
        Application.DoEvents()
        Dim child As SAForm = Assert.IsType(Of frmStaffEmails)(m.ActiveMdiChild)
        ' Joining with an empty string turns a DBNull Flags value into an empty string before it
        ' is compared with StartFlag.
        Assert.Equal(row("Flags") & "", child.StartFlag)
        Assert.True(m.gbOpen.Controls.Count > 0)
        Assert.True(m.MenuStrip1.Enabled)
        ' Closing the first of two screens takes its icon off the bar; the other's moves up and goes with Close All.
        Dim row2 As DataRow = MenuRow("frmClassesStudents")
        m.MenuClick(New ToolStripMenuItem With {.Name = row2("newMenusID").ToString, .Text = row2("Caption").ToString}, EventArgs.Empty)
        ' The first screen is made active again so that Close acts on it and not on the newer one.
        child.Activate()
        m.MenuClick(New ToolStripMenuItem With {.Text = "Close"}, EventArgs.Empty)
        Assert.Single(m.gbOpen.Controls)
        m.MenuClick(New ToolStripMenuItem With {.Text = "&Cascade"}, EventArgs.Empty)
        ' Cascade is sent with its ampersand first, and Close All must then leave no children and
        ' no icons.
        m.MenuClick(New ToolStripMenuItem With {.Text = "Close All"}, EventArgs.Empty)
        Application.DoEvents()
        Assert.Empty(m.MdiChildren)
        Assert.Empty(m.gbOpen.Controls)
        m.Hide()
    End Sub

    <Fact>
    Public Sub AScreenThatClosesItselfOnOpeningLeavesNoIcon()
        Dim m As frmMenu = ShowMenu()
        ' While the screen opens, each Idle pass sets DialogResult OK on any open form whose type
        ' is named MessageBoxForm, so a message shown during opening does not block the test.
        Dim ok As EventHandler = Sub() Application.OpenForms.Cast(Of Form).Where(Function(f) f.GetType.Name = "MessageBoxForm").ToList.ForEach(Sub(f) f.DialogResult = DialogResult.OK)
        AddHandler Application.Idle, ok
        Dim row As DataRow = MenuRow("frmStaffKAs")
        m.MenuClick(New ToolStripMenuItem With {.Name = row("newMenusID").ToString, .Text = row("Caption").ToString}, EventArgs.Empty)
        Application.DoEvents()
        ' The handler is removed before the asserts so it does not go on answering dialogs in
        ' later tests.
        RemoveHandler Application.Idle, ok
        Assert.Empty(m.MdiChildren)
        Assert.Empty(m.gbOpen.Controls)
        m.Hide()
    End Sub

    <Fact>
    Public Sub CloseFileInTheProgramsFolderStartsTheClosingOnActivationAndOnTheStatusTimer()
        Dim m As frmMenu = ShowMenu()
        Dim closeFile As String = IO.Path.Combine(Application.StartupPath, "close.xxx")
        ' closingflag is private, so it is reset through reflection, and close.xxx is written next
        ' to the program's executable before either trigger runs.
        Dim closing As Reflection.FieldInfo = GetType(frmMenu).GetField("closingflag", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        IO.File.WriteAllText(closeFile, "")
        Try
            ' tmrClose ends the process on its second tick, so it is stopped before anything else runs.
            For Each start As Action In {Sub() TestDatabase.Raise(m, "OnActivated"), Sub() TestDatabase.Raise(m.tmrMessages, "OnTick")}
                ' The flag and the label are cleared before each trigger, so the second one is
                ' judged on its own and not on what the first left behind.
                closing.SetValue(m, False)
                m.lblMessages.Text = ""
                start()
                Dim started As Boolean = m.tmrClose.Enabled
                m.tmrClose.Enabled = False
                Assert.True(started)
                Assert.Equal("Application Closing. Please try again in 20 minutes", m.lblMessages.Text)
            Next
        Finally
            ' This runs even when an assertion throws, and it deletes the file so that later menus
            ' do not find it.
            m.tmrClose.Enabled = False
            IO.File.Delete(closeFile)
            closing.SetValue(m, False)
        End Try
        m.Hide()
    End Sub

    <Fact>
    Public Sub WorkingDateRefreshesAnOpenRegister()
        Dim m As frmMenu = ShowMenu()
        TestDatabase.Exec("Insert into TimetableDates (SchoolDate, DAYID, Sessions) values (#2026-01-05#, 1, 2)")
        TestDatabase.Exec("Insert into TimetableDates (SchoolDate, DAYID, Sessions) values (#2026-01-06#, 2, 2)")
        Dim row As DataRow = MenuRow("frmStaffFormRegistration")
        m.MenuClick(New ToolStripMenuItem With {.Name = row("newMenusID").ToString, .Text = row("Caption").ToString}, EventArgs.Empty)
        Application.DoEvents()
        Dim reg As frmStaffFormRegistration = Assert.IsType(Of frmStaffFormRegistration)(m.ActiveMdiChild)
        ' The menu's calendar is moved to the second inserted date, and that change must reach the
        ' register that is already open, whose date label then starts with that day written out in
        ' full.
        m.calDate.Value = New Date(2026, 1, 6)
        Application.DoEvents()
        Assert.StartsWith("Tuesday 6 January 2026", reg.lblDate.Text)
        m.MenuClick(New ToolStripMenuItem With {.Text = "Close All"}, EventArgs.Empty)
        m.Hide()
    End Sub
End Class
