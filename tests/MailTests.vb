Imports System.IO
Imports System.Net.Sockets

''' <summary>
''' Mail (J9): Database.SendEmail as the program runs it, with its own EvbeTo.exe.config, into the local
''' mailbox that Debian's aiosmtpd keeps on 127.0.0.1:25.
''' </summary>
Public Class MailTests
    ''' <summary>Runs work in a domain that has the program's configuration (the runner has its own); gives what work left as "result".</summary>
    Friend Shared Function AsProgram(ByVal work As CrossAppDomainDelegate) As Object
        Dim dir As String = Application.StartupPath
        Dim d As AppDomain = AppDomain.CreateDomain("EvbeTo", Nothing, New AppDomainSetup With {.ApplicationBase = dir, .ConfigurationFile = Path.Combine(dir, "EvbeTo.exe.config")})
        Try
            d.DoCallBack(work)
            Return d.GetData("result")
        Finally
            AppDomain.Unload(d)
        End Try
    End Function

    ''' <summary>
    ''' Runs inside the domain made by AsProgram, so the loaded database and the login code set here
    ''' exist only there; SendEmail's return is stored under "result" for the test to compare.
    ''' </summary>
    Private Shared Sub Send()
        Database.LoadDatabase()
        ' Matches the Login of the Staff row the test inserts, and the stored body is later
        ' checked for a signature carrying that row's email address.
        stfflogincode = "hd"
        AppDomain.CurrentDomain.SetData("result", SendEmail("hd@school.example", "head@school.example", "", "", "Department Detention Issued", "The following student has been given a Department Detention"))
    End Sub

    <Fact>
    Public Sub SendEmailGoesToTheConfiguredHostAndIsStored()
        TestDatabase.Fresh()
        TestDatabase.Exec("Insert into Staff (STFFCODE, Forename, Surname, Email, Login) values ('HD', 'Hal', 'Head', 'hd@school.example', 'hd')")
        Dim box As String = Path.Combine(Path.GetTempPath(), "evbeto-mailbox")
        ' Removing any old mailbox leaves exactly one stored message after the send, which the
        ' Single() call at the end needs; two files would make it throw.
        If Directory.Exists(box) Then Directory.Delete(box, True)
        Using smtp As Process = Process.Start(New ProcessStartInfo("/usr/bin/python3", "-m aiosmtpd -n -l 127.0.0.1:25 -c aiosmtpd.handlers.Mailbox " & box) With {.UseShellExecute = False})
            Try
                ' Polls up to 100 times, 100 ms apart (about ten seconds), until the server
                ' accepts a connection; if it never does, the loop simply ends and the send is
                ' what fails.
                For i As Integer = 1 To 100
                    Try
                        Using New TcpClient("127.0.0.1", 25)
                        End Using
                        Exit For
                    Catch ex As SocketException
                        Threading.Thread.Sleep(100)
                    End Try
                Next
                Assert.Equal("", AsProgram(AddressOf Send))
            Finally
                ' Killing the server in Finally stops it outliving a failed assertion and keeping
                ' port 25 busy for the next run.
                smtp.Kill()
            End Try
        End Using
        ' The Mailbox handler keeps a maildir, so each received message is written as one file in
        ' its new folder.
        Dim stored As String = File.ReadAllText(Directory.GetFiles(Path.Combine(box, "new")).Single())
        Assert.Contains(vbLf & "To: head@school.example" & vbLf, stored)
        Assert.Contains(vbLf & "Subject: Department Detention Issued" & vbLf, stored)
        ' The body starts after the blank line that ends the headers, and the assertion expects
        ' the signature div and mailto link appended straight after the message text.
        Assert.Contains(vbLf & vbLf & "The following student has been given a Department Detention<div class='fromlabel'> This message was sent by  <a href='mailto:hd@school.example'>H Head</a>", stored)
    End Sub
End Class
