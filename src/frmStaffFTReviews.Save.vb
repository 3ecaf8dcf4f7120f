Partial Public Class frmStaffFTReviews
    ''' <summary>
    ''' Mono raises CellValidated before an edited value is committed, so the edit is saved again
    ''' once it has been (CellEndEdit, with the edited cell still current).
    ''' </summary>
    Private Sub dgvReviews_CellEndEdit(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvReviews.CellEndEdit
        dgvReviews_CellValidated(sender, e)
    End Sub
End Class
