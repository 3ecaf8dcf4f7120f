Imports System.Data.OleDb

Partial Public Class frmAdminCOLLECT

    ''' <summary>
    ''' Lists the exclusions starting between dtpExFrom and dtpExTo: every pupil's with Show All
    ''' ticked, else only the pupil chosen in cmbExForename. Column 1 is ExclusionsID.
    ''' </summary>
    Private Sub chkShowAll_CheckedChanged(sender As Object, e As EventArgs) Handles chkShowAll.CheckedChanged
        Dim cmd As New OleDbCommand("Select forename & ' ' & surname as Pupil, ExclusionsID, Exclusions.StartDate, Category, Reason, Sessions, InCare, SENProvision from Exclusions inner join students on Exclusions.studcode = students.studcode where Exclusions.StartDate >= ? and Exclusions.StartDate <= ?" _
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

End Class
