' Saves edits from the student and contact controls back to the students and Contacts tables, then
' reloads the current student and refreshes the student picker or the contacts grid. It also fills
' the contact detail controls from a chosen contact row and toggles the size of the student photo.
' The methods share form state: currentstudent, Studcode, contactrow and flgDontUpdate. Order
' matters for contacts. FillContactDetails sets contactrow, and UpdateContacts uses contactrow as
' the key of its update, so a contact must be shown before its edits are saved.
Imports System.Data.SqlClient

Partial Public Class frmStudentsShow
    Inherits SAForm

    Private ContactExtra() As Object

    ''' <summary>
    ''' Each control's Tag names a students column. The whole students table is read only so that
    ''' this column's data type can be passed to ToSqLTextOLE, which formats the value for the SQL
    ''' text.
    ''' </summary>
    Private Sub UpdateStudents(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim sc As New SqlConnection
        Dim dtUpdate As DataTable = GetDatabaseTable("Select * from students", dcSchool)
        Try
            ' The branch is chosen by the runtime type name: a CheckBox sends Checked, a TextBox
            ' sends Text, and any other sender is cast to ComboBox.
            If sender.GetType.Name = "CheckBox" Then
                ' Replace doubles single quotes in the key, so a code such as O'N becomes 'O''N'
                ' inside the SQL literal.
                ExecuteQuery("update students set [" & sender.tag & "] = " _
                    & ToSqLTextOLE(CType(sender, CheckBox).Checked, dtUpdate.Columns(sender.tag).DataType.ToString) & _
                 " where Studcode = '" & Replace(Studcode, "'", "''") & "'", dcSchool, True)
            ElseIf sender.GetType.Name = "TextBox" Then
                ExecuteQuery("update students set [" & sender.tag & "] = " _
                    & ToSqLTextOLE(CType(sender, TextBox).Text, dtUpdate.Columns(sender.tag).DataType.ToString) & _
                " where Studcode = '" & Replace(Studcode, "'", "''") & "'", dcSchool, True)
            Else
                ExecuteQuery("update students set [" & sender.tag & "] = " _
                    & ToSqLTextOLE(CType(sender, ComboBox).Text, dtUpdate.Columns(sender.tag).DataType.ToString) & _
                 " where Studcode = '" & Replace(Studcode, "'", "''") & "'", dcSchool, True)
            End If

            ' A new Student is built from its own studcode so that its cached tables reflect the
            ' row just written.
            Dim StudCodetemp As String
            StudCodetemp = currentstudent.maintable.Rows(0).Item("studcode")
            currentstudent = Nothing
            currentstudent = New Student(StudCodetemp)

            ' For example, Ann, B, smith, form 7A and admin 123 give "Ann B SMITH, 7A (123)". When
            ' the sender is not txtAdmin1, txtName4 fills the brackets instead.
            Dim listBoxTxt As String
            listBoxTxt = ""
            If sender.name = "txtAdmin1" Then
                listBoxTxt = txtName1.Text & " " & txtName2.Text & " " & UCase(txtName3.Text) & ", " & txtForm1.Text _
                    & " (" & txtAdmin1.Text & ")"
            Else
                listBoxTxt = txtName1.Text & " " & txtName2.Text & " " & UCase(txtName3.Text) & ", " & txtForm1.Text _
                    & " (" & txtName4.Text & ")"
            End If
            ' Only name fields, txtAdd11, txtAdd12 and txtAdmin1 refresh the picker. flgDontUpdate
            ' is True only while the list is re-filtered and reselected, and it is reset before
            ' UcStudents_StudentChanged runs.
            If InStr(sender.name, "txtName") > 0 Or sender.name = "txtAdd11" Or sender.name = "txtAdd12" Or sender.name = "txtAdmin1" Then
                flgDontUpdate = True
                UcStudents.SuspendLayout()
                UcStudents.cmbSurname_TextChanged(sender, e)
                UcStudents.lstStudents.Text = listBoxTxt
                flgDontUpdate = False
                UcStudents_StudentChanged(Studcode, sender)
                UcStudents.ResumeLayout(True)
            End If
            If sender.name = "txtAdd10" Then FillStudentDetails(currentstudent)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' The method returns at once when there is no sender, the grid is empty or no row is current.
    ''' Unlike UpdateStudents, its update and reload sit outside the Try, so errors there reach the
    ''' caller.
    ''' </summary>
    Private Sub UpdateContacts(ByVal sender As Object, ByVal e As System.EventArgs)
        If sender Is Nothing Or dgvContacts.Rows.Count = 0 Or dgvContacts.CurrentRow Is Nothing Then Exit Sub
        Dim sc As New SqlConnection
        Dim dtUpdate As DataTable = GetDatabaseTable("Select * from contacts", dcSchool)
        Dim i As Integer
        Dim StudCodetemp As String
        If sender.GetType.Name = "CheckBox" Then
            ' contactrow is placed unquoted in the where clause, matching the numeric Contactsid
            ' it holds.
            ExecuteQuery("update Contacts set [" & sender.tag & "] = " _
                & ToSqLTextOLE(CType(sender, CheckBox).Checked, dtUpdate.Columns(sender.tag).DataType.ToString) & _
             " where contactsid = " & contactrow & "", dcSchool, True)
        ElseIf sender.GetType.Name = "ComboBox" Then
            ExecuteQuery("update Contacts set [" & sender.tag & "] = " _
                & ToSqLTextOLE(CType(sender, ComboBox).Text, dtUpdate.Columns(sender.tag).DataType.ToString) & _
            " where contactsid = " & contactrow & "", dcSchool, True)
        Else
            ExecuteQuery("update Contacts set [" & sender.tag & "] = " _
                & ToSqLTextOLE(CType(sender, TextBox).Text, dtUpdate.Columns(sender.tag).DataType.ToString) & _
            " where contactsid = " & contactrow & "", dcSchool, True)
        End If
        StudCodetemp = currentstudent.maintable.Rows(0).Item("studcode")
        currentstudent = Nothing
        currentstudent = New Student(StudCodetemp)

        Try

            ' Refilling the grid resets its selection, so the row index is saved first and then
            ' used to reselect column 1 of that row and to reload the details.
            If sender.tag = "Forename" Or sender.tag = "Surname" Then
                i = dgvContacts.CurrentRow.Index
                FillStudentContacts(currentstudent)
                dgvContacts.CurrentCell = dgvContacts(1, i)
                FillContactDetails(currentstudent, i)
            End If
            If sender.tag = "Relationship" Then
                dgvContacts.CurrentRow.Cells(2).Value = lstContact5.Text
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        ' With Programmatic sort mode, header clicks no longer reorder rows automatically. This
        ' matters because FillContactDetails indexes contactstable by the grid row index.
        For i = 0 To dgvContacts.Columns.Count - 1 Step 1
            dgvContacts.Columns(i).SortMode = DataGridViewColumnSortMode.Programmatic
        Next
    End Sub


    Private Sub txtAdd4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAdd4.TextChanged

    End Sub

    Private Sub imgStudent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imgStudent.Click
        ' At the starting height the photo grows to 180 by 240. Moving Left keeps the right edge
        ' fixed. Otherwise it returns to a 3:4 shape, so a start height of 120 gives a width of 90
        ' and Left = Right - 90.
        If imgStudent.Height = ImageStartHeight Then
            imgStudent.Left = imgStudent.Right - 180
            imgStudent.Height = 240
            imgStudent.Width = 180
        Else
            imgStudent.Left = CInt(imgStudent.Right - 0.75 * ImageStartHeight)
            imgStudent.Height = ImageStartHeight
            imgStudent.Width = CInt(0.75 * ImageStartHeight)
        End If
    End Sub

    Private Sub txtFR_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFR.TextChanged

    End Sub

    Private Sub dgvContacts_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvContacts.CellClick
        ' Header clicks report RowIndex -1 and are ignored. The scrollbar value follows the
        ' selected row.
        If e.RowIndex < 0 Then Exit Sub
        VScrollBar1.Value = e.RowIndex
        FillContactDetails(currentstudent, e.RowIndex)
    End Sub

    ''' <summary>
    ''' r is a row index into s.contactstable. Each of txtcontact1 to txtcontact14 has its column
    ''' name in Tag, and appending "" turns DBNull into an empty string.
    ''' </summary>
    Private Sub FillContactDetails(ByVal s As Student, ByVal r As Integer)
        If r < 0 Then Exit Sub
        Dim i As Integer
        For i = 1 To 14
            tabContacts.Controls("txtcontact" & CStr(i)).Text = s.contactstable.Rows(r).Item(tabContacts.Controls("txtcontact" & CStr(i)).Tag.ToString) & ""
        Next
        If IsDBNull(s.contactstable.Rows(r).Item("Parental")) Then
            chkContact1.Checked = False
        Else
            chkContact1.Checked = s.contactstable.Rows(r).Item("Parental")
        End If
        ' Controls ContactExtra1 to ContactExtraN are matched by position to the rows ordered by
        ' FieldOrder, so each row needs a control of that name in gbContactExtra. A CheckBox is
        ' checked only when its value is not DBNull and converts to True.
        Dim ContactExtraTable As DataTable = GetDatabaseTable("Select * from ExtraContactInfo order by FieldOrder", dcSchool)

        If tabContacts.Controls("gbContactExtra").Controls.Count > 0 Then
            For i = 1 To ContactExtraTable.Rows.Count
                If tabContacts.Controls("gbContactExtra").Controls("ContactExtra" & CStr(i)).GetType.Name = "CheckBox" Then
                    CType(tabContacts.Controls("gbContactExtra").Controls("ContactExtra" & CStr(i)), CheckBox).Checked _
                        = Not IsDBNull(s.contactstable.Rows(r).Item(tabContacts.Controls("gbContactExtra").Controls("ContactExtra" & CStr(i)).Tag)) _
                        AndAlso CBool(s.contactstable.Rows(r).Item(tabContacts.Controls("gbContactExtra").Controls("ContactExtra" & CStr(i)).Tag))
                Else
                    CType(tabContacts.Controls("gbContactExtra").Controls("ContactExtra" & CStr(i)), TextBox).Text _
                         = s.contactstable.Rows(r).Item(tabContacts.Controls("gbContactExtra").Controls("ContactExtra" & CStr(i)).Tag) & ""
                End If
            Next
        End If

        lstContact5.Text = s.contactstable.Rows(r).Item(lstContact5.Tag) & ""
        ' contactrow records this contact's Contactsid, which UpdateContacts uses as the key of
        ' its update.
        contactrow = s.contactstable.Rows(r).Item("Contactsid")
    End Sub

End Class
