Imports System.Data.OleDb

''' <summary>
''' A subject teacher's reviews (HTRs) for one class at a time: one row per pupil and one column
''' per HTRFields field of the class's year, for the review round open on the menu date.
''' </summary>
Public Class frmStaffReviews
    Private currentround As Integer
    Private currentclass As String
    Private dontupdate As Boolean
    ''' <summary>Listvalues of each field, keyed by field name; an empty list accepts any text.</summary>
    Private lists As New Dictionary(Of String, String)

    Private Sub frmStaffReviews_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        FillListControl(lstClass, "Select clsscode from classes where htr = true AND stffcode = " & ToSqLTextOLE(stffcode, "String") & " order by " & SQLVal("clsscode", 2) & ", clsscode", dcSchool, 0)
        If lstClass.Items.Count > 0 Then
            lstClass.SelectedIndex = 0
        Else
            MsgBox("You don't appear to have any classes to review. If this is wrong, please contact IT Support")
            CloseFlag = True
        End If
    End Sub

    Private Sub frmStaffReviews_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        If CloseFlag Then Me.Close()
    End Sub

    ''' <summary>
    ''' The round is the newest HTRDates row started by the menu date whose Years hold the class's
    ''' year. Missing HTRs rows for the class's pupils are made first, as frmStaffFTReviews does,
    ''' so every edit has a row to update.
    ''' </summary>
    Public Sub lstClass_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstClass.SelectedIndexChanged
        If lstClass.SelectedIndex < 0 Then Exit Sub
        dontupdate = True
        currentclass = lstClass.Text
        Dim cls As String = ToSqLTextOLE(currentclass, "String")
        Dim years As String = " Years like '%/" & Val(Mid(currentclass, 1, 2)) & "/%' "
        currentround = Val(LookUpInfo("Select HTRDatesid from HTRDates where startdate <= " & ToSqLTextOLE(frmMenu.calDate.Value, "Date") & " AND" & years & "order by startdate desc", 0, 0, dcSchool) & "")
        dgvReviews.Columns.Clear()
        lists.Clear()
        lblDescription.Text = ""
        If currentround = 0 Then
            lblReview.Text = "No review round has started for " & currentclass
        Else
            lblReview.Text = "Round " & LookUpInfo("Select HTRRound & ': ' & startdate & ' - ' & enddate from HTRDates where HTRDatesID = " & currentround, 0, 0, dcSchool)
            ExecuteQuery("INSERT INTO HTRs ( STUDCODE, CLSSCODE, DatesID ) SELECT Reps.STUDCODE, Reps.CLSSCODE, " & currentround & " FROM (Reps INNER JOIN Students ON Reps.STUDCODE = Students.STUDCODE) LEFT JOIN " &
                         "(SELECT STUDCODE FROM HTRs WHERE CLSSCODE = " & cls & " AND DatesID = " & currentround & ") AS q ON Reps.STUDCODE = q.STUDCODE WHERE Students.currentstudent = True AND Reps.CLSSCODE = " & cls & " AND q.STUDCODE Is Null", dcSchool, False)
            Dim fields As DataTable = GetDatabaseTable("Select * from HTRFields where" & years & "order by displayorder", dcSchool)
            Dim rows As DataTable = GetDatabaseTable("Select Students.surname & ', ' & Students.forename as n, HTRs.* from HTRs inner join Students on HTRs.STUDCODE = Students.STUDCODE where HTRs.CLSSCODE = " & cls & " AND HTRs.DatesID = " & currentround & " AND Students.currentstudent = true order by surname, forename", dcSchool)
            With dgvReviews
                .Columns.Add("Student", "Student")
                .Columns.Add("STUDCODE", "STUDCODE")
                .Columns("Student").ReadOnly = True
                .Columns("Student").Frozen = True
                .Columns("Student").Width = 200
                .Columns("STUDCODE").Visible = False
                For Each f As DataRow In fields.Rows
                    .Columns.Add(f("fieldname"), f("fieldname"))
                    With .Columns(f("fieldname"))
                        .Width = Val(f("width") & "")
                        .ReadOnly = f("Type") & "" = "R"
                        .ToolTipText = f("Description") & ""
                        .SortMode = DataGridViewColumnSortMode.NotSortable
                    End With
                    lists(f("fieldname")) = f("Listvalues") & ""
                Next
                For Each r As DataRow In rows.Rows
                    Dim i As Integer = .Rows.Add(r("n"), r("STUDCODE"))
                    For Each f As DataRow In fields.Rows
                        .Rows(i).Cells(f("fieldname")).Value = r(f("fieldname")) & ""
                    Next
                Next
            End With
        End If
        dontupdate = False
    End Sub

    Private Sub dgvReviews_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvReviews.CellEnter
        If e.ColumnIndex >= 0 Then lblDescription.Text = dgvReviews.Columns(e.ColumnIndex).ToolTipText
    End Sub

    ''' <summary>
    ''' A value must be in the field's Listvalues ("/A/B/C/", any case) and takes the list's
    ''' spelling; a value not in the list is put back to the stored one. Empty clears the field.
    ''' </summary>
    Private Sub dgvReviews_CellValidated(sender As Object, e As DataGridViewCellEventArgs) Handles dgvReviews.CellValidated, dgvReviews.CellEndEdit
        If dontupdate OrElse e.RowIndex < 0 OrElse e.ColumnIndex < 0 OrElse e.ColumnIndex >= dgvReviews.Columns.Count Then Exit Sub
        Dim f As String = dgvReviews.Columns(e.ColumnIndex).Name
        Dim cell As DataGridViewCell = dgvReviews(e.ColumnIndex, e.RowIndex)
        If Not lists.ContainsKey(f) OrElse cell.ReadOnly Then Exit Sub
        Dim studcode As String = dgvReviews.Rows(e.RowIndex).Cells("STUDCODE").Value & ""
        Dim v As String = Trim(cell.Value & "")
        If lists(f) > "" AndAlso v > "" Then
            Dim at As Integer = UCase(lists(f)).IndexOf("/" & UCase(v) & "/")
            If at < 0 Then
                cell.Value = LookUpInfo("Select [" & f & "] from HTRs where DatesID = " & currentround & " AND CLSSCODE = " & ToSqLTextOLE(currentclass, "String") & " AND STUDCODE = " & ToSqLTextOLE(studcode, "String"), 0, 0, dcSchool) & ""
                Exit Sub
            End If
            v = Mid(lists(f), at + 2, v.Length)
            cell.Value = v
        End If
        ExecuteQueryWith("Update HTRs set [" & f & "] = ? where DatesID = ? AND CLSSCODE = ? AND STUDCODE = ?", dcSchool, True, v, currentround, currentclass, studcode)
    End Sub

    ''' <summary>
    ''' Called by frmMenu.ExportPrint; choosing the entry makes DialogWord call ExportChangeChoice.
    ''' </summary>
    Public Sub CreatePrintMenu(ByVal d As DialogWord)
        d.gbItems.Text = "Classes"
        d.cmbWhat.Items.AddRange(New Object() {"Reviews for Class"})
        d.gbWhat.Visible = True
        d.cmbWhat.SelectedIndex = 0
    End Sub

    Public Overrides Sub ExportChangeChoice(ByVal d As DialogWord)
        d.clbItems.Items.Clear()
        d.lblDescription.Text = "Class"
        d.chkRevealList.Text = "Show All Classes"
        d.TypeDescription = "Class"
        For Each c As Object In lstClass.Items
            d.clbItems.Items.Add(c)
        Next
        If lstClass.SelectedIndex >= 0 Then
            d.clbItems.SetItemChecked(lstClass.SelectedIndex, True)
            d.lblChoice.Text = lstClass.Text
        End If
    End Sub
End Class
