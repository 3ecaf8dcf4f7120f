Partial Public Class frmStaffKASetup
    ''' <summary>
    ''' Mono raises CellValidated before an edited value is committed, so the row is written again
    ''' once it has been.
    ''' </summary>
    Private Sub dgvStrands_CellEndEdit(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvStrands.CellEndEdit
        dgvStrands_CellValidated(sender, e)
    End Sub

    Private Sub dgvKADescriptors_CellEndEdit(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvKADescriptors.CellEndEdit
        dgvKADescriptors_CellValidated(sender, e)
    End Sub
End Class
