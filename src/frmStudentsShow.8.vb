' Event handlers for one student's record form that edit three areas: FSM periods, sibling links
' and HP comments. Each handler writes straight to the school database through dcSchool.
' Afterwards it rebuilds currentstudent from Studcode and refills the affected grid or list, so
' the form shows what was saved. The FSM finish and remove actions first work out an email
' password and tell the data manager, if one is set, before they change any rows. Sibling
' candidates come from clbSiblings, which has a parallel lSiblings list that holds the student
' code for each item index.
Imports System.Data
Partial Public Class frmStudentsShow
    Inherits SAForm

    ''' <summary>
    ''' Finishes every open FSM period (finish date null or empty) for this student, using the date
    ''' chosen on frmMenu as the finish date, then refills the FSM grid.
    ''' </summary>
    Private Sub butFinishFSM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butFinishFSM.Click
        ' FindRecords is compared with zero, so a result of zero means no open period exists and
        ' nothing is changed.
        If FindRecords("Select * from fsm where studcode='" & Replace(Studcode, "'", "''") & "' AND (Finishdate is null or finishdate='') ", dcSchool) = 0 Then
            MsgBox("This student currently has no active FSM period", MsgBoxStyle.Information, "Invalid Action")
        Else
            Dim epf As New dlgPasswordEntry
            Dim dataman As String
            ' The stored password is looked up by the Windows login and domain. Appending "" turns
            ' a missing or null result into an empty string so that the > "" test below works.
            emailpassword = LookUpInfo("Select emailpassword from staff where Login='" & Replace(Environment.UserName, "'", "''") & "' AND domain='" & Replace(Environment.UserDomainName, "'", "''") & "'", 0, 0, dcSchool) & ""
            If emailpassword > "" Then
                emailpassword = DecodeEmail(emailpassword)
            Else
                ' Only asked for when no stored password exists. If the dialog is cancelled,
                ' emailpassword stays empty and the email below is still attempted with it.
                epf.ShowDialog(Me)
                If epf.DialogResult = Windows.Forms.DialogResult.OK Then
                    emailpassword = epf.txtpassword.Text
                End If
            End If
            dataman = LookUpInfo("Select DataManager from currentschool", 0, 0, dcSchool) & ""
            ' The email is skipped when currentschool has no DataManager, but the FSM update below
            ' still runs.
            If dataman > "" Then
                ' The sender is the signed-in staff member's email address. The body names the
                ' student as "forename middlenames surname of registrationgroup" followed by the
                ' frmMenu date.
                SendEmail(LookUpInfo("Select email from staff where [Login] = " & ToSqLTextOLE(stfflogincode, "String"), 0, 0, dcSchool), dataman, "", "", "FSM Completed", "FSM period completed for " & LookUpInfo("Select forename & ' ' & middlenames & ' ' & surname & ' of ' & registrationgroup from students where studcode = " & ToSqLTextOLE(Studcode, "string"), 0, 0, dcSchool) & " dated " & frmMenu.calDate.Value, "", emailpassword, True)
            End If
            ' Uses the same open-period condition as the check above, so a student with two open
            ' rows has both closed with the same date.
            ExecuteQuery("Update  FSM set finishdate = " & ToSqLTextOLE(frmMenu.calDate.Value, "Date") & " where  studcode='" & Replace(Studcode, "'", "''") & "' AND (Finishdate is null or finishdate='') ", dcSchool, False)
            ' A new Student is built after the write so that FillFSM works from the changed data
            ' rather than the object loaded earlier.
            currentstudent = New Student(Studcode)
            Call FillFSM(currentstudent)
        End If
    End Sub

    ''' <summary>
    ''' Deletes the FSM row selected in dgvFSM after a Yes/No prompt whose default button is No,
    ''' emailing the data manager first when one is set.
    ''' </summary>
    Private Sub butFSMRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butFSMRemove.Click
        Dim dataman As String
        If dgvFSM.CurrentRow IsNot Nothing AndAlso dgvFSM.CurrentRow.Index >= 0 Then
            ' The Startdate cell is passed through DateValue and shown as dd-MMM-yyyy, so 2 March
            ' 2024 reads as 02-Mar-2024.
            If MsgBox("Are you sure you want to delete the FSM period starting " & Format(DateValue(dgvFSM.CurrentRow.Cells("Startdate").Value), "dd-MMM-yyyy") & "?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Critical, "Warning") = MsgBoxResult.Yes Then
                Dim epf As New dlgPasswordEntry
                emailpassword = LookUpInfo("Select emailpassword from staff where Login='" & Replace(Environment.UserName, "'", "''") & "' AND domain='" & Replace(Environment.UserDomainName, "'", "''") & "'", 0, 0, dcSchool) & ""
                If emailpassword > "" Then
                    emailpassword = DecodeEmail(emailpassword)
                Else
                    epf.ShowDialog(Me)
                    If epf.DialogResult = Windows.Forms.DialogResult.OK Then
                        emailpassword = epf.txtpassword.Text
                    End If
                End If
                dataman = LookUpInfo("Select DataManager from currentschool", 0, 0, dcSchool) & ""
                If dataman > "" Then
                    ' The start date is read from the grid row here, before FillFSM rebuilds the
                    ' grid below.
                    SendEmail(LookUpInfo("Select email from staff where [Login] = " & ToSqLTextOLE(stfflogincode, "String"), 0, 0, dcSchool), dataman, "", "", "FSM Record Removed", "FSM period removed  for " & LookUpInfo("Select forename & ' ' & middlenames & ' ' & surname & ' of ' & registrationgroup from students where studcode = " & ToSqLTextOLE(Studcode, "string"), 0, 0, dcSchool) & " dated from " & Format(DateValue(dgvFSM.CurrentRow.Cells("Startdate").Value), "dd-MMM-yyyy"), "", emailpassword, True)
                End If
                ' The delete is keyed only on the row's FSMID cell, not on the student code.
                ExecuteQuery("Delete  from FSM where fsmid=" & dgvFSM.CurrentRow.Cells("FSMID").Value, dcSchool, False)
                currentstudent = New Student(Studcode)
                Call FillFSM(currentstudent)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Saves an edited StartDate or FinishDate cell at once. The grid column name is used as the
    ''' database field name.
    ''' </summary>
    Private Sub dgvFSM_CellValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvFSM.CellValidated
        ' VB's And and Or evaluate both sides. Any other column, or text that IsDate rejects, is
        ' ignored without writing anything.
        If IsDate(dgvFSM.Rows(e.RowIndex).Cells(e.ColumnIndex).Value & "") And (dgvFSM.Columns(e.ColumnIndex).Name = "StartDate" Or dgvFSM.Columns(e.ColumnIndex).Name = "FinishDate") Then
            ExecuteQuery("update fsm set " & dgvFSM.Columns(e.ColumnIndex).Name & " = " & ToSqLTextOLE(dgvFSM.Rows(e.RowIndex).Cells(e.ColumnIndex).Value, "Date") & " WHERE FSMID= " & dgvFSM.Rows(e.RowIndex).Cells("FSMID").Value, dcSchool, False)
            ' Rebuilds currentstudent but does not refill the grid, so the edited cell stays as
            ' typed.
            currentstudent = New Student(Studcode)
        End If
    End Sub

    Private Sub butSiblingsShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butSiblingsShow.Click
        Me.gbSiblingsPossible.Visible = True
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        gbSiblingsPossible.Visible = False
    End Sub

    Private Sub chkSiblingLimit_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSiblingLimit.CheckedChanged
        ' Lists current students who are neither this student nor already linked to it in either
        ' column of siblings. When chkSiblingLimit is ticked, the list is narrowed to the same
        ' surname. Each item shows only the first letter of the middle names, so Sam, Lee, Hart in
        ' 7B becomes "Sam L Hart (7B)". A null middlename gives a single space.
        FillListControlwithStringID(clbSiblings, "Select studcode, forename + iif( middlenames is null  , ' '  ,' ' + mid(middlenames,1,1)+' '  ) + surname + ' (' + registrationgroup +')' from students where currentstudent=true and studcode not in (Select studcode1 from siblings where studcode2= " & ToSqLTextOLE(Studcode, "String") & ") and studcode not in (Select studcode2 from siblings where studcode1= " & ToSqLTextOLE(Studcode, "String") & ") and not studcode = " & ToSqLTextOLE(Studcode, "String") & " " & IIf(chkSiblingLimit.Checked, " and surname = " & ToSqLTextOLE(LookUpInfo("Select surname from students where studcode = " & ToSqLTextOLE(Studcode, "string"), 0, 0, dcSchool), "String"), "") & " order by registrationgroup, surname, forename", dcSchool, 1, lSiblings, New String() {})
    End Sub

    ''' <summary>
    ''' For each ticked candidate, this joins the candidate's sibling group and the current
    ''' student's group into one fully linked group. A pair counts as linked whichever column holds
    ''' each code, and a row is inserted only when neither order exists yet.
    ''' </summary>
    Private Sub butAddSiblings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butAddSiblings.Click
        Dim dt, dt2 As DataTable
        Dim dr, dr2 As DataRow
        ' The index i is used for both clbSiblings and lSiblings, so the two lists must stay in
        ' the same order.
        For i = 0 To clbSiblings.Items.Count - 1
            If clbSiblings.GetItemChecked(i) Then
                ' First pass: links the current student to each existing sibling of the candidate.
                dt = GetDatabaseTable("Select * from siblings where studcode2=" & ToSqLTextOLE(lSiblings.Item(i), "String") & " or studcode1=" & ToSqLTextOLE(lSiblings.Item(i), "String"), dcSchool)
                If dt.Rows.Count > 0 Then
                    For Each dr In dt.Rows
                        ' Whichever column holds the candidate, the other column is the sibling. A
                        ' row that points back at the current student is skipped.
                        If dr("studcode1") = lSiblings.Item(i) Then
                            If dr("studcode2") <> Studcode AndAlso FindRecords("select * from siblings where (studcode1=" & ToSqLTextOLE(Studcode, "String") & " AND studcode2=" & ToSqLTextOLE(dr("studcode2"), "String") & ") or (studcode2=" & ToSqLTextOLE(Studcode, "String") & " AND studcode1=" & ToSqLTextOLE(dr("studcode2"), "String") & ")", dcSchool) = 0 Then
                                ExecuteQuery("Insert into siblings (studcode2, studcode1) values ( " & ToSqLTextOLE(dr("studcode2"), "String") & "," & ToSqLTextOLE(Studcode, "String") & ")", dcSchool, False)
                            End If
                        Else
                            If dr("studcode1") <> Studcode AndAlso FindRecords("select * from siblings where (studcode1=" & ToSqLTextOLE(Studcode, "String") & " AND studcode2=" & ToSqLTextOLE(dr("studcode1"), "String") & ") or (studcode2=" & ToSqLTextOLE(Studcode, "String") & " AND studcode1=" & ToSqLTextOLE(dr("studcode1"), "String") & ")", dcSchool) = 0 Then
                                ExecuteQuery("Insert into siblings (studcode1, studcode2) values ( " & ToSqLTextOLE(Studcode, "String") & "," & ToSqLTextOLE(dr("studcode1"), "String") & ")", dcSchool, False)
                            End If
                        End If

                    Next
                End If
                ' The direct link between the current student and the candidate is added after
                ' their groups have been joined.
                If FindRecords("select * from siblings where (studcode1=" & ToSqLTextOLE(Studcode, "String") & " AND studcode2=" & ToSqLTextOLE(lSiblings.Item(i), "String") & ") or (studcode2=" & ToSqLTextOLE(Studcode, "String") & " AND studcode1=" & ToSqLTextOLE(lSiblings.Item(i), "String") & ")", dcSchool) = 0 Then
                    ExecuteQuery("Insert into siblings (studcode1, studcode2) values ( " & ToSqLTextOLE(Studcode, "String") & "," & ToSqLTextOLE(lSiblings.Item(i), "String") & ")", dcSchool, False)
                End If
                ' Second pass: reads the current student's links again, now including those just
                ' added, and links the candidate to each of them. Example: A is current, B is the
                ' candidate, and the row (B,C) exists. Pass one adds (A,C) and then (A,B). Pass
                ' two skips (A,B) because it points at B, and skips C because B–C already exists.
                dt2 = GetDatabaseTable("Select * from siblings where studcode2=" & ToSqLTextOLE(Studcode, "String") & " or studcode1=" & ToSqLTextOLE(Studcode, "String"), dcSchool)
                If dt2.Rows.Count > 0 Then
                    For Each dr2 In dt2.Rows
                        If dr2("studcode1") = Studcode Then
                            ' Skips the candidate itself so it is never linked to itself.
                            If dr2("studcode2") <> lSiblings.Item(i) Then
                                If FindRecords("select * from siblings where (studcode1=" & ToSqLTextOLE(lSiblings.Item(i), "String") & " AND studcode2=" & ToSqLTextOLE(dr2("studcode2"), "String") & ") or (studcode2=" & ToSqLTextOLE(lSiblings.Item(i), "String") & " AND studcode1=" & ToSqLTextOLE(dr2("studcode2"), "String") & ")", dcSchool) = 0 Then
                                    ExecuteQuery("Insert into siblings (studcode2, studcode1) values ( " & ToSqLTextOLE(dr2("studcode2"), "String") & "," & ToSqLTextOLE(lSiblings.Item(i), "String") & ")", dcSchool, False)
                                End If
                            End If
                        Else
                            If dr2("studcode1") <> lSiblings.Item(i) Then
                                If FindRecords("select * from siblings where (studcode1=" & ToSqLTextOLE(lSiblings.Item(i), "String") & " AND studcode2=" & ToSqLTextOLE(dr2("studcode1"), "String") & ") or (studcode2=" & ToSqLTextOLE(lSiblings.Item(i), "String") & " AND studcode1=" & ToSqLTextOLE(dr2("studcode1"), "String") & ")", dcSchool) = 0 Then
                                    ExecuteQuery("Insert into siblings (studcode2, studcode1) values ( " & ToSqLTextOLE(dr2("studcode1"), "String") & "," & ToSqLTextOLE(lSiblings.Item(i), "String") & ")", dcSchool, False)
                                End If
                            End If
                        End If
                    Next
                End If
            End If
        Next
        ' Refills only when something was ticked. When nothing was ticked, the loop above has not
        ' changed the database.
        If clbSiblings.CheckedItems.Count > 0 Then
            currentstudent = New Student(Studcode)
            Call FillSiblings(currentstudent)
        End If
    End Sub

    ''' <summary>
    ''' Removes the selected sibling from the current student's whole group, not just the one link
    ''' shown.
    ''' </summary>
    Private Sub butSiblingRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butSiblingRemove.Click
        Dim dt As DataTable
        Dim sib As String
        If dgvSiblings IsNot Nothing Then
            If dgvSiblings.CurrentRow IsNot Nothing AndAlso dgvSiblings.CurrentRow.Index >= 0 Then
                If MsgBox("Are you sure you want to remove " & dgvSiblings.CurrentRow.Cells("Fullname").Value & " as a sibling", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Critical) = MsgBoxResult.Yes Then
                    dt = GetDatabaseTable("Select * from siblings where siblingsid = " & dgvSiblings.CurrentRow.Cells("Siblingsid").Value, dcSchool)
                    If dt.Rows.Count > 0 Then
                        ' The selected row may hold the current student in either column, so the
                        ' other column gives the sibling to detach.
                        If Studcode = dt.Rows(0)("studcode1") Then
                            sib = dt.Rows(0)("studcode2")
                        Else
                            sib = dt.Rows(0)("studcode1")
                        End If
                        ' Deletes every link between sib and anyone linked to the current student,
                        ' in either column order. The subquery does not return the current
                        ' student's own code, so the direct link survives this statement.
                        ExecuteQuery("Delete from siblings where (studcode1 in (select studcode1 from siblings where studcode2 = " & ToSqLTextOLE(Studcode, "String") & " union  select studcode2 from siblings where studcode1 = " & ToSqLTextOLE(Studcode, "String") & ") and studcode2 = " & ToSqLTextOLE(sib, "string") & ") or (studcode2 in (select studcode1 from siblings where studcode2 = " & ToSqLTextOLE(Studcode, "String") & " union  select studcode2 from siblings where studcode1 = " & ToSqLTextOLE(Studcode, "String") & ") and studcode1 = " & ToSqLTextOLE(sib, "string") & ")", dcSchool, False)
                        ' Removes the direct link between the current student and sib.
                        ExecuteQuery("Delete from siblings where (studcode1 = " & ToSqLTextOLE(Studcode, "string") & " and studcode2 = " & ToSqLTextOLE(sib, "string") & ") or (studcode1 = " & ToSqLTextOLE(sib, "string") & " and studcode2 = " & ToSqLTextOLE(Studcode, "string") & ")", dcSchool, False)
                        currentstudent = New Student(Studcode)
                        Call FillSiblings(currentstudent)
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub Label4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label4.Click

    End Sub

    Private Sub tabAddress_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tabAddress.Click

    End Sub

    Private Sub Label73_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label73.Click

    End Sub

    Private Sub tabHP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tabHP.Click

    End Sub

    Private Sub txtComment_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtComment.TextChanged
        ' Trimming means that text made only of spaces leaves the add button disabled.
        butHPadd.Enabled = Trim(txtComment.Text) > ""
    End Sub

    ''' <summary>
    ''' Adds a comment row to formfile for the frmMenu date, but only when that date is in
    ''' timetabledates.
    ''' </summary>
    Private Sub butHPadd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butHPadd.Click
        If FindRecords("Select * from timetabledates where schooldate =" & ToSqLTextOLE(frmMenu.calDate.Value, "Date"), dcSchool) > 0 Then
            Dim teacher As String
            ' LookUpInfo with 0, 0 is given a query whose first column is clsscode. It matches the
            ' combo text, for example "Maths (ABC)", against the student's classes in the form
            ' "subject (stffcode)".
            teacher = LookUpInfo("Select classes.clsscode , subject + ' (' + stffcode + ')' from reps inner join  classes on reps.clsscode=classes.clsscode where studcode= " & ToSqLTextOLE(Studcode, "String") & " AND subject + ' (' + stffcode + ')' = " & ToSqLTextOLE(cmbHPSubjects.Text, "String") & " ORDER by subject, stffcode ", 0, 0, dcSchool) & ""
            ' When no class matches, the combo text itself is stored in the clsscode field.
            If teacher = "" Then teacher = cmbHPSubjects.Text
            ' HP is the udHP value only when that control is visible and 0 otherwise. Praise is
            ' always 1 and Period 0. The combo text is also stored as Reason.
            ExecuteQuery("Insert INTO  formfile  (HP, comment, Praise ,FFDate,Period,STUDCode,clsscode,stffcode,Reason) VALues( " & IIf(udHP.Visible, udHP.Value, 0) & "," & ToSqLTextOLE(txtComment.Text, "STring") & " , 1 ," & ToSqLTextOLE(frmMenu.calDate.Value, "DAte") & " ,0 , " & ToSqLTextOLE(Studcode, "String") & "," & ToSqLTextOLE(teacher & "", "String") & "," & ToSqLTextOLE(stffcode, "String") & "," & ToSqLTextOLE(cmbHPSubjects.Text & "", "String") & ")", dcSchool, False)
            ' Clearing the text fires TextChanged, which disables butHPadd again until a new
            ' comment is typed.
            txtComment.Text = ""
            Call FillHPs(Studcode)
        Else
            MsgBox("The date you have selected is not in the current school calendar. Change the date to a valid school day.", , "Out of term time")
        End If
    End Sub

End Class
