Partial Public Class frmStudentsShow
    Inherits SAForm

    ''' <summary>
    ''' "Letter to Parents": one Word document with a letter to each parental contact of the chosen
    ''' pupil, addressed from Contacts and dated with the working date.
    ''' </summary>
    Private Sub butLetter_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butLetter.Click
        ' Nothing is built unless a pupil is loaded with its students row, because the letter's
        ' "Re:" line reads that row.
        If currentstudent Is Nothing OrElse currentstudent.maintable.Rows.Count = 0 Then Exit Sub
        ' Each contact whose Parental flag is true gets its own letter, so two parental contacts
        ' give two letters one after the other in the same document.
        Dim parents As DataRow() = currentstudent.contactstable.Select("Parental = true")
        If parents.Length = 0 Then
            MsgBox("This student has no parental contacts", MsgBoxStyle.Information, "Letter to Parents")
            Exit Sub
        End If
        Dim st As DataRow = currentstudent.maintable.Rows(0)
        Dim school As String = LookUpInfo("Select SchoolName from currentschool", 0, 0, dcSchool) & ""
        Dim signed As String = LookUpInfo("Select forename + ' ' + surname from staff where stffcode = " & ToSqLTextOLE(stffcode, "String"), 0, 0, dcSchool) & ""
        ' Word is started once, before the loop, and is made visible only after every letter's
        ' paragraphs are in place.
        Dim oWord As New Microsoft.Office.Interop.Word.Application
        Dim oDoc As Microsoft.Office.Interop.Word.Document = oWord.Documents.Add
        For Each c As DataRow In parents
            Dim lines As New List(Of String) From {school, ""}
            lines.Add(Trim(c("Title") & " " & c("Forename") & " " & c("Surname")))
            ' Empty address parts are skipped, so a contact with only Address1 and Postcode gets
            ' just those two lines under the name.
            For Each f As String In {"Address1", "Address2", "Address3", "Town", "County", "Postcode"}
                If c(f) & "" > "" Then lines.Add(c(f))
            Next
            lines.AddRange({"", Format(frmMenu.calDate.Value, "d MMMM yyyy"), "", "Dear " & Trim(c("Title") & " " & c("Surname")) & ",", "",
                            "Re: " & st("Forename") & " " & st("Surname") & " (" & st("RegistrationGroup") & ")", "", "", "Yours sincerely", "", signed, ""})
            For Each l As String In lines
                ' Each entry of lines becomes its own paragraph of the document.
                oDoc.Paragraphs.Add.Range.Text = l
            Next
        Next
        oWord.Visible = True
    End Sub
End Class
