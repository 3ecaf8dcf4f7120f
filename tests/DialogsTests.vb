Imports System.ComponentModel
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection
Imports System.Threading

Public Class DialogsTests
    ''' <summary>
    ''' Reads a private control by reflection as a non-public instance property; an unknown name
    ''' yields Nothing from GetProperty, so GetValue then throws a NullReferenceException.
    ''' </summary>
    Private Shared Function Ctl(ByVal o As Object, ByVal name As String) As Object
        Return o.GetType().GetProperty(name, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(o)
    End Function

    <Fact>
    Public Sub StudentSearchFiltersAndTellsTheHostWhoWasChosen()
        TestDatabase.Fresh()
        ' Three of the four students are current; Ann and Dan are both in 7A with the surname
        ' Smith, but Dan is not current, and Cat Smyth matches "Sm" but is in 8B.
        TestDatabase.Exec("Insert into students (studcode,forename,middlenames,surname,registrationgroup,currentstudent) values " &
                          "('00001','Ann','Marie','Smith','7A',true),('00002','Bob',null,'Jones','7A',true),('00003','Cat',null,'Smyth','8B',true),('00004','Dan',null,'Smith','7A',false)")
        Using host As New Form, uc As New ucStudentSearch
            host.Controls.Add(uc)
            host.Show()
            Dim lst As ListBox = Ctl(uc, "lstStudents")
            ' Only the three current students are listed before any filter is set.
            Assert.Equal(3, lst.Items.Count)
            Ctl(uc, "cmbYear").Text = "7A"
            Ctl(uc, "cmbSurname").Text = "Sm"
            ' Year 7A with surname prefix "Sm" leaves only Ann: Cat is in 8B and Dan is not
            ' current.
            Assert.Equal({"Ann Marie SMITH, 7A (00001)"}, lst.Items.Cast(Of String))
            Ctl(uc, "chkNonCurrent").Checked = True
            ' An entry is forename, middle names, upper-case surname, group and code; Dan has no
            ' middle name, which leaves two spaces between his names.
            Assert.Equal({"Ann Marie SMITH, 7A (00001)", "Dan  SMITH, 7A (00004)"}, lst.Items.Cast(Of String))
            Assert.Equal("2 Students", Ctl(uc, "lblTotal").Text)
            Dim chosen As String = Nothing
            ' The handler's first argument carries the chosen student code, which is captured to
            ' check what the host is told.
            AddHandler uc.StudentChanged, Sub(s, sender) chosen = s
            ' Selecting the second entry, Dan, must raise StudentChanged and set the public
            ' studcode.
            lst.SelectedIndex = 1
            Assert.Equal("00004", chosen)
            Assert.Equal("00004", uc.studcode)
        End Using
    End Sub

    <Fact>
    Public Sub ChangeDialogSectionsAnswerPerTypeAfterOKAndGiveTheirFinalValueAfterCancel()
        ' Both list questions share this list, so the test can check that an answer is the very
        ' string held in it.
        Dim days As New List(Of String) From {"Monday", "Tuesday", "Wednesday"}
        Dim qs As New List(Of QuestionStructure) From {
            New QuestionStructure With {.InitialValue = "x", .FinalValue = "", .QuestionLabel = "Week Code", .Type = "T"c},
            New QuestionStructure With {.InitialValue = "1", .FinalValue = "", .QuestionLabel = "Year", .Type = "O"c, .OptionList = New List(Of String) From {"7", "8", "9"}},
            New QuestionStructure With {.InitialValue = "1", .FinalValue = "", .QuestionLabel = "Breaks", .Type = "B"c},
            New QuestionStructure With {.InitialValue = "Tuesday", .FinalValue = "", .QuestionLabel = "First Day of Week", .Type = "L"c, .OptionList = days},
            New QuestionStructure With {.InitialValue = "Wednesday", .FinalValue = "", .QuestionLabel = "Last Day of Week", .Type = "L"c, .OptionList = days},
            New QuestionStructure With {.InitialValue = #3/1/2024#, .FinalValue = "", .QuestionLabel = "Start", .Type = "D"c},
            New QuestionStructure With {.InitialValue = "/tmp/map.png", .FinalValue = "", .QuestionLabel = "Map", .Type = "F"c}}
        ' Each button gets a fresh dialog built from the same question list.
        For Each button As String In {"OK_Button", "Cancel_Button"}
            Using d As New dlgChange
                d.CreateSections(qs)
                d.Show()
                ' Types "B" over the text question's initial "x" before the button is pressed.
                Ctl(d.q(0), "TextBox1").Text = "B"
                Ctl(d, button).PerformClick()
                Dim answers As Object() = d.q.Select(Function(s) s.FinalValue).ToArray()
                If button = "OK_Button" Then
                    ' After OK the text answer is what was typed, the break flag "1" becomes True,
                    ' and the other answers keep their initial values.
                    Assert.Equal(New Object() {"B", "1", True, "Tuesday", "Wednesday", #3/1/2024#, "/tmp/map.png"}, answers)
                    ' Same, not merely equal: the list answer must be the element of the shared
                    ' days list itself.
                    Assert.Same(days(1), answers(3))
                    ' OK also copies the first and last day-of-week answers into the dialog's days
                    ' start and end.
                    Assert.Equal("Tuesday", d.days.StartDay)
                    Assert.Equal("Wednesday", d.days.EndDay)
                Else
                    ' After Cancel every final value is the empty string, whatever was typed.
                    Assert.All(answers, Sub(a) Assert.Equal("", a))
                End If
            End Using
        Next
    End Sub

    <Fact>
    Public Sub TableInputInsertsTheTypedRowOnOKAndNothingOnCancel()
        TestDatabase.Fresh()
        For Each button As String In {"OK_Button", "Cancel_Button"}
            Using dlg As New dlgTableInput
                dlg.dc = Database.dcSchool
                dlg.ConstructFields("Subjects")
                dlg.Show()
                ' Inputs are the panel controls that carry a Tag, which holds the column name they
                ' fill.
                Dim boxes As List(Of Control) = CType(Ctl(dlg, "pnlFields"), Panel).Controls.Cast(Of Control).Where(Function(c) c.Tag IsNot Nothing).ToList()
                Assert.False(boxes.First(Function(c) c.Tag = "SubjectsID").Enabled)
                ' Putting the button name into the subject lets the two passes be told apart in
                ' the table afterwards.
                boxes.First(Function(c) c.Tag = "Subject").Text = "Latin " & button
                CType(boxes.First(Function(c) c.Tag = "AcademicSubject"), CheckBox).Checked = True
                Ctl(dlg, button).PerformClick()
                Assert.Equal(If(button = "OK_Button", DialogResult.OK, DialogResult.Cancel), dlg.DialogResult)
            End Using
        Next
        ' Only the OK pass inserted a row; priority, which no input was given for, is stored as 0.
        Assert.Equal(1, Database.FindRecords("Select * from subjects where subject = 'Latin OK_Button' and academicsubject = true and priority = 0", Database.dcSchool))
        Assert.Equal(0, Database.FindRecords("Select * from subjects where subject = 'Latin Cancel_Button'", Database.dcSchool))
    End Sub

    ''' <summary>
    ''' While set, the SMTP stub answers every MAIL command with the 5.7.1 refusal.
    ''' </summary>
    Private Refuse As Boolean
    ''' <summary>
    ''' Collects every RCPT line the stub receives, across all connections and both sends.
    ''' </summary>
    Private Got As New List(Of String)

    ''' <summary>
    ''' SMTP on SendEmail's port 25: keeps the recipients it is given, or refuses the sender with
    ''' 5.7.1 (an unauthenticated sender) while Refuse is set.
    ''' </summary>
    Private Sub Serve(ByVal l As TcpListener)
        ' The empty Catch ends the loop when server.Stop closes the listener and the blocked
        ' AcceptTcpClient throws.
        Try
            Do
                ' Clients are served one at a time; AutoFlush sends each reply at once, with the
                ' CRLF line endings that SMTP uses.
                Using c As TcpClient = l.AcceptTcpClient(), r As New StreamReader(c.GetStream()), w As New StreamWriter(c.GetStream()) With {.NewLine = vbCrLf, .AutoFlush = True}
                    w.WriteLine("220 test")
                    Dim line As String = r.ReadLine(), data As Boolean
                    Do Until line Is Nothing OrElse line = "QUIT"
                        ' While in message mode, body lines get no reply until a lone "." ends the
                        ' message and is answered 250.
                        If data Then
                            If line = "." Then data = False : w.WriteLine("250 ok")
                        Else
                            If line.StartsWith("RCPT") Then Got.Add(line)
                            ' A DATA command switches to message mode; RCPT lines are recorded
                            ' before any reply is sent.
                            data = line = "DATA"
                            ' For example, "DATA" gets 354, "MAIL FROM" gets 530 while Refuse is
                            ' set, and "EHLO" or "RCPT TO" gets 250.
                            w.WriteLine(If(data, "354 go", If(line.StartsWith("MAIL") And Refuse, "530 5.7.1 Client was not authenticated", "250 ok")))
                        End If
                        line = r.ReadLine()
                    Loop
                End Using
            Loop
        Catch
        End Try
    End Sub

    <Fact>
    Public Sub EmailWorkerSendsEachAddressAndLeavesARefusalForTheMenu()
        TestDatabase.Fresh()
        ' Starting the listener fails with a socket error if another process already holds port
        ' 25.
        Dim server As New TcpListener(IPAddress.Loopback, 25)
        server.Start()
        ' A background thread, so a blocked accept cannot keep the test process alive.
        Call New Thread(Sub() Serve(server)) With {.IsBackground = True}.Start()
        Try
            Using menu As New frmMenu
                ' Reads a private frmMenu field by name, to see what the worker left on the form.
                Dim field = Function(n As String) GetType(frmMenu).GetField(n, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(menu)
                ' The DoWork handler is invoked directly, so it runs synchronously on the test
                ' thread rather than through a BackgroundWorker.
                Dim work As MethodInfo = GetType(frmMenu).GetMethod("bwEmail_DoWork", BindingFlags.Instance Or BindingFlags.NonPublic)
                ' The shared NewEmail is set before the run; its two recipients should produce two
                ' RCPT commands at the stub.
                Database.NewEmail = New EmailComposition With {.Subject = "Trip", .Message = "<html><body>Hello", .Attachments = New List(Of String),
                    .EmailList = New List(Of EmailDetails) From {New EmailDetails With {.EmailAddress = "mum@home.example"}, New EmailDetails With {.EmailAddress = "dad@home.example"}}}
                work.Invoke(menu, {Nothing, New DoWorkEventArgs(Nothing)})
                ' A clean run leaves ProblemMessage empty and counts one email per address.
                Assert.Equal("", field("ProblemMessage"))
                Assert.Equal(2, field("emailcount"))
                Assert.Equal({"RCPT TO:<mum@home.example>", "RCPT TO:<dad@home.example>"}, Got)
                ' From here on every MAIL command is refused, so the second send fails before any
                ' recipient is named.
                Refuse = True
                work.Invoke(menu, {Nothing, New DoWorkEventArgs(Nothing)})
                ' The refusal reply reaches ProblemMessage and emailcount is back to 0, while Got
                ' still holds only the first run's two recipients.
                Assert.Contains("5.7.1", CStr(field("ProblemMessage")))
                Assert.Equal(0, field("emailcount"))
                Assert.Equal(2, Got.Count)
            End Using
        Finally
            ' Stopping the listener makes the blocked accept throw, which ends Serve and frees the
            ' port.
            server.Stop()
        End Try
    End Sub
End Class
