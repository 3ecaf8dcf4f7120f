Imports System.ServiceModel

''' <summary>
''' Admissions e-mail form: a message is picked in lstOptions, matching candidates are listed in
''' lstApplicants, placeholders in the message text are filled per candidate, and the result is sent
''' to each checked candidate.
''' </summary>
Public Class frmAdmissionsEmailCentre
    ''' <summary>
    ''' Row from the Messages table for the message named in lstOptions. It is set by
    ''' lstOptions_SelectedIndexChanged and reloaded by the chkEmailFields MouseUp handler, and
    ''' ComposeEmail and the send loop read its Description, Message, SQLText and SQLData columns.
    ''' </summary>
    Dim MessageData As DataRow
    ''' <summary>
    ''' Clause on aspnet_Children.AppActive that is ANDed into currentfilter.
    ''' chkActive_CheckedChanged rebuilds it from the two check boxes.
    ''' </summary>
    Dim AppFilter As String = " AppActive = true "
    ''' <summary>
    ''' Candidate ID shared by the send loop, the preview handler and ComposeEmail. It must be set
    ''' before ComposeEmail is called, because ComposeEmail queries by this value rather than taking
    ''' a parameter.
    ''' </summary>
    Dim currentapplicant As Integer
    ''' <summary>
    ''' Holds 31 slots (indexes 0 to 30), filled in the order of the checked items in
    ''' chkEmailFields. Each slot pairs a table-qualified field name with the column name the query
    ''' returns for it.
    ''' </summary>
    Dim SelectedFields(30) As FieldList
    ''' <summary>
    ''' Full WHERE clause, AppFilter plus the message's SQLText, used to fill lstApplicants.
    ''' </summary>
    Public currentfilter As String

    ''' <summary>
    ''' Runs on every activation. The field lists are built only once, but the message list, the
    ''' selection and the applicant text are refreshed each time.
    ''' </summary>
    Private Sub frmAdmissionsEmailCentre_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

        ' The two field lists are filled together, so checking only chkFilterFields is enough to
        ' avoid adding the columns a second time.
        If Me.chkFilterFields.Items.Count = 0 Then
        ' Only the column schema of each table is used. Every column becomes an entry named
        ' "Children: X", "User: X" or "Parent: X", and the handlers below map each prefix back to
        ' its table.
        Dim tbl As DataTable = GetDatabaseTable("Select * from aspnet_Children", dcAdmissions)
        Dim column As DataColumn
        For Each column In tbl.Columns
            Me.chkFilterFields.Items.Add("Children: " & column.ColumnName)
            Me.chkEmailFields.Items.Add("Children: " & column.ColumnName)
        Next
        tbl = GetDatabaseTable("Select * from aspnet_users", dcAdmissions)
        Dim column2 As DataColumn
        For Each column2 In tbl.Columns
            Me.chkFilterFields.Items.Add("User: " & column2.ColumnName)
            Me.chkEmailFields.Items.Add("User: " & column2.ColumnName)
        Next
        tbl = GetDatabaseTable("Select * from aspnet_Membership", dcAdmissions)
        Dim column3 As DataColumn
        For Each column3 In tbl.Columns
            Me.chkFilterFields.Items.Add("Parent: " & column3.ColumnName)
            Me.chkEmailFields.Items.Add("Parent: " & column3.ColumnName)
        Next
        End If
        ' Reloads the message descriptions in display order, then selects the first one so that a
        ' message is loaded when the form opens.
        FillListControl(lstOptions, "SELECT    description from messages order by displayorder", dcAdmissions, 0)
        If lstOptions.Items.Count > 0 Then
            lstOptions.Text = lstOptions.Items(0)
        End If
        Dim i As Integer
        ' Applicant entries may carry HTML entities, so they are decoded for display. The decoded
        ' text must still end in "(id)", because the ID is parsed from the last "(".
        For i = 0 To lstApplicants.Items.Count - 1
            lstApplicants.Items(i) = System.Web.HttpUtility.HtmlDecode(lstApplicants.Items(i))
        Next

        Me.lblCount.Text = lstApplicants.Items.Count

    End Sub

    Private Sub frmAdmissionsEmailCentre_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.HandleCreated


    End Sub

    Private Sub frmAdmissionsEmailCentre_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' One handler serves both buttons, and sender.name picks the mode. butSendUnsent skips
    ''' candidates that already have a MessageRecord row for this message, while butSendAll sends to
    ''' every checked candidate and refreshes the sent date.
    ''' </summary>
    Private Sub butSendAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butSendUnsent.Click, butSendAll.Click
        Dim emailfrom As String
        Dim pass As New dlgPasswordEntry
        ' The sending password is looked up in staff by the Windows login and domain. It is
        ' decoded only when the lookup returned something, and appending "" turns a missing value
        ' into an empty string.
        emailpassword = LookUpInfo("Select emailpassword from staff where Login=" & ToSqLTextOLE(Environment.UserName, "String") & " AND domain=" & ToSqLTextOLE(Environment.UserDomainName, "String"), 0, 0, dcSchool) & ""
        If emailpassword > "" Then emailpassword = evbeTo.DecodeEmail(emailpassword)
        Dim EmailErrors As String = ""

        ' Both buttons stay disabled during the loop because Application.DoEvents below lets
        ' further clicks be processed.
        butSendAll.Enabled = False
        butSendUnsent.Enabled = False
        Me.ProgressBar1.Maximum = lstApplicants.CheckedItems.Count
        ' MessageRecord rows are keyed by this ID, which is found from the selected description.
        Dim messageno As Integer = LookUpInfo("Select MessagesID from Messages where Description = " & ToSqLTextOLE(lstOptions.Text, "String"), 0, 0, dcAdmissions)

        For Each item As String In Me.lstApplicants.CheckedItems
            ' The candidate ID is taken from the text after the last "(". For example, "Smith, Ann
            ' (1234)" gives Mid = "1234)", and Val stops at ")" to return 1234. Text with no "("
            ' yields 0, which the checks below skip.
            currentapplicant = Val(Mid(item, InStrRev(item, "(") + 1))
            lblRecipient.Text = currentapplicant & " " & LookUpInfo("Select Lastname &', ' & firstname from aspnet_children where candidateid =" & ToSqLTextOLE(currentapplicant, "Integer"), 0, 0, dcAdmissions)
            lblRecipient.Refresh()
            ' Lets the label repaint before the lookups and send run on the UI thread.
            Application.DoEvents()
            ' Membership e-mail of the candidate's parent, found through the shared UserId. An
            ' empty result means no mail is sent.
            emailfrom = LookUpInfo("Select email from aspnet_Membership inner join aspnet_Children on aspnet_Membership.userid=aspnet_Children.userid where candidateid=" & ToSqLTextOLE(currentapplicant, "Integer"), 0, 0, dcAdmissions)
            If sender.name = "butSendUnsent" Then
                ' Unsent mode only: a count of zero or less means this message was never recorded
                ' for the candidate.
                If (FindRecords("Select * from MessageRecord where messagesID = " & ToSqLTextOLE(messageno, "Integer") & " AND CandidateID = " & ToSqLTextOLE(currentapplicant, "Integer"), dcAdmissions)) <= 0 Then

                    If currentapplicant > 0 And emailfrom > "" Then
                        ' ComposeEmail reads currentapplicant, which was just set. Line breaks
                        ' become <br> so the layout survives in the HTML body.
                        Dim MessageBody As String = ComposeEmail.Replace(vbCrLf, "<br>")
                        ' An empty body means the placeholder query found no row or the message
                        ' has no SQLData, and nothing is sent.
                        If MessageBody > "" Then
                            Try
                                Dim emailto As String = LookUpInfo("Select AdmissionsEmail from Currentschool", 0, 0, dcSchool) & ""
                                Dim EmailResult As String = evbeTo.SendEmail(emailto, emailfrom, "", "", MessageData.Item("Description"), MessageBody, "", emailpassword, True)
                                ' An empty return string from SendEmail is treated as success.
                                ' Only then is the send recorded, so failures stay "unsent" and
                                ' can be retried.
                                If EmailResult = "" Then
                                    ExecuteQuery("Insert INTO MessageRecord  (Datesent,messagesID,CandidateID) VALUES (" & _
                                        ToSqLTextOLE(Now.Date.ToShortDateString(), "Date") & "," & _
                                        ToSqLTextOLE(messageno, "Integer") & "," & _
                                        ToSqLTextOLE(currentapplicant, "Integer") & ")", dcAdmissions, True)
                                Else
                                    ' Failures are collected as "result:id name" and shown
                                    ' together after the loop instead of stopping it.
                                    EmailErrors = EmailErrors & EmailResult & ":" & currentapplicant & " " & LookUpInfo("Select Lastname &', ' & firstname from aspnet_children where candidateid =" & ToSqLTextOLE(currentapplicant, "Integer"), 0, 0, dcAdmissions)
                                End If

                            Catch ex As Exception
                                EmailErrors = EmailErrors & ex.Message & ":" & currentapplicant & " " & LookUpInfo("Select Lastname &', ' & firstname from aspnet_children where candidateid =" & ToSqLTextOLE(currentapplicant, "Integer"), 0, 0, dcAdmissions)

                            End Try
                        End If
                    End If

                    ' In this mode the bar advances only for candidates that had no record, so the
                    ' bar may not reach its maximum.
                    If Me.ProgressBar1.Value < Me.ProgressBar1.Maximum Then Me.ProgressBar1.Value += 1
                End If
            Else
                If currentapplicant > 0 And emailfrom > "" Then
                    Dim MessageBody As String = ComposeEmail.Replace(vbCrLf, "<br>")
                    If MessageBody > "" Then
                        Try
                            Dim EmailResult As String = ""
                            Dim emailto As String = LookUpInfo("Select AdmissionsEmail from Currentschool", 0, 0, dcSchool) & ""
                            EmailResult = evbeTo.SendEmail(emailto, emailfrom, "", "", MessageData.Item("Description"), MessageBody, "", emailpassword, True)
                            If EmailResult = "" Then
                                ' Sends the mail, then updates the date if a record already exists
                                ' and inserts one otherwise, so each message and candidate pair
                                ' keeps one row.
                                If FindRecords("Select * from MessageRecord where messagesID = " & ToSqLTextOLE(messageno, "Integer") & " AND CandidateID = " & ToSqLTextOLE(currentapplicant, "Integer"), dcAdmissions) > 0 Then
                                    ExecuteQuery("Update  MessageRecord set Datesent = " & ToSqLTextOLE(Format(Now.Date, "yyyy-MM-dd"), "Date") & " where messagesID = " & ToSqLTextOLE(messageno, "Integer") & " AND CandidateID = " & ToSqLTextOLE(currentapplicant, "Integer"), dcAdmissions, True)
                                Else
                                    ExecuteQuery("Insert INTO MessageRecord  (Datesent,messagesID,CandidateID) VALUES (" & _
                                        ToSqLTextOLE(Format(Now.Date, "yyyy-MM-dd"), "Date") & "," & _
                                        ToSqLTextOLE(messageno, "Integer") & "," & _
                                        ToSqLTextOLE(currentapplicant, "Integer") & ")", dcAdmissions, True)
                                End If
                            Else
                                EmailErrors = EmailErrors & EmailResult & ":" & currentapplicant & " " & LookUpInfo("Select Lastname &', ' & firstname from aspnet_children where candidateid =" & ToSqLTextOLE(currentapplicant, "Integer"), 0, 0, dcAdmissions)
                            End If

                        Catch ex As Exception
                            EmailErrors = EmailErrors & ex.Message & ":" & currentapplicant & " " & LookUpInfo("Select Lastname &', ' & firstname from aspnet_children where candidateid =" & ToSqLTextOLE(currentapplicant, "Integer"), 0, 0, dcAdmissions)

                        End Try
                        ' The bar advances only when a body was composed.
                        If Me.ProgressBar1.Value < Me.ProgressBar1.Maximum Then Me.ProgressBar1.Value += 1
                    End If
                End If

            End If

        Next
        ' Resets the bar, reports all collected errors at once and re-enables sending.
        Me.ProgressBar1.Value = 0
        If EmailErrors > "" Then
            MsgBox(EmailErrors)
        End If
        butSendAll.Enabled = True
        butSendUnsent.Enabled = True

    End Sub

    ''' <summary>
    ''' Loads the chosen message, rebuilds the candidate list from its filter, and re-checks the
    ''' e-mail fields stored in its SQLData. Other handlers call it with lstOptions as sender, since
    ''' it reads sender.text.
    ''' </summary>
    Private Sub lstOptions_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstOptions.SelectedIndexChanged
        Dim tbl As Object, MessageText As String
        Dim j As Integer
        If sender.text > "" Then
            tbl = GetDatabaseTable("Select * from Messages where Description=" & ToSqLTextOLE(sender.text, "String"), dcAdmissions)
            If tbl.Rows.Count > 0 Then
                Me.MessageData = tbl.rows(0)
                ' For example, AppFilter " AppActive = true " and SQLText "Gender='F'" give "
                ' where  AppActive = true  and Gender='F' ".
                currentfilter = " where " & AppFilter & " and " & MessageData("SQLText") & " "
                ' The first column, "Last, First (ID)", is the text shown in the list. Both the
                ' send loop and the preview parse the ID from it.
                FillListControl(lstApplicants, "SELECT     aspnet_Children.LastName & ', ' & aspnet_Children.FirstName & ' (' & aspnet_Children.CandidateID & ')' AS Expr1, aspnet_Children.LastName, " & _
                                      " aspnet_Children.FirstName, aspnet_Children.MiddleNames, aspnet_Children.CandidateID, aspnet_Children.Created " & _
                                      "FROM         aspnet_Membership INNER JOIN aspnet_Children ON aspnet_Membership.UserId = aspnet_Children.UserID " & _
                                      currentfilter & " ORDER BY aspnet_Children.LastName, aspnet_Children.FirstName, aspnet_Children.MiddleNames, aspnet_Children.CandidateID, aspnet_Children.Created DESC", dcAdmissions, 0)

            End If

            MessageText = MessageData.Item("Message").ToString
            txtMessage.Text = MessageText & ""
            txtFilter.Text = MessageData.Item("SQLText")

            ' Clears every check so that only the fields saved for this message end up checked.
            For j = 0 To chkEmailFields.Items.Count - 1
                chkEmailFields.SetItemCheckState(j, CheckState.Unchecked)
            Next
            Dim con1 As String = MessageData.Item("SQLdata").ToString
            Dim filterCriteria As Char() = {","c}
            Dim anArray As Array
            ' SQLdata is a comma list such as "aspnet_Children.LastName,aspnet_Users.UserName".
            anArray = con1.Split(filterCriteria)
            Dim FieldName As String
            If MessageData.Item("SQLdata") > "" Then
                For Each FieldName In anArray
                    ' Character 8 names the table: "aspnet_Children" gives C, "aspnet_Users" gives
                    ' U, and "aspnet_Membership" gives M, because "aspnet_" is seven characters
                    ' long.
                    Select Case Mid(FieldName, 8, 1)
                        Case "C"
                            ' Setting Text selects the entry with that label. The next line then
                            ' checks whatever entry is selected.
                            chkEmailFields.Text = "Children: " & Mid(FieldName, InStr(FieldName, ".") + 1)

                        Case "U"
                            chkEmailFields.Text = "User: " & Mid(FieldName, InStr(FieldName, ".") + 1)

                        Case "M"
                            chkEmailFields.Text = "Parent: " & Mid(FieldName, InStr(FieldName, ".") + 1)
                    End Select
                    chkEmailFields.SetItemCheckState(chkEmailFields.SelectedIndex, CheckState.Checked)
                Next
            End If
            Dim i As Integer
            For i = 0 To lstApplicants.Items.Count - 1
                lstApplicants.Items(i) = System.Web.HttpUtility.HtmlDecode(lstApplicants.Items(i))
            Next

            ' For example, one item shows "1 candidate" and three show "3 candidates".
            Me.lblCount.Text = lstApplicants.Items.Count & " candidate" & IIf(lstApplicants.Items.Count = 1, "", "s")
            ' Runs the MouseUp handler so that SQLData, MessageData and txtSelected match the
            ' boxes just re-checked.
            chkEmailFields_SelectedIndexChanged(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Checking neither box has the same effect as checking both, and either way every candidate is
    ''' included. The message is then reloaded so the list reflects the new clause.
    ''' </summary>
    Private Sub chkActive_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkActive.CheckedChanged, chkNonActive.CheckedChanged
        If chkNonActive.Checked Then
            If chkActive.Checked Then
                AppFilter = " (AppActive = true or AppActive = false) "
            Else
                AppFilter = " ( AppActive = false) "
            End If
        Else
            If chkActive.Checked Then
                AppFilter = " (AppActive = true ) "
            Else
                AppFilter = " (AppActive = true or AppActive = false) "
            End If
        End If
        lstOptions_SelectedIndexChanged(lstOptions, e)
    End Sub

    ''' <summary>
    ''' One handler serves three buttons. sender.name chooses whether each applicant is cleared,
    ''' flipped or checked.
    ''' </summary>
    Private Sub butNone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butNone.Click, butInvert.Click, butAll.Click
        Dim i As Integer
        For i = 0 To lstApplicants.Items.Count - 1
            Select Case sender.name
                Case "butNone"
                    lstApplicants.SetItemChecked(i, False)
                Case "butInvert"
                    lstApplicants.SetItemChecked(i, Not lstApplicants.GetItemChecked(i))
                Case "butAll"
                    lstApplicants.SetItemChecked(i, True)
            End Select
        Next
    End Sub

    Private Sub gbEmails_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gbEmails.Enter

    End Sub

    Private Sub lstApplicants_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstApplicants.SelectedIndexChanged
        ' Previews the e-mail for the clicked candidate, but only when a message text is present.
        If txtMessage.Text > "" Then
            currentapplicant = Val(Mid(lstApplicants.Text, InStrRev(lstApplicants.Text, "(") + 1))
            txtSample.Text = ComposeEmail()
        End If

    End Sub
    ''' <summary>
    ''' Returns the message text with each &lt;Term&gt; replaced by data for currentapplicant. It
    ''' returns "" when the message has no SQLData or the candidate row is not found.
    ''' </summary>
    Private Function ComposeEmail() As String
        Dim emailText As String
        ' Indexed by the first digit of Examdaynumber. Val of a non-digit or an empty value gives
        ' 0, which selects the first entry.
        Dim chars() As String = {"", "GHS", "SGS", "WCGS", "WS", "GHS", "SGS", "WCGS", "WS"}
        If MessageData.Item("SQLData") > "" Then
            Dim con1 As String = MessageData.Item("SQLData").ToString
            Dim filterCriteria As Char() = {","c}
            Dim anArray As Array
            anArray = con1.Split(filterCriteria)
            ' Selects the saved fields plus both exam-day numbers for one candidate, joining
            ' parent, child and user by UserId.
            Dim tbl2 As DataTable = GetDatabaseTable("Select " & MessageData.Item("SQLData") & ",examdaynumber,secondexamdaynumber FROM  (aspnet_Membership INNER JOIN aspnet_Children ON aspnet_Membership.UserId = aspnet_Children.UserID) inner join aspnet_Users on aspnet_Membership.UserId=aspnet_Users.userid where aspnet_Children.candidateid=" & _
                                    ToSqLTextOLE(currentapplicant, "Integer"), dcAdmissions)
            Dim k As Integer
            If tbl2.Rows.Count > 0 Then
                ' k is where the next "<" search starts. It moves only past terms that are left in
                ' place.
                k = 1

                emailText = txtMessage.Text
                ' Loops while there is a "<" at or after k and a ">" somewhere after it. Text
                ' after a substitution is searched again from k.
                While InStr(k, emailText, "<", vbTextCompare) > 0 AndAlso InStr(InStr(k, emailText, "<", vbTextCompare), emailText, ">", vbTextCompare) > 0
                    Dim textTerm As String
                    Dim newIndex As Integer = InStr(k, emailText, ">", vbTextCompare) + 1

                    ' For example, "Dear <FirstName>," gives textTerm "FirstName".
                    textTerm = Mid(emailText, InStr(k, emailText, "<", vbTextCompare) + 1, InStr(k, emailText, ">", vbTextCompare) - InStr(k, emailText, "<", vbTextCompare) - 1)
                    ' Zone and Entrance come from the rooms table. The room is characters 2 and 3
                    ' of the exam-day number, so "312" gives room "12". If the filter mentions
                    ' SECONDEXAMDAYNUMBER, the second number is used with school 'SGS'. Otherwise
                    ' the school is chars(first digit), so "312" uses chars(3).
                    If textTerm = "Zone" Or textTerm = "Entrance" Then
                        If StrConv(txtFilter.Text(), VbStrConv.Uppercase).Contains("SECONDEXAMDAYNUMBER") Then
                            emailText = Mid(emailText, 1, InStr(k, emailText, "<", vbTextCompare) - 1) & LookUpInfo("Select " & textTerm & " from rooms where room= " & ToSqLTextOLE(Mid(tbl2.Rows(0).Item("SecondExamdaynumber") & "", 2, 2), "String") & " and school = 'SGS'", 0, 0, dcAdmissions) & Mid(emailText, InStr(k, emailText, ">", vbTextCompare) + 1)
                        Else
                            emailText = Mid(emailText, 1, InStr(k, emailText, "<", vbTextCompare) - 1) & LookUpInfo("Select " & textTerm & " from rooms where room= " & ToSqLTextOLE(Mid(tbl2.Rows(0).Item("Examdaynumber") & "", 2, 2), "String") & " and school = '" & chars(CInt(Val(Mid(tbl2.Rows(0).Item("Examdaynumber") & "", 1, 1)))) & "'", 0, 0, dcAdmissions) & Mid(emailText, InStr(k, emailText, ">", vbTextCompare) + 1)
                        End If
                    Else
                        ' A placeholder matching a returned column is replaced by that column's
                        ' value. An unknown term is kept, and k jumps past its ">" so the loop
                        ' ends.
                        If tbl2.Columns.Contains(textTerm) Then
                            emailText = Mid(emailText, 1, InStr(k, emailText, "<", vbTextCompare) - 1) & tbl2.Rows(0).Item(tbl2.Columns.IndexOf(textTerm)) & Mid(emailText, InStr(k, emailText, ">", vbTextCompare) + 1)
                        Else
                            k = newIndex
                        End If
                    End If

                End While
                Return emailText
            Else
                Return ""
            End If
        End If

        Return ""
    End Function
    ''' <summary>
    ''' Saves the edited text or filter back to the current message, matched by description. It then
    ''' refreshes the preview for a message edit or the candidate list for a filter edit.
    ''' </summary>
    Private Sub txtMessage_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMessage.Validated, txtFilter.Validated
        ExecuteQuery("Update Messages set " & _
            IIf(sender.name = "txtMessage", " Message = " & ToSqLTextOLE(Me.txtMessage.Text, "String"), " SQLText = " & ToSqLTextOLE(txtFilter.Text, "String")) & _
            " where description=" & ToSqLTextOLE(Me.lstOptions.Text, "String"), dcAdmissions, False)
        Select Case sender.name
            Case "txtMessage"
                lstApplicants_SelectedIndexChanged(sender, e)
            Case "txtFilter"
                lstOptions_SelectedIndexChanged(lstOptions, e)
        End Select
    End Sub

    Private Sub chkFilterFields_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkFilterFields.SelectedIndexChanged
        Dim fieldentry As String = ""
        ' The first five characters of the label pick the table prefix.
        Select Case Mid(Me.chkFilterFields.Text, 1, 5)
            Case "Child"
                ' For example, "User: Email" becomes "aspnet_Users.Email": InStrRev finds ":" at
                ' position 5, and +2 skips the colon and the space.
                fieldentry = "aspnet_Children." & Mid(chkFilterFields.Text(), InStrRev(chkFilterFields.Text(), ":") + 2)
            Case "User:"
                fieldentry = "aspnet_Users." & Mid(chkFilterFields.Text(), InStrRev(chkFilterFields.Text(), ":") + 2)
            Case "Paren"
                fieldentry = "aspnet_Membership." & Mid(chkFilterFields.Text(), InStrRev(chkFilterFields.Text(), ":") + 2)
        End Select
        ' When the entry is checked, the field is ANDed onto the existing filter, so "X" becomes
        ' "(X) AND aspnet_Users.Email".
        If chkFilterFields.GetItemCheckState(chkFilterFields.SelectedIndex) = CheckState.Checked Then
            txtFilter.Text = "(" & txtFilter.Text & ") AND " & fieldentry
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds the comma list of checked fields, saves it as the message's SQLData, and reloads
    ''' MessageData. It then shows which column each chosen field returns for the current candidate.
    ''' </summary>
    Private Sub chkEmailFields_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEmailFields.MouseUp
        Dim index As Integer
        Dim fieldentry As String = ""
        Dim fieldentry1 As String = ""
        Dim tbl As Object
        Dim tabledata As DataTable
        Dim SendField As FieldList
        Dim CheckItem As String
        Dim iCount As Integer
        For Each CheckItem In chkEmailFields.CheckedItems
            Select Case Mid(CheckItem, 1, 5)
                Case "Child"
                    fieldentry = fieldentry & "aspnet_Children." & Mid(CheckItem, InStrRev(CheckItem, ":") + 2) & ","
                    SendField.FieldName = "aspnet_Children." & Mid(CheckItem, InStrRev(CheckItem, ":") + 2)
                Case "User:"
                    fieldentry = fieldentry & "aspnet_Users." & Mid(CheckItem, InStrRev(CheckItem, ":") + 2) & ","
                    SendField.FieldName = "aspnet_Users." & Mid(CheckItem, InStrRev(CheckItem, ":") + 2)
                Case "Paren"
                    fieldentry = fieldentry & "aspnet_Membership." & Mid(CheckItem, InStrRev(CheckItem, ":") + 2) & ","
                    SendField.FieldName = "aspnet_Membership." & Mid(CheckItem, InStrRev(CheckItem, ":") + 2)
            End Select
            ' Slots are filled in checked order, which is also the column order of the query
            ' below.
            SelectedFields(iCount) = SendField
            iCount += 1
        Next
        ' Drops the trailing comma, so "a,b," becomes "a,b".
        If fieldentry.Length > 0 Then
            fieldentry = Mid(fieldentry, 1, fieldentry.Length - 1)
        End If

        ExecuteQuery("Update Messages set SQLDAta =" & ToSqLTextOLE(fieldentry, "String") & " where description=" & ToSqLTextOLE(Me.lstOptions.Text, "String"), dcAdmissions, False)
        tbl = GetDatabaseTable("Select * from Messages where Description=" & ToSqLTextOLE(Me.lstOptions.Text, "String"), dcAdmissions)
        If tbl.Rows.Count > 0 Then
            Me.MessageData = tbl.rows(0)
        End If
        If MessageData.Item("SQLData") > "" Then
            tabledata = GetDatabaseTable("Select " & MessageData.Item("SQLData") & " FROM  (aspnet_Membership INNER JOIN aspnet_Children ON aspnet_Membership.UserId = aspnet_Children.UserID) inner join aspnet_Users on aspnet_Membership.UserId=aspnet_Users.userid where aspnet_Children.candidateid=" & _
                                    ToSqLTextOLE(currentapplicant, "Integer"), dcAdmissions)
            Me.txtSelected.Text = ""
            ' Columns come back in the order of the select list, so column i belongs to the i-th
            ' checked field recorded above.
            For index = 0 To tabledata.Columns.Count - 1
                SelectedFields(index).SQLName = tabledata.Columns.Item(index).ColumnName.ToString
                Me.txtSelected.Text = Me.txtSelected.Text & SelectedFields(CInt(index)).FieldName & " = " & SelectedFields(index).SQLName & vbCrLf
            Next
        End If
    End Sub


    Private Sub chkEmailFields_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEmailFields.SelectedIndexChanged

    End Sub

    Private Sub chkEmailFields_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chkEmailFields.MouseUp

    End Sub

    Private Sub txtMessage_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMessage.TextChanged

    End Sub
End Class
