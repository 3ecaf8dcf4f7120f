Imports System.Data.OleDb

''' <summary>
''' Key assessment marks for a class: one row per pupil and one column per KAD of the class's
''' subject and year. A KA column is named "K" and its KADID, which is how dgvKA_CellValidated and
''' CreateKAIndividualGraph read the assessment back from the grid.
''' </summary>
Public Class frmStaffKAs
    Private kaScores As New Dictionary(Of String, Single)
    Private kaSubject As String

    ''' <summary>
    ''' The first letter of StartFlag picks the classes, as frmStaffKASetup picks subjects: A all
    ''' academic classes, F and D the classes of the faculty or department stffcode heads, anything
    ''' else the user's own classes.
    ''' </summary>
    Private Sub frmStaffKAs_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Dim sql As String = "Select classes.clsscode from classes inner join subjects on classes.subject = subjects.subject "
        Select Case Mid(StartFlag, 1, 1)
            Case "A"
                sql &= "where subjects.AcademicSubject = true"
            Case "F"
                sql = "Select classes.clsscode from (classes inner join subjects on classes.subject = subjects.subject) inner join Faculties on subjects.Faculty = Faculties.FacultyName where Faculties.HeadID = " & ToSqLTextOLE(stffcode, "String")
            Case "D"
                sql = "Select classes.clsscode from (classes inner join subjects on classes.subject = subjects.subject) inner join departments on subjects.department = departments.DepartmentName where departments.HeadID = " & ToSqLTextOLE(stffcode, "String")
            Case Else
                sql &= "where classes.stffcode = " & ToSqLTextOLE(stffcode, "String")
        End Select
        FillListControl(cmbClass, sql & " order by " & SQLVal("classes.clsscode", 2) & ", classes.clsscode", dcSchool, 0)
        FillDictionaryStrSng(kaScores, "Select KAGradeDescriptor, KAGradeValue from KAGrade", dcSchool, 0, 1)
        If cmbClass.Items.Count > 0 Then
            cmbClass.SelectedIndex = 0
        Else
            MsgBox("You don't appear to have access to any classes. Please contact your Administrator")
            CloseFlag = True
        End If
    End Sub

    Private Sub frmStaffKAs_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        If CloseFlag Then Me.Close()
    End Sub

    ''' <summary>
    ''' KAD rows belong to the KA subject of the class's subject (as frmStaffReports joins them) and
    ''' to the year in the first two characters of the class code.
    ''' </summary>
    Private Sub cmbClass_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cmbClass.SelectedIndexChanged
        Dim cls As String = ToSqLTextOLE(cmbClass.Text, "String")
        kaSubject = LookUpInfo("Select subjects.KASubject from classes inner join subjects on classes.subject = subjects.subject where classes.clsscode = " & cls, 0, 0, dcSchool) & ""
        Dim kadWhere As String = " KAD.Subject = " & ToSqLTextOLE(kaSubject, "String") & " AND KAD.[Year] = " & ToSqLTextOLE(Val(Mid(cmbClass.Text, 1, 2)), "String")
        Dim kad As DataTable = GetDatabaseTable("Select KADID, Label, Description from KAD where" & kadWhere & " order by KAIndex, KADID", dcSchool)
        Dim pupils As DataTable = GetDatabaseTable("Select students.studcode, surname & ', ' & forename as n from students inner join reps on students.studcode = reps.studcode where reps.clsscode = " & cls & " AND currentstudent = true order by surname, forename", dcSchool)
        Dim marks As DataTable = GetDatabaseTable("Select KA.STUDCODE, KA.KADID, KA.KALevel from (KA inner join KAD on KA.KADID = KAD.KADID) inner join reps on KA.STUDCODE = reps.studcode where reps.clsscode = " & cls & " AND" & kadWhere, dcSchool)
        lblDescription.Text = ""
        With dgvKA
            .Columns.Clear()
            .Columns.Add("Student", "Student")
            .Columns.Add("STUDCODE", "STUDCODE")
            .Columns("Student").ReadOnly = True
            .Columns("Student").Frozen = True
            .Columns("Student").Width = 200
            .Columns("STUDCODE").Visible = False
            If kad Is Nothing OrElse pupils Is Nothing Then Exit Sub
            For Each r As DataRow In kad.Rows
                .Columns.Add("K" & r("KADID"), r("Label") & "")
                .Columns("K" & r("KADID")).ToolTipText = r("Description") & ""
                .Columns("K" & r("KADID")).SortMode = DataGridViewColumnSortMode.NotSortable
            Next
            Dim rowOf As New Dictionary(Of String, Integer)
            For Each r As DataRow In pupils.Rows
                rowOf(r("studcode") & "") = .Rows.Add(r("n"), r("studcode"))
            Next
            For Each r As DataRow In marks.Rows
                If rowOf.ContainsKey(r("STUDCODE") & "") AndAlso .Columns.Contains("K" & r("KADID")) Then .Rows(rowOf(r("STUDCODE") & "")).Cells("K" & r("KADID")).Value = r("KALevel") & ""
            Next
        End With
    End Sub

    ''' <summary>
    ''' Saves one mark to KA. It works from the grid it is given (sender), because
    ''' Database.PasteIntoGrid calls it through the form's default instance for each pasted cell.
    ''' An unchanged mark is not written again, so moving across cells keeps DateGiven.
    ''' </summary>
    Public Sub dgvKA_CellValidated(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvKA.CellValidated, dgvKA.CellEndEdit
        Dim g As DataGridView = sender
        If e.RowIndex < 0 OrElse e.RowIndex >= g.Rows.Count OrElse e.ColumnIndex < 0 OrElse e.ColumnIndex >= g.Columns.Count Then Exit Sub
        Dim kadid As String = Mid(g.Columns(e.ColumnIndex).Name, 2)
        If Not g.Columns(e.ColumnIndex).Name.StartsWith("K") OrElse Not IsNumeric(kadid) Then Exit Sub
        Dim studcode As String = g.Rows(e.RowIndex).Cells("STUDCODE").Value & ""
        Dim level As String = Trim(g(e.ColumnIndex, e.RowIndex).Value & "")
        Dim old As Object = LookUpInfo("Select KALevel from KA where KADID = " & CInt(kadid) & " AND STUDCODE = " & ToSqLTextOLE(studcode, "String"), 0, 0, dcSchool)
        Dim sql As String = "Update KA set KALevel = ?, DateGiven = ? where KADID = ? AND STUDCODE = ?"
        If old Is Nothing Then
            If level = "" Then Exit Sub
            sql = "Insert into KA (KALevel, DateGiven, KADID, STUDCODE) values (?, ?, ?, ?)"
        ElseIf old & "" = level Then
            Exit Sub
        End If
        ExecuteQueryWith(sql, dcSchool, True, level, Now.Date, CInt(kadid), studcode)
    End Sub

    Private Sub dgvKA_KeyDown(sender As Object, e As KeyEventArgs) Handles dgvKA.KeyDown
        If e.Control AndAlso e.KeyCode = Keys.V AndAlso dgvKA.CurrentCell IsNot Nothing Then
            PasteIntoGrid(dgvKA)
            e.Handled = True
        End If
    End Sub

    Private Sub dgvKA_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvKA.CellClick
        If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Exit Sub
        CreateKAIndividualGraph(dgvKA, e, dgvKA.Rows(e.RowIndex).Cells("STUDCODE").Value & "", kaSubject, kaScores, chtStudent, chtSubjects, lblDescription, "StaffKA")
    End Sub
End Class
