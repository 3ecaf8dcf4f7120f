Imports System.IO
Imports EvbeTo.Atomwide

''' <summary>
''' Atomwide client (J74): an attendance upload through USOAutoUpdateAPISoapClient and the endpoint in
''' EvbeTo.exe.config, answered by the local service (stubs/Atomwide, AtomwideService.exe beside the tests).
''' </summary>
Public Class AtomwideTests
    ''' <summary>
    ''' Uploads one day's marks for two students and joins the overall result with each log entry's
    ''' level and message, separated by "; ", into the AppDomain data slot "result", since the
    ''' method returns nothing itself.
    ''' </summary>
    Private Shared Sub Upload()
        Dim day As New Attendance With {.AttendanceDate = New Date(2024, 11, 13), .Marks = {
            New AttendanceRecord With {.StudentID = "S1", .AMMark = "/", .PMMark = "\"},
            New AttendanceRecord With {.StudentID = "S2", .AMMark = "N", .PMMark = "L"}}}
        Dim r As UploadResult = New USOAutoUpdateAPISoapClient().UploadData(New UploadDataRequest With {.Upload = day})
        AppDomain.CurrentDomain.SetData("result", r.OverallSuccess & "; " & String.Join("; ", r.Logs.Select(Function(m) m.Level.ToString() & " " & m.Message)))
    End Sub

    <Fact>
    Public Sub AttendanceUploadIsAnsweredPerRecordAndKeptByTheService()
        Dim kept As String = Path.Combine(Path.GetTempPath(), "evbeto-atomwide.xml")
        ' Clearing the file first means the load at the end sees only what this run's service
        ' wrote; File.Delete does nothing when the file is absent.
        File.Delete(kept)
        Using service As Process = Process.Start(New ProcessStartInfo("mono", "AtomwideService.exe http://127.0.0.1:8731/usoau/ " & kept) With {.UseShellExecute = False, .RedirectStandardOutput = True, .WorkingDirectory = Application.StartupPath})
            Try
                ' ReadLine blocks until the service prints its first line, so the upload is not
                ' sent before the service is listening.
                Assert.StartsWith("Listening", service.StandardOutput.ReadLine())
                Assert.Equal("True; Info Attendance 2024-11-13 S1: AM /, PM \; Info Attendance 2024-11-13 S2: AM N, PM L", MailTests.AsProgram(AddressOf Upload))
            Finally
                ' Runs even when an assertion fails, so the service process is not left running.
                service.Kill()
            End Try
        End Using
        Dim x As XDocument = XDocument.Load(kept)
        ' Matching on the local name ignores namespaces; the two IDs must appear once each, in
        ' upload order.
        Assert.Equal({"S1", "S2"}, x.Descendants.Where(Function(e) e.Name.LocalName = "StudentID").Select(Function(e) e.Value))
    End Sub
End Class
