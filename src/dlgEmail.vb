Imports System.Net
''' <summary>
''' Writes one e-mail to a pupil or the pupil's parents (EmailType "Student": the radio in
''' gbStudentSend) or to members of staff (EmailType "Staff": the ticked lines of clbStaff). Send
''' puts it in NewEmail for frmMenu.bwEmail, which sends it in the background.
''' </summary>
Public Class dlgEmail
    Public CurStud As String = ""
    Public CurStaff As String = ""
    Public EmailType As String = "Student"
    Private StudentList As New List(Of EmailDetails)
    Private StaffList As New List(Of EmailDetails)

    Private Function Addresses(ByVal dt As DataTable) As List(Of EmailDetails)
        Addresses = New List(Of EmailDetails)
        If dt Is Nothing Then Exit Function
        For Each r As DataRow In dt.Rows
            Addresses.Add(New EmailDetails With {.Name = r(0) & "", .EmailAddress = r(1) & "", .Code = r(2) & ""})
        Next
    End Function

    ''' <summary>
    ''' rbStudent1 is the pupil's own address, rbStudent2 the contacts with parental responsibility.
    ''' </summary>
    Private Sub rbStudent1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbStudent1.CheckedChanged, rbStudent2.CheckedChanged
        If Not CType(sender, RadioButton).Checked Then Exit Sub
        If sender Is rbStudent1 Then
            StudentList = Addresses(GetDatabaseTable("Select forename & ' ' & surname, email, studcode from students where email > '' and studcode = " & ToSqLTextOLE(CurStud, "String"), dcSchool))
        Else
            StudentList = Addresses(GetDatabaseTable("Select forename & ' ' & surname, email, studcode from contacts where parental = true and email > '' and studcode = " & ToSqLTextOLE(CurStud, "String") & " order by priority", dcSchool))
        End If
        lstStudentTo.Items.Clear()
        For Each d As EmailDetails In StudentList
            lstStudentTo.Items.Add(d.Name & " <" & d.EmailAddress & ">")
        Next
    End Sub

    ''' <summary>
    ''' Ticks the staff that rb stands for: CurStaff (rbStaff1) or the teachers of CurStud's classes
    ''' (rbStaff5). With chkMore ticked every member of staff with an address is listed, so more can
    ''' be ticked; otherwise only those.
    ''' </summary>
    Public Sub FillStaff(ByVal rb As RadioButton)
        Dim chosen As DataTable
        If rb Is rbStaff5 Then
            chosen = GetDatabaseTable("Select distinct staff.stffcode from (staff inner join classes on staff.stffcode = classes.stffcode) inner join reps on classes.clsscode = reps.clsscode where reps.studcode = " & ToSqLTextOLE(CurStud, "String"), dcSchool)
        Else
            chosen = GetDatabaseTable("Select stffcode from staff where stffcode = " & ToSqLTextOLE(CurStaff, "String"), dcSchool)
        End If
        Dim codes As New List(Of String)
        If chosen IsNot Nothing Then
            For Each r As DataRow In chosen.Rows
                codes.Add(r(0) & "")
            Next
        End If
        StaffList = Addresses(GetDatabaseTable("Select surname & ', ' & forename, email, stffcode from staff where email > '' order by surname, forename", dcSchool))
        If Not chkMore.Checked Then StaffList.RemoveAll(Function(d) Not codes.Contains(d.Code))
        clbStaff.Items.Clear()
        For Each d As EmailDetails In StaffList
            clbStaff.Items.Add(d.Name & " <" & d.EmailAddress & ">", codes.Contains(d.Code))
        Next
    End Sub

    Private Sub rbStaff1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbStaff1.CheckedChanged, rbStaff5.CheckedChanged
        If CType(sender, RadioButton).Checked Then FillStaff(sender)
    End Sub

    Private Sub chkMore_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkMore.CheckedChanged
        FillStaff(IIf(rbStaff5.Checked, rbStaff5, rbStaff1))
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Dim l As New List(Of EmailDetails)
        If EmailType = "Staff" Then
            For n As Integer = 0 To clbStaff.Items.Count - 1
                If clbStaff.GetItemChecked(n) Then l.Add(StaffList(n))
            Next
        Else
            l.AddRange(StudentList)
        End If
        If l.Count = 0 Then
            MsgBox("There is no e-mail address to send this to.", MsgBoxStyle.Exclamation, "Send Email")
            Exit Sub
        End If
        ' One mail at a time: NewEmail is what the worker is sending.
        If frmMenu.bwEmail.IsBusy Then
            MsgBox("Emails are still being sent. Please try again when they have gone.", MsgBoxStyle.Exclamation, "Send Email")
            Exit Sub
        End If
        ' SendMailMessage sends HTML and closes the body after its footer.
        NewEmail = New EmailComposition With {.EmailList = l, .Subject = txtSubject.Text, .Type = EmailType, .Attachments = New List(Of String),
            .From = LookUpInfo("Select email from staff where [Login] = " & ToSqLTextOLE(stfflogincode, "String"), 0, 0, dcSchool) & "",
            .Message = "<html><body>" & Replace(Replace(WebUtility.HtmlEncode(txtMessage.Text), vbCrLf, "<br>"), vbLf, "<br>")}
        frmMenu.bwEmail.RunWorkerAsync()
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
