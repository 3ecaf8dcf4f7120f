Imports System.Data.OleDb

Partial Public Class frmAdminCOLLECT

    ''' <summary>
    ''' Lists the exclusions starting between dtpExFrom and dtpExTo: every pupil's with Show All
    ''' ticked, else only the pupil chosen in cmbExForename. Column 1 is ExclusionsID.
    ''' </summary>
    Private Sub chkShowAll_CheckedChanged(sender As Object, e As EventArgs) Handles chkShowAll.CheckedChanged, cmbExForename.SelectedIndexChanged
        Dim cmd As New OleDbCommand("Select forename & ' ' & surname as Pupil, ExclusionsID, Exclusions.StartDate, Exclusions.Category, Exclusions.Reason, Exclusions.Sessions, Exclusions.InCare, Exclusions.SENProvision from Exclusions inner join students on Exclusions.studcode = students.studcode where Exclusions.StartDate >= ? and Exclusions.StartDate <= ?" _
            & IIf(chkShowAll.Checked, "", " and Exclusions.studcode = ?") & " order by Exclusions.StartDate", dcSchool)
        cmd.Parameters.AddWithValue("@from", dtpExFrom.Value.Date)
        cmd.Parameters.AddWithValue("@to", dtpExTo.Value.Date.AddDays(1).AddSeconds(-1))
        If Not chkShowAll.Checked Then cmd.Parameters.AddWithValue("@studcode", If(cmbExForename.SelectedIndex >= 0 AndAlso cmbExForename.SelectedIndex < lexclusion.Count, lexclusion(cmbExForename.SelectedIndex), ""))
        Dim dt As New DataTable
        Try
            Dim da As New OleDbDataAdapter() With {.SelectCommand = cmd}
            da.Fill(dt)
        Catch ex As Exception
        End Try
        dgvExclusions.DataSource = dt
        If dgvExclusions.Columns.Count > 1 Then dgvExclusions.Columns(1).Visible = False
    End Sub

    ''' <summary>Adds the chosen pupil's exclusion; category and reason keep their code (the text before " : ").</summary>
    Private Sub butExAdd_Click(sender As Object, e As EventArgs) Handles butExAdd.Click
        If cmbExForename.SelectedIndex < 0 OrElse cmbExForename.SelectedIndex >= lexclusion.Count Then Exit Sub
        ExecuteQueryWith("Insert into Exclusions (STUDCODE, StartDate, Category, Reason, Sessions, InCare, SENProvision) values (?, ?, ?, ?, ?, ?, ?)", dcSchool, False,
                   lexclusion(cmbExForename.SelectedIndex), dtpExStart.Value.Date, Split(cmbExclusionCategory.Text, " : ")(0), Split(cmbExclusionReason.Text, " : ")(0),
                   CInt(Val(txtExSessions.Text)), chkExInCare.Checked, txtExSEN.Text)
        chkShowAll_CheckedChanged(sender, e)
    End Sub

    ''' <summary>Saves an edited exclusion cell to its column (columns 0 and 1 are the pupil and the id).</summary>
    Private Sub dgvExclusions_CellValidated(sender As Object, e As DataGridViewCellEventArgs) Handles dgvExclusions.CellValidated, dgvExclusions.CellValueChanged
        If e.RowIndex < 0 OrElse e.ColumnIndex < 2 OrElse e.RowIndex >= dgvExclusions.Rows.Count Then Exit Sub
        Dim r As DataGridViewRow = dgvExclusions.Rows(e.RowIndex)
        ExecuteQueryWith("Update Exclusions set [" & dgvExclusions.Columns(e.ColumnIndex).DataPropertyName & "] = ? where ExclusionsID = ?", dcSchool, False, r.Cells(e.ColumnIndex).Value, r.Cells(1).Value)
    End Sub

End Class
