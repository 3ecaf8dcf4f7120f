' Lets the logged-in staff member give, list, edit, move and remove detentions for students.
' Choosing a year, then a form group or subject, then a class runs a chain of SelectedIndexChanged
' handlers; each refills the next list and selects its first item, which ends with a checked list
' of students. The current detention type is held as one letter in dettype, set by the type radio
' buttons, and decides how butGive records each checked student. Each change path ends by calling
' PopulateExistingDetentions, and the remove, move and cell-edit handlers depend on the column
' order of the grid it fills.
Imports System.Data.OleDb
Imports System.Data.Sql
Imports System.Data.SqlClient


Public Class frmStaffDetentionsEnter
    ''' <summary>
    ''' Set from the third letter of the checked radio button's name, and used to index dettypelist
    ''' through the string "WLDFS".
    ''' </summary>
    Private dettype As String ' L, W, D, F, S
    ''' <summary>
    ''' Order matches "WLDFS": the InStr position minus one gives the index, so "W" gives 0
    ''' "Warning" and "D" gives 2 "Department Detention".
    ''' </summary>
    Private dettypelist As New List(Of String)
    Private Sub frmStaffDetentionsEnter_HandleDestroyed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.HandleDestroyed
    End Sub

    Private Sub frmStaffEnter_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Lunch is the type used until a type radio button's CheckedChanged handler sets another
        ' letter.
        dettype = "L"
        dettypelist.AddRange(New String() {"Warning", "Lunch Detention", "Department Detention", "Faculty Detention", "School Detention"})

        FillListControl(lstYear, "Select distinct  " & SQLVal("registrationgroup", 0) & " as Y from students where currentstudent = true order by  " & SQLVal("registrationgroup", 0), dcSchool, "Y")

        If lstYear.Items.Count > 0 Then
            lstYear.SelectedIndex = 0    ' Will fire lstyear selectedindexchanged event 
        End If
        dtpDetention.Value = Now.Date
        dtpMoveDate.Value = Now.Date
        dgvDetentions.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.DisplayedCells
        ' The Windows login name serves as the staff code here and when detentions are given, so
        ' only that user's detentions are listed.
        PopulateExistingDetentions(System.Environment.UserName)

    End Sub

    Private Sub lstYear_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstYear.SelectedIndexChanged
        If butForm.Checked Then
            ' In form mode the second list holds the registration groups of the chosen year; in
            ' class mode it holds the subjects of that year's classes.
            FillListControl(lstFilter1, "Select distinct registrationgroup from students where currentstudent = true  and " & SQLVal("registrationgroup", 0) & " = " & lstYear.Text & " order by registrationgroup", dcSchool, "RegistrationGroup")
        Else
            FillListControl(lstFilter1, "Select distinct subject from classes where  " & SQLVal("clsscode", 2) & " = " & lstYear.Text & " ORDER BY Subject", dcSchool, "Subject")
        End If
        If lstFilter1.Items.Count > 0 Then
            ' The class list and student list are hidden so that only the new first selection of
            ' lstFilter1 can refill and reveal them.
            lstFilter2.Visible = False
            clstStudents.Visible = False
            lstFilter1.Visible = True
            lstFilter1.SelectedIndex = 0
        Else
            lstFilter1.Visible = False
        End If
    End Sub


    Private Sub lstFilter1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstFilter1.SelectedIndexChanged
        If butForm.Checked Then
            ' Each item has the form "SURNAME, Forename M  (studcode)", and butGive reads the
            ' student code back from inside the brackets.
            FillListControl(clstStudents, "Select  ucase(surname) + ', ' + forename + ' ' + iif( middlenames is null , '' , left(middlenames ,1)   ) + '  (' + studcode + ')'  as S from students where currentstudent = true  and registrationgroup = '" & Replace(lstFilter1.Text, "'", "''") & "' order by surname,forename,middlenames", dcSchool, "S")
            If clstStudents.Items.Count > 0 Then clstStudents.Visible = True
        Else
            ' Hidden before the refill and shown again only if the chosen subject has classes, so
            ' an empty class list stays out of view.
            lstFilter2.Visible = False
            FillListControl(lstFilter2, "Select Clsscode + ': ' + STFFCODE as D from classes where " & SQLVal("clsscode", 2) & "= " & lstYear.Text & " AND SUbject = '" & Replace(lstFilter1.Text, "'", "''") & "' ORDER BY clsscode", dcSchool, "D")
            If lstFilter2.Items.Count > 0 Then
                lstFilter2.Visible = True
                lstFilter2.SelectedIndex = 0
            End If
        End If
    End Sub

    Private Sub lstFilter2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstFilter2.SelectedIndexChanged
        ' class selected
        FillListControl(clstStudents, "Select  ucase(surname) & ', ' & forename & ' ' & iif( middlenames is null , '' , left(middlenames ,1)   ) & '  (' & students.studcode & ')'  as S from (students inner join reps on students.studcode=reps.studcode) inner join classes on reps.clsscode=classes.clsscode  where currentstudent = true  and reps.clsscode = '" & Replace(Mid(lstFilter2.Text, 1, InStr(lstFilter2.Text, ":") - 1), "'", "''") & "' order by surname,forename,middlenames", dcSchool, "S")
        If clstStudents.Items.Count > 0 Then clstStudents.Visible = True
    End Sub


    ''' <summary>
    ''' Works in two passes. The first pass blocks a duplicate lunch detention on the same date for
    ''' any checked student. The second pass inserts one detention per student, with rules that
    ''' depend on dettype.
    ''' </summary>
    Private Sub butGive_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butGive.Click

        Dim detcode As String = ""
        Dim studcode As String = ""
        Dim studno As Integer
        Dim alreadyhas As String = ""
        Dim success As String = ""
        Dim hasalready As Boolean
        Dim stfcode As String = System.Environment.UserName
        Dim c As Integer

        For Each detcode In clstStudents.CheckedItems
            ' Val reads digits after the opening bracket and stops at the closing one, e.g.
            ' "SMITH, Jo A  (1234)" gives "1234)" and then 1234.
            studcode = Val(Mid(detcode, InStr(detcode, "(") + 1))
            ' The lookup runs for every type, but a match counts only when the chosen type is
            ' lunch.
            If Not (LookUpInfo("Select * from detentions where studcode = '" & studcode & "' AND dategiven = " & ToSqLTextOLE(Format(dtpDetention.Value, "yyyy-MM-dd"), "Date") & " AND Type= " & ToSqLTextOLE(dettype, "String"), 0, 0, dcSchool) Is Nothing) And dettype = "L" Then
                hasalready = True
                alreadyhas = alreadyhas & detcode & vbNewLine
            End If
        Next

        If hasalready Then
            c = MsgBox("The following students already have a lunch detention given on " & Format(dtpDetention.Value, "dddd d MMMM") & ". " & vbNewLine & alreadyhas & "Please choose a later date.")
            ' One clash cancels the whole batch, so no student is given a detention until the date
            ' is changed.
            Exit Sub
        End If

        hasalready = False
        Dim RS As DataTable = GetDatabaseTable("SELECT * FROM Detentions", dcSchool)

        For Each detcode In clstStudents.CheckedItems
            studno = Val(Mid(detcode, InStr(detcode, "(") + 1))
            Select Case dettype
                Case "D", "F"
                    ' check if the sudent in thier classes or are thier head or assistant head if from his department
                    Dim classes As DataTable = GetDatabaseTable(" Select classes.subject  from classes inner join reps on classes.clsscode=reps.clsscode where reps.studcode= " & ToSqLTextOLE(studno, "String") & " AND stffcode= " & ToSqLTextOLE(stfcode, "String"), dcSchool)
                    ' Counts the subjects the current user teaches this student. Zero means
                    ' refusal. One means a head lookup and an email. More means the detention is
                    ' inserted without an email.
                    Select Case classes.Rows.Count
                        Case 0
                            MsgBox(detcode & " does not appear to be in one of your classes. " & IIf(dettype = "D", "Department", "Faculty") & " detention not given. Please choose Warning, Lunch Detention or School Detention")
                        Case 1
                            Dim rsData As DataTable = GetDatabaseTable("Select HeadID from " & IIf(dettype = "D", "departments", "Faculties") & " inner join subjects on " & IIf(dettype = "D", "departments.departmentname=subjects.department", "Faculties.facultyname=subjects.faculty") & " where subject = " & ToSqLTextOLE(classes.Rows(0).Item("Subject"), "String"), dcSchool)
                            ' The head is emailed only when exactly one head is found for the
                            ' subject; the insert below happens either way.
                            If rsData.Rows.Count = 1 Then
                                ' send email
                                Dim strEmailFrom As String = LookUpInfo("select email from staff where login= " & ToSqLTextOLE(stfcode, "String"), 0, 0, dcSchool)
                                Dim strEmailTo As String = LookUpInfo("select email from staff where login= " & ToSqLTextOLE(rsData.Rows(0).Item("HeadID"), "String"), 0, 0, dcSchool)
                                Dim strResult As String = SendEmail(strEmailFrom, strEmailTo, "", "", IIf(dettype = "D", "Department Detention Issued", "Faculty Detention Issued"), "The following student has been given a " & IIf(dettype = "D", "Department Detention", "Faculty Detention") & vbNewLine & vbNewLine & detcode, "", "", True)
                                ' A non-empty result from SendEmail is shown to the user as a
                                ' message.
                                If strResult > "" Then
                                    MsgBox(strResult)
                                End If

                            End If
                            ExecuteQuery("INSERT INTO Detentions (Studcode,Stffcode,DateGiven,Reason,type) VALUES (" & "'" & studno & "','" & Replace(stfcode, "'", "''") & "'," & ToSqLTextOLE(Format(dtpDetention.Value, "yyyy-MM-dd"), "Date") & ",'" & Replace(txtReason.Text, "'", "''") & "'," & ToSqLTextOLE(dettype, "String") & ")", dcSchool, False)
                            success = success & detcode & vbNewLine
                        Case Else
                            ExecuteQuery("INSERT INTO Detentions (Studcode,Stffcode,DateGiven,Reason,type) VALUES (" & "'" & studno & "','" & Replace(stfcode, "'", "''") & "'," & ToSqLTextOLE(Format(dtpDetention.Value, "yyyy-MM-dd"), "Date") & ",'" & Replace(txtReason.Text, "'", "''") & "'," & ToSqLTextOLE(dettype, "String") & ")", dcSchool, False)
                            success = success & detcode & vbNewLine
                    End Select
                Case "L", "W"
                    ExecuteQuery("INSERT INTO Detentions (Studcode,Stffcode,DateGiven,Reason,type) VALUES (" & "'" & studno & "','" & Replace(stfcode, "'", "''") & "'," & ToSqLTextOLE(Format(dtpDetention.Value, "yyyy-MM-dd"), "Date") & ",'" & Replace(txtReason.Text, "'", "''") & "'," & ToSqLTextOLE(dettype, "String") & ")", dcSchool, False)
                    success = success & detcode & vbNewLine
                ' School detentions are neither inserted nor added to the success list.
                Case "S"

            End Select

        Next

        ' Names the type through dettypelist, e.g. "F" is at position 4 in "WLDFS", giving index 3
        ' "Faculty Detention".
        c = MsgBox("The following students have been given a " & dettypelist(InStr("WLDFS", dettype) - 1) & " on " & Format(dtpDetention.Value, "dddd d MMMM") & ". " & vbNewLine & success)

        PopulateExistingDetentions(System.Environment.UserName)

    End Sub

    ''' <summary>
    ''' Grid columns are 0 Form, 1 Name, 2 Given, 3 Reason, 4 Type, 5 Done and 6 detentionsid. The
    ''' other handlers read cells by these positions. The login is upper-cased before it is compared
    ''' with stffcode.
    ''' </summary>
    Private Sub PopulateExistingDetentions(ByVal s As String)
        Dim rs As DataTable = GetDatabaseTable("SELECT students.registrationgroup as Form, Students.forename & ' ' & iif( middlenames is null , '' , left(middlenames ,1)   ) &' ' & Students.surname as Name, detentions.dategiven as Given, Reason,Type,detentions.present as Done ,detentionsid FROM Detentions inner join students on detentions.studcode=students.studcode where (stffcode) = '" & Replace(UCase(s), "'", "''") & "' order by dategiven DESC", dcSchool)
        With Me.dgvDetentions
            If rs.Rows.Count = 0 Then
                .Visible = False
            Else
                .DataSource = rs
                If .Columns.Count = 0 Then Exit Sub ' gets rid of error if returned an empty table
                .Visible = True
                .AutoResizeColumns()
                ' Long reasons wrap inside the row instead of widening the column.
                .Columns(3).CellTemplate.Style.WrapMode = DataGridViewTriState.True
                .Columns(4).Width = 40 'autofit to contents does not work as at 3/11/09
                .Columns(5).Width = 40 ' issues a beep when you move off these cells
                ' The hidden ID column is the key for every delete, move and edit on the grid.
                .Columns(6).Visible = False
            End If
        End With
    End Sub


    Private Sub butForm_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles butForm.CheckedChanged
        ' Switching between form and class mode refills the years, and selecting index 0 reruns
        ' the whole list chain in the new mode.
        FillListControl(lstYear, "Select distinct " & SQLVal("Registrationgroup", 0) & " as Y from students where currentstudent = true order by  " & SQLVal("Registrationgroup", 0), dcSchool, "Y")
        If lstYear.Items.Count > 0 Then lstYear.SelectedIndex = 0
    End Sub

    Private Sub butClass_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles butClass.CheckedChanged
        FillListControl(lstYear, "Select distinct  " & SQLVal("Registrationgroup", 0) & " as Y from students where currentstudent = true order by  " & SQLVal("Registrationgroup", 0), dcSchool, "Y")
        If lstYear.Items.Count > 0 Then lstYear.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Asks for confirmation separately for each selected row, deletes by the ID in hidden column
    ''' 6, then reloads the grid.
    ''' </summary>
    Private Sub butRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butRemove.Click

        Dim Id As Integer
        Dim row As DataGridViewRow
        Dim c As Integer
        Dim CMD As New OleDbCommand

        CMD.CommandType = CommandType.Text
        CMD.Connection = dcSchool
        For Each row In dgvDetentions.SelectedRows
            ' Cell 6 holds detentionsid; cells 1 and 2 give the name and date shown in the prompt.
            Id = row.Cells(6).Value
            c = MsgBox("Are you sure you want to remove " & row.Cells(1).Value & " from detention on " & row.Cells(2).Value, MsgBoxStyle.YesNo)
            If c = vbYes Then
                CMD.CommandText = "DELETE  FROM Detentions WHERE DETentionsID = " & Id
                CMD.ExecuteNonQuery()
            End If
        Next
        PopulateExistingDetentions(System.Environment.UserName)
    End Sub

    ''' <summary>
    ''' Each confirmed selected row gets the date from dtpMoveDate, and the grid is reloaded
    ''' afterwards so the DESC date order is kept.
    ''' </summary>
    Private Sub butMoveDate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butMoveDate.Click

        Dim Id As Integer
        Dim row As DataGridViewRow
        Dim c As Integer
        Dim CMD As New SqlCommand
        For Each row In dgvDetentions.SelectedRows
            Id = row.Cells(6).Value
            c = MsgBox("Are you sure you want to move " & row.Cells(1).Value & " from detention on " & row.Cells(2).Value & " to " & Format(dtpMoveDate.Value, "dddd d MMMM yyyy"), MsgBoxStyle.YesNo)
            If c = vbYes Then
                ExecuteQuery("UPDATE Detentions SET Dategiven = " & ToSqLTextOLE(Format(dtpMoveDate.Value, "yyyy-MM-dd"), "Date") & "  WHERE DETentionsID = " & Id, dcSchool, False)
            End If
        Next
        PopulateExistingDetentions(System.Environment.UserName)
    End Sub

    Private Sub dgvDetentions_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvDetentions.CellValueChanged
        ' columns 3, 4 , 5  can be edited  Reason, Type, Present (Complete)
        Select Case e.ColumnIndex
            Case 3
                ExecuteQuery("Update Detentions set reason = " & ToSqLTextOLE(dgvDetentions.Rows(e.RowIndex).Cells(3).Value, "String") & " WHERE Detentionsid= " & ToSqLTextOLE(dgvDetentions.Rows(e.RowIndex).Cells(6).Value, "Number"), dcSchool, False)
            Case 4
                ' The length check is needed because InStr also accepts substrings: "LD" is found
                ' at position 2 but is two letters long, so it is rejected.
                If InStr("WLDFS", dgvDetentions.Rows(e.RowIndex).Cells(4).Value) > 0 And Len(dgvDetentions.Rows(e.RowIndex).Cells(4).Value) = 1 Then
                    ExecuteQuery("Update Detentions set Type = " & ToSqLTextOLE(dgvDetentions.Rows(e.RowIndex).Cells(4).Value, "String") & " WHERE Detentionsid= " & ToSqLTextOLE(dgvDetentions.Rows(e.RowIndex).Cells(6).Value, "Number"), dcSchool, False)
                Else
                    ' Writing the stored type back into the cell raises CellValueChanged again,
                    ' and that valid value is simply saved again.
                    dgvDetentions.Rows(e.RowIndex).Cells(4).Value = LookUpInfo("select Type from detentions  WHERE Detentionsid= " & ToSqLTextOLE(dgvDetentions.Rows(e.RowIndex).Cells(6).Value, "Number"), 0, 0, dcSchool)
                    MsgBox("Invalid Type! Returning to original type", , "Data Entry Error")

                End If

            Case 5
                ' The checkbox's Boolean value is written as 1 or 0.
                ExecuteQuery("Update Detentions set Present = " & IIf(dgvDetentions.Rows(e.RowIndex).Cells(5).Value, "1", "0") & " WHERE Detentionsid= " & ToSqLTextOLE(dgvDetentions.Rows(e.RowIndex).Cells(6).Value, "Number"), dcSchool, False)

        End Select

    End Sub

    Private Sub rbWarning_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbLunch.CheckedChanged, rbWarning.CheckedChanged, rbDepartment.CheckedChanged, rbFaculty.CheckedChanged, rbSchool.CheckedChanged
        ' For example, "rbLunch" gives "L" and "rbDepartment" gives "D", so every radio button
        ' name must keep its type letter in third place.
        dettype = Mid(sender.name, 3, 1)
    End Sub

End Class
