Partial Public Class frmSENSupport
    ''' <summary>
    ''' Mono raises CellValidated before an edited value is committed, so the cell is written again
    ''' once it has been.
    ''' </summary>
    Private Sub dgvRecords_CellEndEdit(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvRecords.CellEndEdit
        dgvRecords_CellValidated(sender, e)
    End Sub
End Class
