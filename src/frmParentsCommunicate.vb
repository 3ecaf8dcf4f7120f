''' <summary>
''' Both handlers, for the first split panel's Paint event and the form's HandleDestroyed event,
''' have empty bodies and take no action.
''' </summary>
Public Class frmParentsCommunicate

    Private Sub SplitContainer1_Panel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles SplitContainer1.Panel1.Paint

    End Sub

    Private Sub frmParentsCommunicate_HandleDestroyed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.HandleDestroyed

    End Sub

End Class
