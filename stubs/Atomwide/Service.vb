' Stands in for the Atomwide USO auto-update web service (its UploadData operation) on this machine:
' a small SOAP service for the program's client (src/Atomwide). It keeps each request it receives in a
' file and answers an UploadResult with one LogMessage per record received.
' Start: mono AtomwideService.exe [address, default http://127.0.0.1:8731/usoau/] [file, default received.xml]
Imports System.IO
Imports System.Net
Imports System.Xml
Imports System.Xml.Serialization
Imports EvbeTo.Atomwide

Module Service
    Const Ns As String = "https://usoau.atomwide.com/usoau/"
    Const Soap As String = "http://schemas.xmlsoap.org/soap/envelope/"

    ''' <summary>The document/literal wrapper element of the operation, read and written as the client's XmlSerializer does.</summary>
    Function Wrapper(ByVal name As String, ByVal part As String, ByVal type As Type) As XmlSerializer
        Dim m As New XmlReflectionMember With {.MemberName = part, .MemberType = type}
        Return XmlSerializer.FromMappings({New XmlReflectionImporter(Ns).ImportMembersMapping(name, Ns, {m}, True)})(0)
    End Function

    Sub Main(ByVal args() As String)
        Dim address As String = If(args.Length > 0, args(0), "http://127.0.0.1:8731/usoau/")
        Dim kept As String = If(args.Length > 1, args(1), "received.xml")
        Dim request As XmlSerializer = Wrapper("UploadData", "request", GetType(UploadDataRequest))
        Dim response As XmlSerializer = Wrapper("UploadDataResponse", "UploadDataResult", GetType(UploadResult))
        Dim l As New HttpListener
        l.Prefixes.Add(address)
        l.Start()
        Console.WriteLine("Listening on " & address)
        Do
            Dim c As HttpListenerContext = l.GetContext()
            Dim text As String = New StreamReader(c.Request.InputStream).ReadToEnd()
            File.WriteAllText(kept, text)
            Dim r As XmlReader = XmlReader.Create(New StringReader(text))
            r.ReadToFollowing("Body", Soap)
            r.Read()
            r.MoveToContent()
            Dim result As UploadResult = Answer(CType(request.Deserialize(r), Object())(0).Upload)
            c.Response.ContentType = "text/xml; charset=utf-8"
            Using w As XmlWriter = XmlWriter.Create(c.Response.OutputStream)
                w.WriteStartElement("s", "Envelope", Soap)
                w.WriteStartElement("s", "Body", Soap)
                response.Serialize(w, New Object() {result})
                w.WriteEndElement()
                w.WriteEndElement()
            End Using
            c.Response.Close()
        Loop
    End Sub

    ''' <summary>One message per record; a record without an ID is an error, and success needs records and no error.</summary>
    Function Answer(ByVal upload As Upload) As UploadResult
        Dim logs As New List(Of LogMessage)
        Dim Log = Sub(id As String, what As String) logs.Add(New LogMessage With {.Level = If(id > "", Levels.Info, Levels.Error), .Occurred = Now, .Message = If(id > "", "", "No ID: ") & what})
        If TypeOf upload Is Attendance Then
            Dim a As Attendance = upload
            For Each m As AttendanceRecord In If(a.Marks, {})
                Log(m.StudentID, "Attendance " & Format(a.AttendanceDate, "yyyy-MM-dd") & " " & m.StudentID & ": AM " & m.AMMark & ", PM " & m.PMMark)
            Next
        ElseIf TypeOf upload Is USOExport Then
            Dim x As USOExport = upload
            For Each people As BasePerson() In New BasePerson()() {x.Students, x.FutureStudents, x.StaffMembers, x.FutureStaffMembers, x.Contacts}
                For Each p As BasePerson In If(people, {})
                    Log(p.ID, p.GetType().Name & " " & p.ID & ": " & p.LegalFirst & " " & p.LegalLast)
                Next
            Next
            For Each k As StudentContactLink In If(x.StudentContactLinks, {})
                Log(k.StudentID, "Link " & k.StudentID & " to " & k.ContactID & " (" & k.Relation.ToString() & ")")
            Next
        End If
        Return New UploadResult With {.OverallSuccess = logs.Count > 0 AndAlso logs.All(Function(m) m.Level = Levels.Info), .Logs = logs.ToArray()}
    End Function
End Module
