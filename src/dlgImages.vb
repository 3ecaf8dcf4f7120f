''' <summary>
''' Lets the user pick one image from a list view. Selection events keep the index of the last
''' selected item in the public image field, which the caller reads after the dialog returns OK.
''' </summary>
Public Class dlgImages
    ''' <summary>
    ''' Starts at zero and is never cleared when the selection is cleared, so it always holds the
    ''' last index that was selected.
    ''' </summary>
    Public image As Integer
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' OK does nothing while no item is selected, so the dialog never closes with OK without a
        ' current selection.
        If lvImages.SelectedIndices.Count = 0 Then Return
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub lvImages_ItemSelectionChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.ListViewItemSelectionChangedEventArgs) Handles lvImages.ItemSelectionChanged
        ' This event also fires on deselection; only a selection updates image.
        If e.IsSelected Then image = e.ItemIndex
    End Sub

    Private Sub lvImages_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvImages.MouseDoubleClick
        ' A double-click reuses the OK path, so it too is ignored when nothing is selected.
        OK_Button_Click(sender, New System.EventArgs)
    End Sub

    Private Sub lvImages_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvImages.SelectedIndexChanged

    End Sub
End Class
