' Saves edits made on the finance form's grids and text boxes straight back to database tables
' through ExecuteQuery on dcFinance, with one SQL statement per validated cell or control. Each
' grid handler takes the target column from the grid column's Name and the row from the ID in cell
' 0, then chooses a numeric or quoted-text update by column index. NumericLiteral is the shared
' gate for numeric columns, and values that fail it produce no update at all. Roles and
' extra-payment rows get their ID on first edit by inserting a record and reading the newest ID
' back, while vacancy and support rows are created by the Add buttons and the grid is refilled.
Partial Public Class frmFinanceSWF
    Inherits SAForm

    Private Sub dgvRoles_CellValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)


        ' A null ID in cell 0 marks a grid row with no Roles record yet. This pass only inserts a
        ' record for the staff number at lstStaff's selected index and stores its ID; the value
        ' just typed is not written here, and only later edits in that row reach the update
        ' branch.
        If IsDBNull(dgvRoles.Rows(e.RowIndex).Cells(0).Value) Then
            ExecuteQuery("Insert Into [Roles] ([StaffNumber]) Values (" & lStaff(lstStaff.SelectedIndex) & ")", dcFinance, False)
            ' Ordering by RoleID descending puts the highest ID for this staff member first, and
            ' that ID is taken as the record just inserted.
            dgvRoles.Rows(e.RowIndex).Cells(0).Value = LookUpInfo("Select RoleID from [Roles] where [StaffNumber] = " & lStaff(lstStaff.SelectedIndex) & " order by RoleID DESC", 0, 0, dcFinance)
        Else


            ' Columns 3, 4, 5 and 9 are stored as numbers, columns 2, 6 and 8 as text cut at a
            ' colon, and column 7 as plain text; any other column index is not saved.
            Select Case e.ColumnIndex
                Case 3, 4, 5
                    Dim literal As String = Nothing
                    If NumericLiteral(dgvRoles.Rows(e.RowIndex).Cells(e.ColumnIndex).Value, literal) Then
                        ExecuteQuery((("Update [Roles]  set [" & dgvRoles.Columns(e.ColumnIndex).Name & "] = ") & "" & literal) & "" & " where RoleID = " & dgvRoles.Rows(e.RowIndex).Cells(0).Value, dcFinance, False)
                    End If
                Case 9
                    Dim literal As String = Nothing
                    If NumericLiteral(dgvRoles.Rows(e.RowIndex).Cells(e.ColumnIndex).Value, literal) Then
                        ExecuteQuery((("Update [Roles]  set [" & dgvRoles.Columns(e.ColumnIndex).Name & "] = ") & "" & literal) & "" & " where RoleID = " & dgvRoles.Rows(e.RowIndex).Cells(0).Value, dcFinance, False)
                    End If

                Case 2, 6, 8
                    ' When the cell holds a colon, only the part before the first colon is stored.
                    ' For example, "12:Manager" gives InStr 3, so Mid takes 2 characters and "12"
                    ' is saved. Single quotes are doubled so they survive inside the SQL string
                    ' literal.
                    If InStr(dgvRoles.Rows(e.RowIndex).Cells(e.ColumnIndex).Value & "", ":") > 0 Then

                        ExecuteQuery((("Update [Roles]  set [" & dgvRoles.Columns(e.ColumnIndex).Name & "] = ") & "'" & Replace(Mid(dgvRoles.Rows(e.RowIndex).Cells(e.ColumnIndex).Value, 1, InStr(dgvRoles.Rows(e.RowIndex).Cells(e.ColumnIndex).Value, ":") - 1), "'", "''")) & "'" & " where RoleID = " & dgvRoles.Rows(e.RowIndex).Cells(0).Value, dcFinance, False)
                    Else
                        ' Appending an empty string turns a null cell into an empty string, so an
                        ' emptied cell saves '' rather than failing.
                        ExecuteQuery((("Update [Roles]  set [" & dgvRoles.Columns(e.ColumnIndex).Name & "] = ") & "'" & Replace(dgvRoles.Rows(e.RowIndex).Cells(e.ColumnIndex).Value & "", "'", "''")) & "'" & " where RoleID = " & dgvRoles.Rows(e.RowIndex).Cells(0).Value, dcFinance, False)
                    End If

                Case 7
                    ExecuteQuery((("Update [Roles]  set [" & dgvRoles.Columns(e.ColumnIndex).Name & "] = ") & "'" & Replace(dgvRoles.Rows(e.RowIndex).Cells(e.ColumnIndex).Value & "", "'", "''")) & "'" & " where RoleID = " & dgvRoles.Rows(e.RowIndex).Cells(0).Value, dcFinance, False)
            End Select

        End If

    End Sub


    Private Sub dgvExtraPayments_CellValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

        ' Uses the same insert-then-read-back scheme as dgvRoles: a row without an ID gets an
        ' ExtraPayment record for the selected staff member, and the highest extraID for that
        ' staff member is written into cell 0.
        If IsDBNull(dgvExtraPayments.Rows(e.RowIndex).Cells(0).Value) Then
            ExecuteQuery("Insert Into [ExtraPayment] ([StaffNumber]) Values (" & lStaff(lstStaff.SelectedIndex) & ")", dcFinance, False)
            dgvExtraPayments.Rows(e.RowIndex).Cells(0).Value = LookUpInfo("Select extraID from [ExtraPayment] where [StaffNumber] = " & lStaff(lstStaff.SelectedIndex) & " order by extraID DESC", 0, 0, dcFinance)
        Else


            ' Only column 3 (numeric) and column 2 (text) are saved; edits in other columns are
            ' ignored.
            Select Case e.ColumnIndex
                Case 3

                    Dim literal As String = Nothing
                    If NumericLiteral(dgvExtraPayments.Rows(e.RowIndex).Cells(e.ColumnIndex).Value, literal) Then
                        ExecuteQuery((("Update [ExtraPayment]  set [" & dgvExtraPayments.Columns(e.ColumnIndex).Name & "] = ") & "" & literal) & "" & " where extraID = " & dgvExtraPayments.Rows(e.RowIndex).Cells(0).Value, dcFinance, False)
                    End If
                Case 2 'Cat
                    ExecuteQuery((("Update [ExtraPayment]  set [" & dgvExtraPayments.Columns(e.ColumnIndex).Name & "] = ") & "'" & Replace(dgvExtraPayments.Rows(e.RowIndex).Cells(e.ColumnIndex).Value & "", "'", "''")) & "'" & " where extraID = " & dgvExtraPayments.Rows(e.RowIndex).Cells(0).Value, dcFinance, False)

            End Select

        End If

    End Sub

    Private Sub chkLockVacancy_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' Checking the lock disables the remove button, and unchecking it enables the button
        ' again.
        Me.butRemoveVacancy.Enabled = Not chkLockVacancy.Checked

    End Sub

    Private Sub chkLockSupport_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.butRemoveSupport.Enabled = Not chkLockSupport.Checked
    End Sub

    Private Sub butAddVacancy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' Rows are created here rather than in dgvVacancies_CellValidated, which skips any row
        ' whose ID cell is null; FillVacancies then reloads the grid.
        ExecuteQuery("Insert into Vacancies (Post) values ('New')", dcFinance, False)
        FillVacancies()

    End Sub

    Private Sub butAddSupport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ExecuteQuery("Insert into Support (Category) values ('New')", dcFinance, False)
        FillSupport()

    End Sub

    Private Sub butRemoveVacancy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' The prompt counts the selected rows and adds an "s" unless exactly one is selected, so 3
        ' rows gives "these 3 records". vbDefaultButton2 makes No the default, so pressing Enter
        ' deletes nothing.
        If MsgBox("Do you wish to delete these " & dgvVacancies.SelectedRows.Count & " record" & IIf(dgvVacancies.SelectedRows.Count = 1, "", "s"), vbCritical + vbYesNo + vbDefaultButton2) = vbYes Then

            For Each row As DataGridViewRow In dgvVacancies.SelectedRows

                ' Each selected row is deleted by the ID in its first cell, one statement per row,
                ' and the grid is refilled only once after the loop.
                ExecuteQuery("Delete from [Vacancies] where VacancyID=" & row.Cells(0).Value, dcFinance, False)

            Next

            FillVacancies()

        End If

    End Sub
    Private Sub butRemoveSupport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' Follows the same confirm-and-delete flow as butRemoveVacancy_Click, keyed on SupportID.
        If MsgBox("Do you wish to delete these " & dgvSupport.SelectedRows.Count & " record" & IIf(dgvSupport.SelectedRows.Count = 1, "", "s"), vbCritical + vbYesNo + vbDefaultButton2) = vbYes Then

            For Each row As DataGridViewRow In dgvSupport.SelectedRows

                ExecuteQuery("Delete from [Support] where SupportID=" & row.Cells(0).Value, dcFinance, False)

            Next

            FillSupport()

        End If

    End Sub
    Private Sub dgvVacancies_CellValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

        ' A row with no ID has no Vacancies record to update, so the edit is dropped; new rows
        ' come from butAddVacancy_Click instead.
        If IsDBNull(dgvVacancies.Rows(e.RowIndex).Cells(0).Value) Then
            Exit Sub
        End If
        ' Columns past index 3 hold numbers and are saved only if NumericLiteral accepts the
        ' value. Columns 0 to 3 are saved as quoted text with single quotes doubled.
        Select Case e.ColumnIndex
            Case Is > 3
                Dim literal As String = Nothing
                If NumericLiteral(dgvVacancies.Rows(e.RowIndex).Cells(e.ColumnIndex).Value, literal) Then
                    ExecuteQuery((("Update [Vacancies]  set [" & dgvVacancies.Columns(e.ColumnIndex).Name & "] = ") & "" & literal) & "" & " where vacancyid = " & dgvVacancies.Rows(e.RowIndex).Cells(0).Value, dcFinance, False)
                End If
            Case Is <= 3
                ExecuteQuery((("Update [Vacancies]  set [" & dgvVacancies.Columns(e.ColumnIndex).Name & "] = ") & "'" & Replace(dgvVacancies.Rows(e.RowIndex).Cells(e.ColumnIndex).Value & "", "'", "''") & "'" & " where vacancyid = " & dgvVacancies.Rows(e.RowIndex).Cells(0).Value), dcFinance, False)
        End Select

    End Sub
    Private Sub dgvSupport_CellValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

        If IsDBNull(dgvSupport.Rows(e.RowIndex).Cells(0).Value) Then
            Exit Sub
        End If

        ' Column 2 is numeric and column 1 is text; other columns, including the ID in column 0,
        ' are not saved.
        Select Case e.ColumnIndex
            Case 2

                Dim literal As String = Nothing
                If NumericLiteral(dgvSupport.Rows(e.RowIndex).Cells(e.ColumnIndex).Value, literal) Then
                    ExecuteQuery((("Update [Support]  set [" & dgvSupport.Columns(e.ColumnIndex).Name & "] = ") & "" & literal) & "" & " where supportid = " & dgvSupport.Rows(e.RowIndex).Cells(0).Value, dcFinance, False)
                End If

            Case 1
                ExecuteQuery((("Update [Support]  set [" & dgvSupport.Columns(e.ColumnIndex).Name & "] = ") & "'" & Replace(dgvSupport.Rows(e.RowIndex).Cells(e.ColumnIndex).Value & "", "'", "''")) & "'" & " where supportid = " & dgvSupport.Rows(e.RowIndex).Cells(0).Value, dcFinance, False)

        End Select

    End Sub

    Private Sub txtOccQTS_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub txtOccQTS_Validated(ByVal sender As Object, ByVal e As System.EventArgs)

        ' The Tag holds the column name plus two trailing characters, which are dropped, so a Tag
        ' of "Total01" gives "Total". A Tag shorter than two characters makes Substring throw.
        Dim fieldName As String = CType(sender, TextBox).Tag.ToString.Substring(0, CType(sender, TextBox).Tag.ToString.Length - 2)
        ' Val reads leading numeric text and yields 0 when there is none, so blank or non-numeric
        ' text saves 0. The resulting Double is rounded into an Integer, so "7.6" saves 8.
        Dim Value As Integer = Val(CType(sender, TextBox).Text)

        ' The statement has no WHERE clause, so it sets this field on every Plasc row.
        ExecuteQuery("Update [Plasc] set [" & fieldName & "] = " & Value, dcFinance, False)

    End Sub

    Private Sub dgvRoles_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

    End Sub

    Private Sub txtPayReviewDate_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub txtYear_Validated(ByVal sender As Object, ByVal e As System.EventArgs)

        ' The sender is used late-bound: its Name picks the value format and its Tag names the
        ' PLASC column. Any control not listed falls to the quoted-text branch.
        Select Case sender.name.ToString
            Case "txtLA", "txtEstab", "txtMessageNo", "txtYear"
                Dim literal As String = Nothing
                ' Non-numeric text in these boxes leaves the stored value unchanged.
                If NumericLiteral(sender.text, literal) Then
                    ExecuteQuery("Update PLASC set [" & sender.tag.ToString & "] = " & literal, dcFinance, False)
                End If
            Case "dtpRefDate", "dtpMessageDateTime"
                ' Date pickers pass their Value through ToSqLTextOLE with "Date" to build the
                ' value text, rather than using the displayed text.
                ExecuteQuery("Update PLASC set [" & sender.tag.ToString & "] = " & ToSqLTextOLE(CType(sender, DateTimePicker).Value, "Date"), dcFinance, False)
            Case Else
                ExecuteQuery("Update PLASC set [" & sender.tag.ToString & "] = '" & Replace(sender.text & "", "'", "''") & "'", dcFinance, False)
        End Select

    End Sub

    ''' <summary>
    ''' Returns False and leaves literal untouched for Nothing, DBNull or anything IsNumeric
    ''' rejects. Otherwise the value goes through Double and is written with the round-trip "R"
    ''' format in the invariant culture, so the SQL gets a dot as the decimal separator. For
    ''' example, "2,5" under a comma-decimal culture parses to 2.5 and is written as 2.5, and very
    ''' large values come out in exponent form such as 1E+20.
    ''' </summary>
    Private Function NumericLiteral(ByVal value As Object, ByRef literal As String) As Boolean
        If value Is Nothing OrElse IsDBNull(value) OrElse Not IsNumeric(value) Then Return False
        literal = CDbl(value).ToString("R", System.Globalization.CultureInfo.InvariantCulture)
        Return True
    End Function

End Class
