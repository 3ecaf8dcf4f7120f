' Builds and sends an HTML mail message through the SmtpClient chosen at construction.
' SendMailMessage splits semicolon-separated recipient, copy and attachment lists, and looks up
' the sender, reply-to and footer addresses in the staff table. It then sets credentials and SSL
' for the chosen path and sends synchronously. On the bulk path the footer is appended and the
' sender is rewritten. Otherwise MailAuthenticated decides between logging in with UserEmail and p
' over SSL, or sending with empty credentials.
Imports System.IO.File
Imports System.Net.Mail
Imports System.Net

Public Class EmailClass

    ''' <summary>
    ''' Every constructor replaces this inline instance, so the host and port passed in are the ones
    ''' used.
    ''' </summary>
    Private _smtpClient As New SmtpClient
    Dim emailpassword As String
    Public Sub New()
        _smtpClient = New SmtpClient
    End Sub

    Public Sub New(hostName As String)
        _smtpClient = New SmtpClient(hostName)
    End Sub

    Public Sub New(hostName As String, port As Integer)
        _smtpClient = New SmtpClient(hostName, port)
    End Sub

    ''' <summary>
    ''' recipient, bcc and cc must not be Nothing because each is split. att defaults to "", which
    ''' splits to one empty entry that is later skipped, so no attachment is added.
    ''' </summary>
    Public Sub SendMailMessage(from As String, recipient As String, bcc As String, cc As String, subject As String, body As String, Optional att As String = "", Optional p As String = "", Optional UseBulkEmailServer As Boolean = True)

        Dim repCC As New List(Of String)()
        Dim repTo As New List(Of String)()
        Dim repBCC As New List(Of String)()
        Dim i As String
        Dim UserEmail As String
        ' Empty entries are kept here and dropped later: "a@x;;b@x" yields three items, and only
        ' the two addresses reach the message.
        repTo.AddRange(recipient.Split(";"c))
        repCC.AddRange(cc.Split(";"c))
        repBCC.AddRange(bcc.Split(";"c))
        Dim attachments() As String = att.Split(";"c)
        Using message As New MailMessage
        ' Appending "" gives a string even when the lookup finds no row. This address becomes the
        ' user name for the authenticated login below.
        UserEmail = Database.LookUpInfo("Select email from staff where [login]=" & (Database.ToSqLTextOLE(stfflogincode, "String") & ""), 0, 0, Database.dcSchool) & ""
        With _smtpClient

            If UseBulkEmailServer Then

                ' The footer closes the body and html elements, which is why IsBodyHtml is set
                ' later. It names the staff member for stfflogincode, not the Windows user.
                body = body & "<div class='fromlabel'> This message was sent by  <a href='mailto:" & Database.LookUpInfo(" select email & '''>' & mid(forename,1,1) &' '& surname  from staff where [login] = " & ToSqLTextOLE(stfflogincode, "String"), 0, 0, Database.dcSchool) & "</a></div></body></html>"

                i = Database.LookUpInfo("Select AdminEmail from currentschool", 0, 0, Database.dcSchool) & ""

                ' On the bulk path the caller's from is replaced by the Windows user's initial and
                ' surname with the evbeto address.
                from = Database.LookUpInfo("Select  left(forename,1) & ' ' & surname from staff where [login] = " & ToSqLTextOLE(Environ("Username"), "String"), 0, 0, Database.dcSchool) & " <" & i & ">"

                Dim networkCredential As New Net.NetworkCredential("", "")


                .Credentials = networkCredential

                _smtpClient.EnableSsl = False
            Else
                ' Only this branch sends a password and enables SSL. The other non-bulk branch
                ' uses the same empty credentials as the bulk path.
                If MailAuthenticated = True Then

                    Dim networkCredential As New Net.NetworkCredential(UserEmail, p)
                    .Credentials = networkCredential

                    .EnableSsl = True
                Else
                    Dim networkCredential As New Net.NetworkCredential("", "")
                    .Credentials = networkCredential
                    _smtpClient.EnableSsl = False
                End If
            End If
        End With

        If attachments.Length > 0 Then
            For Each attachmentFile As String In attachments
                ' Comparing with > "" skips the empty strings that consecutive or trailing
                ' semicolons produce.
                If attachmentFile > "" Then
                    Dim attachmentObject As New Attachment(attachmentFile)
                    message.Attachments.Add(attachmentObject)
                End If
            Next
        End If
        message.Headers.Add("X-Mailer", "EvbeTo (http://www.mailer.example)")
        message.ReplyToList.Clear()
        ' The reply-to address comes from the Windows login and is added only when the lookup
        ' returns a non-empty address.
        If Database.LookUpInfo("Select  email from staff where [login] = " & ToSqLTextOLE(Environ("Username"), "String"), 0, 0, Database.dcSchool) & "" > "" Then
            message.ReplyToList.Add(Database.LookUpInfo("Select  email from staff where [login] = " & ToSqLTextOLE(Environ("Username"), "String"), 0, 0, Database.dcSchool) & "")
        End If
        ' MailAddress throws on malformed text, and nothing here catches it, so the exception
        ' reaches the caller.
        message.From = New MailAddress(from)
        If repTo.Count > 0 Then
            For Each toAddress As String In repTo
                If toAddress > "" Then
                    message.[To].Add(New MailAddress(toAddress))
                End If
            Next
        End If
        If repBCC.Count > 0 Then
            For Each bccAddress As String In repBCC
                If bccAddress > "" Then
                    message.Bcc.Add(New MailAddress(bccAddress))
                End If
            Next
        End If
        If repCC.Count > 0 Then
            For Each ccAddress As String In repCC
                If ccAddress > "" Then
                    message.CC.Add(New MailAddress(ccAddress))
                End If
            Next
        End If
        message.Subject = subject
        message.Body = body

        message.IsBodyHtml = True
        message.Priority = System.Net.Mail.MailPriority.Normal

        ' Send blocks until the server accepts the message or fails. Leaving the Using block
        ' disposes the message, including its attachments.
        _smtpClient.Send(message)
        End Using
    End Sub

End Class
