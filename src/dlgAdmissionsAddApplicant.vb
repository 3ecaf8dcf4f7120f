''' <summary>
''' Collects a parent's and a child's details and, on OK, saves them to the admissions database as
''' three linked rows: a user row, a membership row holding the parent's contact details, and a
''' child row holding the child's details and address. Control passes through nested checks in
''' order: parent fields, then child fields, then the application ID lookup. Any failure shows a
''' message and leaves the dialog open. The user row is inserted first and read back by its username
''' to get its ID, which links the other two rows. The new child's CandidateID is then stored in CID
''' before the dialog closes with OK.
''' </summary>
Public Class dlgAdmissionsAddApplicant
    ''' <summary>
    ''' Only the success path of OK sets this, so after Cancel or a failed check it keeps its
    ''' earlier value, which is 0 if it was never set.
    ''' </summary>
    Public CID As Integer

    ''' <summary>
    ''' A field counts as filled when its text compares greater than the empty string, so any text,
    ''' even spaces, passes. The parent needs at least one of the home, mobile or work numbers; the
    ''' child's middle names, county, town and additional info are optional.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Dim curAppId As Guid
        Dim username As String

        'check parent details filled in
        If txtPFirstname.Text > "" And txtPLastname.Text > "" And txtCPostcode.Text > "" And txtEmail.Text > "" And txtCAddress.Text > "" And (txtMobile.Text > "" Or txtWork.Text > "" Or txtHome.Text > "") Then

            'Check child details filled in
            If txtAFirstname.Text > "" And txtALastname.Text > "" And txtDOB.Text > "" Then
                'Find AppId
                curAppId = Database.LookUpInfo("Select ApplicationID from aspnet_Applications", 0, 0, Database.dcAdmissions)

                'Make their usename
                If Not curAppId.Equals(Guid.Empty) Then
                    ' The parent's names are joined with the date and time parts, none
                    ' zero-padded. For example, Ann Lee at 9:05:07 on 3 March gives
                    ' "AnnLee33T957". The same string is used in the insert and in the lookup that
                    ' follows, so both must stay in step.
                    username = txtPFirstname.Text & txtPLastname.Text & Now.Day & Now.Month & "T" & Now.Hour & Now.Minute & Now.Second
                    'create
                    Database.ExecuteQuery("Insert into aspnet_Users " _
                                        & "(ApplicationId,UserName,LoweredUserName,IsAnonymous,LastActivityDate,ConfirmTicked) " _
                                        & "Values(" & Database.ToSqLTextOLE(curAppId.ToString, "String") & "," _
                                        & Database.ToSqLTextOLE(username, "String") & "," _
                                        & Database.ToSqLTextOLE(StrConv(username, VbStrConv.Lowercase), "String") & "," _
                                        & "0," & Database.ToSqLTextOLE(Now.Date, "Date") & ",0)", Database.dcAdmissions, True)

                    'GetUserID
                    Dim curUserId As Guid
                    ' The new user's ID is found again by the username just inserted, because the
                    ' insert call returns no ID. This ID is the key that the membership and child
                    ' rows below are linked by.
                    curUserId = Database.LookUpInfo("Select userid from aspnet_users where username= " & Database.ToSqLTextOLE(username, "String"), 0, 0, Database.dcAdmissions)

                    ' An empty Guid is taken to mean the user row was not found. Returning here
                    ' skips the membership and child inserts.
                    If curUserId.Equals(Guid.Empty) Then
                        MsgBox("Failed to create USER")
                        Exit Sub
                    End If

                    ' create membership
                    Database.ExecuteQuery("Insert into aspnet_Membership " _
                                           & "(ApplicationId,UserID,Password,PasswordFormat,PasswordSalt,Email,LoweredEmail,IsApproved,IsLockedOut,CreateDate,LastLoginDate,LastPasswordChangedDate,LastLockoutDate,FailedPasswordAttemptCount,FailedPasswordAttemptWindowStart,FailedPasswordAnswerAttemptCount,FailedPasswordAnswerAttemptWindowStart,Title,Firstname,Lastname,Homephone,Mobilephone,Workphone,ConfirmTicked) " _
                                           & "Values(" & Database.ToSqLTextOLE(curAppId.ToString, "String") & "," _
                                           & Database.ToSqLTextOLE(curUserId.ToString, "String") & "," _
                                           & "1,1,1," _
                                           & Database.ToSqLTextOLE(txtEmail.Text, "String") & "," _
                                           & Database.ToSqLTextOLE(StrConv(txtEmail.Text, VbStrConv.Lowercase), "String") & "," _
                                           & "1,0," & Database.ToSqLTextOLE(Now.Date, "Date") & "," _
                                           & Database.ToSqLTextOLE(Now.Date, "Date") & "," _
                                           & Database.ToSqLTextOLE(Now.Date, "Date") & "," _
                                           & Database.ToSqLTextOLE(Now.Date, "Date") & ",0," _
                                           & Database.ToSqLTextOLE(Now.Date, "Date") & ",0," _
                                           & Database.ToSqLTextOLE(Now.Date, "Date") & "," _
                                           & Database.ToSqLTextOLE(txtPTitle.Text, "String") & "," _
                                           & Database.ToSqLTextOLE(txtPFirstname.Text, "String") & "," _
                                           & Database.ToSqLTextOLE(txtPLastname.Text, "String") & "," _
                                           & Database.ToSqLTextOLE(txtHome.Text, "String") & "," _
                                           & Database.ToSqLTextOLE(txtMobile.Text, "String") & "," _
                                           & Database.ToSqLTextOLE(txtWork.Text, "String") & "," _
                                           & "1)", Database.dcAdmissions, True)

                    'Insert Child
                    Database.ExecuteQuery("Insert into aspnet_Children " _
                                           & "(UserID,Firstname,Middlenames,Lastname,Gender,DOB,AdditionalInfo,AddressRoad,AddressTown,AddressCounty,AddressPostcode,AppActive) " _
                                           & "Values(" & Database.ToSqLTextOLE(curUserId.ToString, "String") & "," _
                                           & Database.ToSqLTextOLE(txtAFirstname.Text, "String") & "," _
                                           & Database.ToSqLTextOLE(txtAMiddlenames.Text, "String") & "," _
                                           & Database.ToSqLTextOLE(txtALastname.Text, "String") & "," _
                                           & Database.ToSqLTextOLE(IIf(rbMale.Checked, "M", "F"), "String") & "," _
                                           & Database.ToSqLTextOLE(txtDOB.Text, "Date") & "," _
                                           & Database.ToSqLTextOLE(txtAdditionalInfo.Text, "String") & "," _
                                           & Database.ToSqLTextOLE(txtCAddress.Text, "String") & "," _
                                           & Database.ToSqLTextOLE(txtCTown.Text, "String") & "," _
                                           & Database.ToSqLTextOLE(txtCCounty.Text, "String") & "," _
                                           & Database.ToSqLTextOLE(txtCPostcode.Text, "String") & "," _
                                           & "1)", Database.dcAdmissions, True)

                    ' The child row was just inserted under this user's ID, so this lookup finds
                    ' the CandidateID the database gave it.
                    CID = Database.LookUpInfo("Select CandidateID from aspnet_children where userid = " & Database.ToSqLTextOLE(curUserId.ToString, "String"), 0, 0, Database.dcAdmissions)

                Else
                    ' Nothing has been written at this point, because the application ID lookup
                    ' comes before any insert.
                    MsgBox("Failed to find AppID")
                    Exit Sub
                End If
            Else
                ' No rows have been written yet. Exiting keeps the dialog and its entries open for
                ' correction.
                MsgBox("Child Details Incomplete")
                Exit Sub
            End If
        Else
            ' This check runs before the child check, so a form missing both shows only this
            ' message.
            MsgBox("Parent Details Incomplete")
            Exit Sub
        End If

        ' Setting DialogResult before closing is what makes the caller's ShowDialog return OK, and
        ' OK is reached only after all three inserts and the CID lookup.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Cancel writes nothing to the database and leaves CID as it was.
    ''' </summary>
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
