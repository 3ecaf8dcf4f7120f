Imports System.Data.OleDb

''' <summary>
''' The lesson register: the user's lessons on the working date (the first school date on or after
''' the menu date), and for the chosen lesson one mark per pupil of its class, kept in
''' ClassAttendance. The Student cells are FormFileCells carrying the pupil's code for dlgFormFile.
''' </summary>
Public Class frmStaffClassRegistration
    Private CurDate As Date
    Private lessons As DataTable
    Private curclass As String
    Private curperiod As Integer
    Private codes As New List(Of String)
    Private loading As Boolean

    Private Sub frmStaffClassRegistration_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Dim t As DataTable = GetDatabaseTable("Select Code, Description from AbsenceReasonsList order by displayorder", dcSchool)
        dgvCodes.DataSource = t
        For Each r As DataRow In t.Rows
            codes.Add(r("Code") & "")
        Next
        Dim student As New DataGridViewColumn(New FormFileCell) With {.Name = "Student", .HeaderText = "Student", .ReadOnly = True, .Width = 220}
        dgvAttend.Columns.Add(student)
        dgvAttend.Columns.Add("Mark", "Mark")
        dgvAttend.Columns.Add("STUDCODE", "STUDCODE")
        dgvAttend.Columns("STUDCODE").Visible = False
        frmStaffClassRegistration_Activated(sender, e)
    End Sub

    ''' <summary>
    ''' frmMenu calls this when the menu date changes. The lessons are reloaded only when the
    ''' working date has moved, so coming back to the window keeps the chosen lesson.
    ''' </summary>
    Public Sub frmStaffClassRegistration_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Dim d As Object = LookUpInfo("SELECT SchoolDate, DAYID FROM TimetableDates WHERE SchoolDate >= " & ToSqLTextOLE(frmMenu.calDate.Value, "Date") & " ORDER BY SchoolDate", 0, 0, dcSchool)
        If d Is Nothing Then
            lblDate.Text = "No school days from " & Format(frmMenu.calDate.Value, "d MMMM yyyy")
            CurDate = Nothing
            lstLessons.Items.Clear()
            dgvAttend.Rows.Clear()
            Exit Sub
        End If
        If CDate(d) = CurDate AndAlso lessons IsNot Nothing Then Exit Sub
        CurDate = d
        lblDate.Text = Format(CurDate, "dddd d MMMM yyyy")
        Dim dayid As Object = LookUpInfo("SELECT DAYID FROM TimetableDates WHERE SchoolDate = " & ToSqLTextOLE(CurDate, "Date"), 0, 0, dcSchool)
        lessons = GetDatabaseTable("Select Timetable.PERIOD, Timetable.CLSSCODE, Timetable.ROOM from Timetable inner join Classes on Timetable.CLSSCODE = Classes.CLSSCODE where Classes.STFFCODE = " & ToSqLTextOLE(stffcode, "String") & " AND Timetable.[DAY] = " & Val(dayid & "") & " order by Timetable.PERIOD", dcSchool)
        lstLessons.Items.Clear()
        dgvAttend.Rows.Clear()
        For Each r As DataRow In lessons.Rows
            lstLessons.Items.Add("Period " & r("PERIOD") & ": " & r("CLSSCODE") & " (" & r("ROOM") & ")")
        Next
        If lstLessons.Items.Count > 0 Then lstLessons.SelectedIndex = 0
    End Sub

    Private Sub lstLessons_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles lstLessons.SelectedIndexChanged
        If lstLessons.SelectedIndex < 0 OrElse lessons Is Nothing Then Exit Sub
        curclass = lessons.Rows(lstLessons.SelectedIndex)("CLSSCODE")
        curperiod = lessons.Rows(lstLessons.SelectedIndex)("PERIOD")
        loading = True
        dgvAttend.Rows.Clear()
        Dim t As DataTable = GetDatabaseTable("Select students.studcode, surname & ', ' & forename as n, ca.Attendance from (students inner join reps on students.studcode = reps.studcode) left join " &
            "(Select STUDCODE, Attendance from ClassAttendance where AttDate = " & ToSqLTextOLE(CurDate, "Date") & " AND Period = " & curperiod & ") as ca on students.studcode = ca.STUDCODE " &
            "where reps.clsscode = " & ToSqLTextOLE(curclass, "String") & " AND currentstudent = true order by surname, forename", dcSchool)
        For Each r As DataRow In t.Rows
            Dim i As Integer = dgvAttend.Rows.Add(r("n"), r("Attendance") & "", r("studcode"))
            CType(dgvAttend("Student", i), FormFileCell).STUDCODE = r("studcode")
        Next
        loading = False
    End Sub

    ''' <summary>
    ''' A mark must be one of the AbsenceReasonsList codes (any case, saved in the list's spelling);
    ''' anything else is put back to the stored mark. An empty mark removes the pupil's row.
    ''' </summary>
    Private Sub dgvAttend_CellValidated(sender As Object, e As DataGridViewCellEventArgs) Handles dgvAttend.CellValidated, dgvAttend.CellEndEdit
        If loading OrElse e.RowIndex < 0 OrElse e.ColumnIndex < 0 OrElse dgvAttend.Columns(e.ColumnIndex).Name <> "Mark" Then Exit Sub
        Dim cell As DataGridViewCell = dgvAttend(e.ColumnIndex, e.RowIndex)
        Dim studcode As String = dgvAttend("STUDCODE", e.RowIndex).Value & ""
        Dim v As String = Trim(cell.Value & "")
        Dim key As String = " where AttDate = " & ToSqLTextOLE(CurDate, "Date") & " AND Period = " & curperiod & " AND STUDCODE = " & ToSqLTextOLE(studcode, "String")
        Dim stored As Object = LookUpInfo("Select Attendance from ClassAttendance" & key, 0, 0, dcSchool)
        If v > "" Then
            Dim code As String = codes.Find(Function(c) String.Equals(c, v, StringComparison.OrdinalIgnoreCase))
            If code Is Nothing Then
                cell.Value = stored & ""
                Exit Sub
            End If
            v = code
            cell.Value = v
        End If
        If v = "" Then
            If stored IsNot Nothing Then ExecuteQuery("Delete from ClassAttendance" & key, dcSchool, True)
            Exit Sub
        End If
        If stored IsNot Nothing AndAlso stored & "" = v Then Exit Sub
        ExecuteQueryWith(IIf(stored Is Nothing, "Insert into ClassAttendance (Attendance, AttDate, Period, STUDCODE) values (?, ?, ?, ?)",
                             "Update ClassAttendance set Attendance = ? where AttDate = ? AND Period = ? AND STUDCODE = ?"), dcSchool, True, v, CurDate, curperiod, studcode)
    End Sub

    ''' <summary>
    ''' Opens the form-file comment and house points for the selected pupils' cells, or for the
    ''' current pupil when no Student cell is selected.
    ''' </summary>
    Private Sub butFormFile_Click(sender As Object, e As System.EventArgs) Handles butFormFile.Click
        If dgvAttend.CurrentRow Is Nothing Then Exit Sub
        Dim cells As New List(Of FormFileCell)
        For Each c As DataGridViewCell In dgvAttend.SelectedCells
            If TypeOf c Is FormFileCell Then cells.Add(c)
        Next
        Dim d As New dlgFormFile
        d.currentclass = curclass
        d.curdate = CurDate
        d.curperiod = curperiod
        d.curstud = dgvAttend.CurrentRow.Cells("STUDCODE").Value & ""
        If cells.Count > 0 Then d.students = cells
        d.ShowDialog(Me)
    End Sub
End Class
