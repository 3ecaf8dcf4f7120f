' Writes edits made on this setup form straight back to the school database through ExecuteQuery
' on dcSchool, building the SQL text with ToSqLTextOLE. A grid cell edit updates one column of the
' matching row in a table named after the grid without its "dgv" prefix. Timetable AM/PM
' checkboxes insert or delete TimetableDates rows. Each school-details text box names its database
' column in its Tag, so the same column mapping serves both the per-field save on validation and
' the bulk Save button.
Partial Public Class frmSetupBasics
    Inherits SAForm

    ''' <summary>
    ''' The table name comes from Mid(sender.name, 4), so "dgvTerms" gives "Terms". The key column
    ''' is that name plus "ID", read from the row's first cell. For example, editing StartDate on
    ''' the row whose first cell is 5 runs "Update Terms SET StartDate = &lt;date&gt; WHERE
    ''' TermsID=5".
    ''' </summary>
    Private Sub dgvDays_CellValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvDays.CellValidated, dgvTerms.CellValidated, dgvWeeks.CellValidated
        Dim Update As String
        Dim strFields As New List(Of String)
        Dim strDateFields As New List(Of String)
        Dim strIntFields As New List(Of String)
        Dim strBoolFields As New List(Of String)
        ' Each case fills the lists that decide which columns may be written and how ToSqLTextOLE
        ' formats them. A sender name matching no case leaves every list empty, so no update runs.
        Select Case sender.name
            Case "dgvTimetableDates"
                strDateFields.AddRange(New String() {"SchoolDate"})
                strFields.AddRange(New String() {"Day", "Week"})
                strBoolFields.AddRange(New String() {"AMSession", "PMSession"})
            Case "dgvTerms"
                strDateFields.AddRange(New String() {"StartDate", "FinishDate", "AttStart", "AttFinish", "ExcStart", "ExcFinish", "LAStart", "LAFinish"})
                strFields.AddRange(New String() {"StartWeek", "Term"})
            Case "dgvWeeks"
                strFields.AddRange(New String() {"WeekCode", "WeekOrder"})
        End Select
        ' The grid column's Name is spliced into the SET clause, so it must equal the database
        ' column name.
        Update = CType(sender, DataGridView).Columns(e.ColumnIndex).Name
        ' Any failing query is reported in a message box and not re-raised. The grid keeps the
        ' edited value even when the database was not changed.
        Try
            If strDateFields.Contains(Update) Then
                ExecuteQuery("Update " & Mid(sender.name, 4) & " SET " & Update & " = " &
                       ToSqLTextOLE(CType(sender, DataGridView).Rows(e.RowIndex).Cells(e.ColumnIndex).Value, "Date") &
                       " WHERE " & Mid(sender.name, 4) & "ID=" & CType(sender, DataGridView).Rows(e.RowIndex).Cells(0).Value,
                    dcSchool, False)
            End If
            If strFields.Contains(Update) Then
                ExecuteQuery("Update " & Mid(sender.name, 4) & " SET " & Update & " = " &
                       ToSqLTextOLE(CType(sender, DataGridView).Rows(e.RowIndex).Cells(e.ColumnIndex).Value, "String") &
                       " WHERE " & Mid(sender.name, 4) & "ID=" & CType(sender, DataGridView).Rows(e.RowIndex).Cells(0).Value,
                    dcSchool, False)
            End If
            If strBoolFields.Contains(Update) Then
                ExecuteQuery("Update " & Mid(sender.name, 4) & " SET " & Update & " = " &
                       ToSqLTextOLE(CType(sender, DataGridView).Rows(e.RowIndex).Cells(e.ColumnIndex).Value, "Boolean") &
                       " WHERE " & Mid(sender.name, 4) & "ID=" & CType(sender, DataGridView).Rows(e.RowIndex).Cells(0).Value,
                    dcSchool, False)
            End If
            If strIntFields.Contains(Update) Then
                ExecuteQuery("Update " & Mid(sender.name, 4) & " SET " & Update & " = " &
                       ToSqLTextOLE(CType(sender, DataGridView).Rows(e.RowIndex).Cells(e.ColumnIndex).Value, "Integer") &
                       " WHERE " & Mid(sender.name, 4) & "ID=" & CType(sender, DataGridView).Rows(e.RowIndex).Cells(0).Value,
                    dcSchool, False)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub dgvTerms_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvTerms.CellContentClick

    End Sub

    ''' <summary>
    ''' Builds a single UPDATE for CurrentSchool. txtSchool1 to txtSchool9 each append ",
    ''' &lt;Tag&gt; = &lt;text&gt;" after the Schoolnumber and LEA assignments.
    ''' </summary>
    Private Sub butSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butSave.Click
        Dim strSQL As String = ""
        For i As Integer = 1 To 9
            strSQL = strSQL & " , " & gbSchool.Controls("txtSchool" & CStr(i)).Tag & " = " & ToSqLTextOLE(gbSchool.Controls("txtSchool" & CStr(i)).Text, "String")
        Next
        ' If either combo text is not numeric, both columns fall back together. For example,
        ' school "1234" with LA "abc" still stores 9999 and 999.
        If Not IsNumeric(cmbSchool.Text) Or Not IsNumeric(cmbLA.Text) Then
            ExecuteQuery("Update Currentschool set Schoolnumber=" & ToSqLTextOLE(9999, "integer") & ",LEA=" & ToSqLTextOLE(999, "integer") & strSQL, dcSchool, False)
        Else
            ExecuteQuery("Update Currentschool set Schoolnumber=" & ToSqLTextOLE(cmbSchool.Text, "integer") & ",LEA=" & ToSqLTextOLE(cmbLA.Text, "integer") & strSQL, dcSchool, False)
        End If
    End Sub

    Private Sub tbBasics_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbBasics.Click

    End Sub

    Private Sub dgvTimetableDates_CellValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvTimetableDates.CellValidated

        ' Only the AM and PM columns are acted on, and only when the row's SchoolDate holds a real
        ' date.
        If (dgvTimetableDates.Columns(e.ColumnIndex).Name = "PM" Or dgvTimetableDates.Columns(e.ColumnIndex).Name = "AM") AndAlso IsDate(dgvTimetableDates.Rows(e.RowIndex).Cells("SchoolDate").Value) Then
            ' The cell value is used as the checkbox state. Checked adds a TimetableDates row for
            ' that date with the column name ("AM" or "PM") as Sessions, and unchecked deletes
            ' that row.
            If dgvTimetableDates.Rows(e.RowIndex).Cells(e.ColumnIndex).Value Then
                ' The FindRecords count check stops a second identical date/session row being
                ' inserted when an already-checked cell is validated again.
                If FindRecords("Select * from TimetableDates where Schooldate = " & ToSqLTextOLE(dgvTimetableDates.Rows(e.RowIndex).Cells("SchoolDate").Value, "DAte") & " AND Sessions=" & ToSqLTextOLE(dgvTimetableDates.Columns(e.ColumnIndex).Name, "String"), dcSchool) = 0 Then ExecuteQuery("Insert into TimetableDates ( Schooldate,Sessions) VALUES( " & ToSqLTextOLE(dgvTimetableDates.Rows(e.RowIndex).Cells("SchoolDate").Value, "DAte") & "," & ToSqLTextOLE(dgvTimetableDates.Columns(e.ColumnIndex).Name, "String") & ")", dcSchool, False)
            Else
                ExecuteQuery("Delete  from TimetableDates where Schooldate = " & ToSqLTextOLE(dgvTimetableDates.Rows(e.RowIndex).Cells("SchoolDate").Value, "DAte") & " AND Sessions=" & ToSqLTextOLE(dgvTimetableDates.Columns(e.ColumnIndex).Name, "String"), dcSchool, False)
            End If

        End If
    End Sub

    ''' <summary>
    ''' Every session row for each selected date is deleted, both AM and PM. Rows without a valid
    ''' date are skipped, and the grid is then refilled from the table.
    ''' </summary>
    Private Sub butTimetableDatesDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butTimetableDatesDelete.Click
        For Each row As DataGridViewRow In dgvTimetableDates.SelectedRows
            If IsDate(row.Cells("SchoolDate").Value) Then
                ExecuteQuery("Delete  from TimetableDates where Schooldate = " & ToSqLTextOLE(row.Cells("SchoolDate").Value, "DAte"), dcSchool, False)
            End If
        Next
        FillTimetableDates()
    End Sub

    Private Sub dgvTimetableDates_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvTimetableDates.CellContentClick

    End Sub

    Private Sub dgvTimetableDates_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvTimetableDates.SelectionChanged
        ' One selected row gives "Delete 1 row selected", and three give "Delete 3 rows selected".
        butTimetableDatesDelete.Text = "Delete " & CStr(dgvTimetableDates.SelectedRows.Count) & " row" & IIf(dgvTimetableDates.SelectedRows.Count = 1, "", "s") & " selected"
    End Sub

    Private Sub tbLessons_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbLessons.Click

    End Sub

    Private Sub chkReveal_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkReveal.CheckedChanged
        ' Both password boxes follow the checkbox together, so the confirmation field is masked or
        ' revealed the same way as the first.
        txtPrePassword.PasswordChar = CChar(IIf(chkReveal.Checked, "", "*"))
        txtPrePassword2.PasswordChar = CChar(IIf(chkReveal.Checked, "", "*"))
    End Sub

    Private Sub butSetPrePassword_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butSetPrePassword.Click
        ' Nothing is written unless both entries match. The text goes through Encrypt256 before
        ' storage, and the update has no WHERE clause, so it applies to every CurrentSchool row.
        ' The boxes are cleared only on success, leaving the entries in place for a retry.
        If txtPrePassword.Text = txtPrePassword2.Text Then
            If ExecuteQuery("Update CurrentSchool set securitypassword = " & ToSqLTextOLE(Encrypt256(txtPrePassword.Text), "String"), dcSchool, False).Success Then
                MsgBox("Password has been reset")
                txtPrePassword.Text = ""
                txtPrePassword2.Text = ""
            Else
                MsgBox("Password has not been reset. Please Investigate")
            End If
        Else
            MsgBox("Passwords don't match!")
        End If
    End Sub

    Private Sub txtSchool1_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSchool3.Validated, txtSchool1.Validated, txtSchool4.Validated, txtSchool7.Validated, txtSchool6.Validated, txtSchool5.Validated, txtSchool2.Validated, txtSchool8.Validated, txtSchool9.Validated
        ' Saves one field as soon as its box is validated, using the sender's Tag as a bracketed
        ' column name. Unlike the other calls here, this one passes True as ExecuteQuery's third
        ' argument.
        ExecuteQuery("Update CurrentSchool set [" & sender.tag & "] = " & ToSqLTextOLE(sender.text, "String"), dcSchool, True)
    End Sub

End Class
