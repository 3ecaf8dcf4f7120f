''' <summary>
''' Picks an entry from lstSelection. OK closes the dialog only while an item is selected, and
''' double-clicking the list goes through the same check. Cancel always closes.
''' </summary>
Public Class dlgClassesAdd
    Public l As New List(Of Integer)
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        If (Me.lstSelection.SelectedIndex >= 0) Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub dlgClassesAdd_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

    Private Sub lstSelection_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstSelection.MouseDoubleClick
        ' The OK handler ignores its arguments, so a fresh EventArgs is enough.
        OK_Button_Click(sender, New System.EventArgs)
    End Sub

    Private Sub lstSelection_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstSelection.SelectedIndexChanged

    End Sub
End Class
