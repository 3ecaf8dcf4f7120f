Partial Public Class frmMenu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sends NewEmail to each address in turn; bwEmail_ProgressChanged turns the percentage back
    ''' into a count through emailcount. A refusal or a cancel stops the run with emailcount at the
    ''' number sent, and the refusal is left in ProblemMessage for bwEmail_RunWorkerCompleted.
    ''' </summary>
    Private Sub bwEmail_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bwEmail.DoWork
        Dim total As Integer = NewEmail.EmailList.Count
        ProblemMessage = ""
        emailcount = total
        For n As Integer = 0 To total - 1
            If bwEmail.CancellationPending Then
                emailcount = n
                Exit For
            End If
            ProblemMessage = SendEmail(NewEmail.From, NewEmail.EmailList(n).EmailAddress, "", "", NewEmail.Subject, NewEmail.Message, String.Join(";", NewEmail.Attachments), emailpassword, True)
            If ProblemMessage > "" Then
                emailcount = n
                Exit For
            End If
            bwEmail.ReportProgress((n + 1) * 100 \ total)
        Next
    End Sub
End Class
