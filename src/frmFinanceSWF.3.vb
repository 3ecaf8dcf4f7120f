' Shows and edits one staff member's personnel data and their absence, role, qualification and
' extra-payment records, reading and writing the database straight through dcFinance. The staff
' list is filtered by the check boxes, and the selected position indexes lStaff to get the
' employee number that every query below uses. Each text box's Tag holds a column name followed by
' two characters, the last being a type code, so one fill loop and one shared Validated handler
' cover all fields. The grids write each validated cell back at once, inserting a blank record
' first when a row has no key yet, and the add and remove buttons change rows and then reload the
' grids through FillStaffExtraDetails.
Imports System.Data.OleDb
Imports System.Net.Mail
Imports System.Math
Imports System.Globalization
Partial Public Class frmFinanceSWF
    Inherits SAForm

    ''' <summary>
    ''' Rebuilds the staff list from the employment-type filter and selects the first entry, which
    ''' raises the selection event and loads that person's details.
    ''' </summary>
    Private Sub chkEmployees_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        gbStaffType.Visible = chkEmployees.Checked
        Dim strSQL As String = " where "
        If chkEmployees.Checked Then
            strSQL &= " [employment type]='Employees' "
            ' And binds tighter than Or, so this is true only when exactly one of the two boxes is
            ' ticked; with both or neither ticked, employees of either kind are listed.
            If chkSupport.Checked And chkTeachers.Checked = False Or (chkSupport.Checked = False And chkTeachers.Checked) Then
                ' Support only gives [Teaching/Support] = false, and teachers only gives true.
                If chkSupport.Checked And chkTeachers.Checked = False Then
                    strSQL &= " and [Teaching/Support] = false "
                Else
                    strSQL &= " and [Teaching/Support] = true"
                End If
            Else
                strSQL &= ""
            End If
        Else
            strSQL &= " [employment type]='Other' "
        End If
        ' The list shows "surname, forenames" while lStaff receives the employee numbers in the
        ' same order, so a list index maps to an employee number.
        FillListControlwithIDOLE(lstStaff, "Select [employee no], surname & ', ' & forenames from [Personnel Table] " & strSQL & " order by surname, forenames ", dcFinance, 1, lStaff)
        ' Nothing is selected when the list is empty, so no details load.
        If lstStaff.Items.Count > 0 Then lstStaff.SelectedIndex = 0

    End Sub

    Private Sub lstStaff_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        FillStaffDetails()
        FillStaffExtraDetails()
    End Sub
    ''' <summary>
    ''' Loads the single personnel row for the selected employee into the text boxes, and leaves
    ''' them unchanged when no row matches.
    ''' </summary>
    Private Sub FillStaffDetails()

        Dim dt As DataTable = GetDatabaseTable("Select * from [Personnel Table] where [employee no] = " & lStaff(lstStaff.SelectedIndex), dcFinance)
        If dt.Rows.Count = 0 Then Exit Sub

        Dim myitem As Object

        For Each myitem In New TextBox() {txtTeacherNo, txtNINumber, txtSurname, txtForename, txtMiddlenames, txtFsurname, txtPsurname, txtGender, txtDOB, _
                                          txtEthnicity, txtDisability, txtHLTAStatus, txtQTSRoute, txtAbsencesOnDay, txtContract, txtContractStartDate, _
                                          txtContractEndDate,
                                          txtPost, txtDailyRate, txtDestination, txtOrigin, txtLASchoolLevel, txtStaffEstab, txtHoursPerWeek,
                                          txtFTEHours, txtFTE, txtWeeksPerYear, txtScale, txtRegionSpine, txtSpinePoint, txtPayFramework, txtPayRangeMaximum, txtPayRangeMinimum, txtPayReviewDate,
                                          txtStartDate, txtLeavingDate}

            ' The column name is the Tag with its last two characters removed; for example, a Tag
            ' of "DOB_d" reads column "DOB". Appending "" turns a DBNull field into empty text
            ' instead of an error.
            If CType(myitem, TextBox).Tag.ToString > "" Then CType(myitem, TextBox).Text = dt.Rows(0)(Mid(CType(myitem, TextBox).Tag, 1, CType(myitem, TextBox).Tag.ToString.Length - 2)) & ""

        Next

        For Each myTBox As TextBox In New TextBox() {txtTotalPay}
            ' Teachers' total pay is derived rather than stored: FTE times the sum of the annual
            ' scale amount and the management allowance. For example, FTE 0.5 with a scale of
            ' 30000 and an allowance of 2000 shows 16000.
            If dt.Rows(0)("Teaching/Support") Then
                ' Val of the looked-up text gives 0 when there is no matching scale row, so a
                ' missing scale adds nothing.
                Dim iScale As Integer = Val(LookUpInfo("Select Annual from [Pay Scales] where [Pay Scale] = " & ToSqLTextOLE(dt.Rows(0)("Pay Scale") & "", "String"), 0, 0, dcFinance) & "")
                Dim iAllowance As Integer = Val(LookUpInfo("Select Annual from [MA] where [Management Allow] = " & ToSqLTextOLE(dt.Rows(0)("Other Allowances") & "", "string"), 0, 0, dcFinance) & "")
                If IsNumeric(dt.Rows(0)("FTE")) Then
                    myTBox.Text = dt.Rows(0)("FTE") * (iScale + iAllowance)
                Else
                    ' A non-numeric FTE leaves the total blank rather than guessing a value.
                    myTBox.Text = ""
                End If

            Else
                ' Support staff read their total straight from the column named by the box's Tag,
                ' which txtTotalPay_Validated writes back.
                myTBox.Text = dt.Rows(0)(Mid(myTBox.Tag, 1, myTBox.Tag.ToString.Length - 2)) & ""
            End If
        Next

    End Sub
    Private Sub dgvAbsence_CancelRowEdit(ByVal sender As Object, ByVal e As QuestionEventArgs)

    End Sub
    Private Sub dgvAbsence_CellValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        ' Columns 1 and 2 are the start and finish dates. When both are set, the cell just edited
        ' is clamped to the other one so that start never follows finish; for example, a start of
        ' 10 March against a finish of 5 March becomes 5 March.
        If Not (IsDBNull(dgvAbsence.Rows(e.RowIndex).Cells(1).Value) Or IsDBNull(dgvAbsence.Rows(e.RowIndex).Cells(2).Value)) Then
            'You've just entered a date, work out whether it's a start or finish depending on column,


            If e.ColumnIndex = 1 And dgvAbsence.Rows(e.RowIndex).Cells(1).Value > dgvAbsence.Rows(e.RowIndex).Cells(2).Value Then dgvAbsence.Rows(e.RowIndex).Cells(1).Value = dgvAbsence.Rows(e.RowIndex).Cells(2).Value
            If e.ColumnIndex = 2 And dgvAbsence.Rows(e.RowIndex).Cells(1).Value > dgvAbsence.Rows(e.RowIndex).Cells(2).Value Then dgvAbsence.Rows(e.RowIndex).Cells(2).Value = dgvAbsence.Rows(e.RowIndex).Cells(1).Value
        End If

        ' A row with no key has no database record yet, so a blank one is inserted and the newest
        ' ID for this employee is read back into column 0. On this pass only the key is set, and
        ' the edited value is not written.
        If IsDBNull(dgvAbsence.Rows(e.RowIndex).Cells(0).Value) Then
            'I worked out it should be blank, now work out the Primary Key based on conditions above
            ExecuteQuery("Insert Into [Absence Record] ([Employee No]) Values (" & lStaff(lstStaff.SelectedIndex) & ")", dcFinance, False)
            dgvAbsence.Rows(e.RowIndex).Cells(0).Value = LookUpInfo("Select AbsenceRecordID from [Absence Record] where [Employee No] = " & lStaff(lstStaff.SelectedIndex) & " order by AbsenceRecordID DESC", 0, 0, dcFinance)
        Else
            ' Columns up to 2 are written only when they hold a valid date, sent as a #yyyy-MM-dd#
            ' literal so the day and month order does not depend on the machine's locale.
            If e.ColumnIndex <= 2 Then
                If Not IsDBNull(dgvAbsence.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) Then
                    If IsDate(dgvAbsence.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) Then
                        ExecuteQuery("Update [Absence Record] " & " set " & "[" & dgvAbsence.Columns(e.ColumnIndex).Name & "] = " & IIf(e.ColumnIndex <= 2, "#" & Format(IIf(IsDBNull(dgvAbsence.Rows(e.RowIndex).Cells(e.ColumnIndex).Value), "", dgvAbsence.Rows(e.RowIndex).Cells(e.ColumnIndex).Value), "yyyy-MM-dd") & "#", IIf(e.ColumnIndex = 3, "" & dgvAbsence.Rows(e.RowIndex).Cells(e.ColumnIndex).Value & "", "'" & dgvAbsence.Rows(e.RowIndex).Cells(e.ColumnIndex).Value & "'")) & " where AbsenceRecordID = " & dgvAbsence.Rows(e.RowIndex).Cells(0).Value, dcFinance, False)
                    End If
                End If
            Else
                ' Column 3 is written as a plain number, or Null when empty; other columns are
                ' quoted text with single quotes doubled so they stay inside the literal.
                ExecuteQuery("Update [Absence Record] " & " set " & "[" & dgvAbsence.Columns(e.ColumnIndex).Name & "] = " & IIf(e.ColumnIndex <= 2, "#" & Format(IIf(IsDBNull(dgvAbsence.Rows(e.RowIndex).Cells(e.ColumnIndex).Value), "", dgvAbsence.Rows(e.RowIndex).Cells(e.ColumnIndex).Value), "yyyy-MM-dd") & "#", IIf(e.ColumnIndex = 3, ToSqlNumberLiteral(dgvAbsence.Rows(e.RowIndex).Cells(e.ColumnIndex).Value), "'" & Replace(dgvAbsence.Rows(e.RowIndex).Cells(e.ColumnIndex).Value & "", "'", "''") & "'")) & " where AbsenceRecordID = " & dgvAbsence.Rows(e.RowIndex).Cells(0).Value, dcFinance, False)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Handling this event stops the grid from showing its default error dialog when a typed value
    ''' doesn't fit the cell's type.
    ''' </summary>
    Private Sub dgvAbsence_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs)
        e.Cancel = True
    End Sub

    ''' <summary>
    ''' Creates a blank absence record for the selected employee when the grid asks for a new row.
    ''' </summary>
    Private Sub dgvAbsence_NewRowNeeded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs)

        ExecuteQuery("Insert Into [Absence Record] ([Employee No]) Values (" & lStaff(lstStaff.SelectedIndex) & ")", dcFinance, False)

    End Sub

    Private Sub frmFinanceSWF_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        ' CloseFlag is tested once the form is on screen; when it is set, the form closes straight
        ' away.
        If CloseFlag Then Me.Close()
    End Sub

    ''' <summary>
    ''' Each add button inserts a row holding only the selected staff number, then reloads the grids
    ''' so the empty row appears for editing.
    ''' </summary>
    Private Sub butExtraPaymentAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ExecuteQuery("Insert into ExtraPayment (staffnumber) values (" & lStaff(lstStaff.SelectedIndex) & ")", dcFinance, False)
        FillStaffExtraDetails()
    End Sub

    Private Sub butAbsenceAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ExecuteQuery("Insert into [Absence Record] ([Employee No]) values (" & lStaff(lstStaff.SelectedIndex) & ")", dcFinance, False)
        FillStaffExtraDetails()
    End Sub

    Private Sub butRoleAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ExecuteQuery("Insert into Roles (staffnumber) values (" & lStaff(lstStaff.SelectedIndex) & ")", dcFinance, False)
        FillStaffExtraDetails()
    End Sub

    Private Sub butQualificationAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ExecuteQuery("Insert into Qualifications (staffnumber) values (" & lStaff(lstStaff.SelectedIndex) & ")", dcFinance, False)
        FillStaffExtraDetails()
    End Sub


    Private Sub txtTeacherNo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub


    ''' <summary>
    ''' Shared save handler for the personnel text boxes. The last Tag character picks how the text
    ''' is turned into a SQL literal (d date, n integer, t text, b yes/no), and the Tag without its
    ''' last two characters names the column to update for the selected employee.
    ''' </summary>
    Private Sub txtTeacherNo_Validated(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim strUpdate As String
        Dim strSQLText As String = ""
        Dim sMode As String = CType(sender, TextBox).Tag.ToString.Substring(CType(sender, TextBox).Tag.ToString.Length - 1, 1)
        Select Case sMode
            Case "d" 'date
                strSQLText = ToSqLTextOLE(CType(sender, TextBox).Text, "Date")
            Case "n" ' numbers
                strSQLText = ToSqLTextOLE(CType(sender, TextBox).Text, "Integer")
            Case "t" ' text
                strSQLText = ToSqLTextOLE(CType(sender, TextBox).Text, "String")
            Case "b" 'yes/no
                strSQLText = ToSqLTextOLE(CType(sender, TextBox).Text, "Boolean")
        End Select

        strUpdate = CType(sender, TextBox).Tag.ToString.Substring(0, CType(sender, TextBox).Tag.ToString.Length - 2)
        ExecuteQuery("Update [Personnel Table] set [" & strUpdate & "] = " & strSQLText & " where [Employee No] = " & lStaff(lstStaff.SelectedIndex), dcFinance, False)
    End Sub

    ''' <summary>
    ''' Only support staff have their typed total saved, as an integer in [Support Annual Salary]; a
    ''' teacher's total is computed on load, so edits to it are not stored.
    ''' </summary>
    Private Sub txtTotalPay_Validated(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim bTeacherSupport As Boolean = LookUpInfo("Select [Teaching/Support] from [Personnel Table] where [Employee No] = " & lStaff(lstStaff.SelectedIndex), 0, 0, dcFinance)
        If bTeacherSupport = False Then ExecuteQuery("Update [Personnel Table] set [Support Annual Salary] = " & ToSqLTextOLE(CType(sender, TextBox).Text, "Integer") & " where [Employee No] = " & lStaff(lstStaff.SelectedIndex), dcFinance, False)
    End Sub

    ''' <summary>
    ''' After confirmation, each selected row is deleted by the ID held in its first cell. No is the
    ''' default button, so pressing Enter keeps the records. The grids are then reloaded so the
    ''' removed rows disappear.
    ''' </summary>
    Private Sub butAbsenceRemove_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        If MsgBox("Do you wish to delete these " & dgvAbsence.SelectedRows.Count & " record" & IIf(dgvAbsence.SelectedRows.Count = 1, "", "s"), MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then

            For Each dgvr As DataGridViewRow In dgvAbsence.SelectedRows
                ExecuteQuery("Delete from [Absence Record] where AbsenceRecordID=" & dgvr.Cells(0).Value, dcFinance, False)
            Next

            FillStaffExtraDetails()
        End If
    End Sub


    Private Sub butRoleRemove_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        If MsgBox("Do you wish to delete these " & dgvRoles.SelectedRows.Count & " record" & IIf(dgvRoles.SelectedRows.Count = 1, "", "s"), MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then

            For Each dgvr As DataGridViewRow In dgvRoles.SelectedRows
                ExecuteQuery("Delete from [Roles] where RoleID=" & dgvr.Cells(0).Value, dcFinance, False)
            Next

            FillStaffExtraDetails()
        End If
    End Sub

    Private Sub butQualificationRemove_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        If MsgBox("Do you wish to delete these " & dgvQualifications.SelectedRows.Count & " record" & IIf(dgvQualifications.SelectedRows.Count = 1, "", "s"), MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then

            For Each dgvr As DataGridViewRow In dgvQualifications.SelectedRows
                ExecuteQuery("Delete from [Qualifications] where QualificationsID=" & dgvr.Cells(0).Value, dcFinance, False)
            Next

            FillStaffExtraDetails()
        End If
    End Sub

    Private Sub butExtraPaymentRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If MsgBox("Do you wish to delete these " & dgvExtraPayments.SelectedRows.Count & " record" & IIf(dgvExtraPayments.SelectedRows.Count = 1, "", "s"), MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then

            For Each dgvr As DataGridViewRow In dgvExtraPayments.SelectedRows
                ExecuteQuery("Delete from [ExtraPayment] where ExtraID=" & dgvr.Cells(0).Value, dcFinance, False)
            Next

            FillStaffExtraDetails()
        End If
    End Sub

    ''' <summary>
    ''' Each lock box disables its matching remove button while ticked, so rows can't be deleted
    ''' until it is cleared.
    ''' </summary>
    Private Sub chkExtraPaymentLock_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        butExtraPaymentRemove.Enabled = Not (chkExtraPaymentLock.Checked)
    End Sub

    Private Sub chkAbsenceLock_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        butAbsenceRemove.Enabled = Not (chkAbsenceLock.Checked)
    End Sub

    Private Sub chkRoleLock_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        butRoleRemove.Enabled = Not (chkRoleLock.Checked)
    End Sub

    Private Sub chkQualificationLock_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        butQualificationRemove.Enabled = Not (chkQualificationLock.Checked)
    End Sub

    ''' <summary>
    ''' Works like the absence grid: a row without a key gets a blank record and its new ID first,
    ''' and later edits update one column by that ID. Columns 0 and 1 are never written.
    ''' </summary>
    Private Sub dgvQualifications_CellValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        If IsDBNull(dgvQualifications.Rows(e.RowIndex).Cells(0).Value) Then
            'I worked out it should be blank, now work out the Primary Key based on conditions above
            ExecuteQuery("Insert Into [Qualifications] ([StaffNumber]) Values (" & lStaff(lstStaff.SelectedIndex) & ")", dcFinance, False)
            dgvQualifications.Rows(e.RowIndex).Cells(0).Value = LookUpInfo("Select QualificationsID from [Qualifications] where [StaffNumber] = " & lStaff(lstStaff.SelectedIndex) & " order by QualificationsID DESC", 0, 0, dcFinance)
        Else
            Select Case e.ColumnIndex
                Case 6
                    ' Column 6 is numeric, so it goes through ToSqlNumberLiteral and an empty cell
                    ' becomes Null.
                    ExecuteQuery("Update [Qualifications] " & " set " & "[" & dgvQualifications.Columns(e.ColumnIndex).Name & "] = " & ToSqlNumberLiteral(dgvQualifications.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) & " where QualificationsID = " & dgvQualifications.Rows(e.RowIndex).Cells(0).Value, dcFinance, False)
                Case 2, 4, 5
                    ' For columns 2, 4 and 5, only the text before the first colon is stored; for
                    ' example, "ABC: Description" saves "ABC". Values without a colon are stored
                    ' whole.
                    If InStr(dgvQualifications.Rows(e.RowIndex).Cells(e.ColumnIndex).Value & "", ":") > 0 Then
                        ExecuteQuery("Update [Qualifications] " & " set " & "[" & dgvQualifications.Columns(e.ColumnIndex).Name & "] = " & "'" & Replace(Mid(dgvQualifications.Rows(e.RowIndex).Cells(e.ColumnIndex).Value, 1, InStr(dgvQualifications.Rows(e.RowIndex).Cells(e.ColumnIndex).Value, ":") - 1) & "", "'", "''") & "'" & " where QualificationsID = " & dgvQualifications.Rows(e.RowIndex).Cells(0).Value, dcFinance, False)
                    Else
                        ExecuteQuery("Update [Qualifications] " & " set " & "[" & dgvQualifications.Columns(e.ColumnIndex).Name & "] = " & "'" & Replace(dgvQualifications.Rows(e.RowIndex).Cells(e.ColumnIndex).Value & "", "'", "''") & "'" & " where QualificationsID = " & dgvQualifications.Rows(e.RowIndex).Cells(0).Value, dcFinance, False)
                    End If
                Case 3, 7
                    ExecuteQuery("Update [Qualifications] " & " set " & "[" & dgvQualifications.Columns(e.ColumnIndex).Name & "] = " & "'" & Replace(dgvQualifications.Rows(e.RowIndex).Cells(e.ColumnIndex).Value & "", "'", "''") & "'" & " where QualificationsID = " & dgvQualifications.Rows(e.RowIndex).Cells(0).Value, dcFinance, False)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Builds a SQL literal from a cell value. Booleans become True or False. Numbers are rendered
    ''' with the invariant culture, so 7,5 entered under a comma-decimal locale is sent as 7.5.
    ''' DBNull, Nothing and non-numeric text all give Null, which clears the field.
    ''' </summary>
    Private Function ToSqlNumberLiteral(ByVal value As Object) As String
        If TypeOf value Is Boolean Then Return IIf(CBool(value), "True", "False").ToString
        If Not IsDBNull(value) AndAlso value IsNot Nothing AndAlso IsNumeric(value) Then Return CDec(value).ToString(CultureInfo.InvariantCulture)
        Return "Null"
    End Function

End Class
