Imports System.Data.OleDb

''' <summary>
''' Which subjects each teacher teaches (StaffSubjects), with the years ("7/8/9/", empty for any
''' year, as frmTimetablingBlocks reads it) and the teacher's home room for the subject.
''' </summary>
Public Class frmTimetablingStaffSubjects
    ''' <summary>
    ''' Staff codes run parallel to lstStaff's items and are indexed by its SelectedIndex.
    ''' </summary>
    Private staffCodes As New List(Of String)
    ''' <summary>
    ''' This is set while the grid is refilled, so the edit handlers do not write the loaded values
    ''' back.
    ''' </summary>
    Private loading As Boolean

    Private Sub frmTimetablingStaffSubjects_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        FillListControlwithStringID(lstStaff, "Select stffcode, stffcode & ': ' & forename & ' ' & surname from staff where teaching = true order by surname, forename", dcSchool, 1, staffCodes)
        FillListControl(cmbSubject, "Select subject from subjects order by subject", dcSchool, 0)
        ' Selecting the first teacher fires SelectedIndexChanged, which fills the grid.
        If lstStaff.Items.Count > 0 Then lstStaff.SelectedIndex = 0
    End Sub

    Private Sub lstStaff_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles lstStaff.SelectedIndexChanged
        If lstStaff.SelectedIndex < 0 Then Exit Sub
        loading = True
        FillTable(dgvSubjects, "Select Subject, Years, HomeRoom from StaffSubjects where stffcode = " & ToSqLTextOLE(staffCodes(lstStaff.SelectedIndex), "String") & " order by subject", dcSchool)
        ' Subject is read-only because the update and delete find the row by teacher and subject,
        ' so an edited subject would match nothing.
        If dgvSubjects.Columns.Contains("Subject") Then dgvSubjects.Columns("Subject").ReadOnly = True
        loading = False
    End Sub

    Private Sub butAdd_Click(sender As Object, e As System.EventArgs) Handles butAdd.Click
        If lstStaff.SelectedIndex < 0 OrElse cmbSubject.Text = "" Then Exit Sub
        Dim s As String = staffCodes(lstStaff.SelectedIndex)
        ' A subject is inserted only if the teacher lacks it, with Years and HomeRoom left Null.
        If FindRecords("Select subject from StaffSubjects where stffcode = " & ToSqLTextOLE(s, "String") & " AND subject = " & ToSqLTextOLE(cmbSubject.Text, "String"), dcSchool) = 0 Then
            ExecuteQueryWith("Insert into StaffSubjects (stffcode, subject) values (?, ?)", dcSchool, True, s, cmbSubject.Text)
        End If
        lstStaff_SelectedIndexChanged(sender, e)
    End Sub

    Private Sub butRemove_Click(sender As Object, e As System.EventArgs) Handles butRemove.Click
        If lstStaff.SelectedIndex < 0 Then Exit Sub
        Dim rows As New List(Of Integer)
        ' Selecting Years and HomeRoom in one row gives two cells but one row index, so each row
        ' is deleted once.
        For Each c As DataGridViewCell In dgvSubjects.SelectedCells
            If Not rows.Contains(c.RowIndex) Then rows.Add(c.RowIndex)
        Next
        For Each r As Integer In rows
            ExecuteQueryWith("Delete from StaffSubjects where stffcode = ? AND subject = ?", dcSchool, True, staffCodes(lstStaff.SelectedIndex), dgvSubjects("Subject", r).Value & "")
        Next
        lstStaff_SelectedIndexChanged(sender, e)
    End Sub

    ''' <summary>An emptied cell is stored as Null.</summary>
    Private Sub dgvSubjects_CellValidated(sender As Object, e As DataGridViewCellEventArgs) Handles dgvSubjects.CellValidated, dgvSubjects.CellEndEdit
        ' Both CellValidated and CellEndEdit run this, so one edit may send the same update twice.
        If loading OrElse e.RowIndex < 0 OrElse e.ColumnIndex < 0 OrElse lstStaff.SelectedIndex < 0 Then Exit Sub
        Dim f As String = dgvSubjects.Columns(e.ColumnIndex).Name
        ' The column name goes into the SQL only after this check, so only Years or HomeRoom is
        ' written.
        If f <> "Years" AndAlso f <> "HomeRoom" Then Exit Sub
        Dim v As String = Trim(dgvSubjects(e.ColumnIndex, e.RowIndex).Value & "")
        ' The value is trimmed first, so "  " becomes "" and is stored as Null.
        ExecuteQueryWith("Update StaffSubjects set " & f & " = ? where stffcode = ? AND subject = ?", dcSchool, True, IIf(v = "", DBNull.Value, v), staffCodes(lstStaff.SelectedIndex), dgvSubjects("Subject", e.RowIndex).Value & "")
    End Sub
End Class
