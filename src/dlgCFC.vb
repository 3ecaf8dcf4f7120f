''' <summary>
''' Enables OK only when both the concern and strategies boxes hold text, and flags in
''' TextHasChanged any edit made after the form loads.
''' </summary>
Public Class dlgCFC
    Public TextHasChanged As Boolean = False
    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub txtConcern_TextChanged(sender As Object, e As EventArgs) Handles txtConcern.TextChanged, txtStrategies.TextChanged
        With Me
            ' Appending "" turns a Nothing Text into "", so a blank or whitespace-only box keeps
            ' OK disabled.
            .OK_Button.Enabled = Trim(.txtConcern.Text & "") > "" And Trim(.txtStrategies.Text & "") > ""
            TextHasChanged = True
        End With
    End Sub

    Private Sub dlgCFC_Load(sender As System.Object,
               e As System.EventArgs) Handles MyBase.Load
        ' Discards any change flagged before the form loaded, so only later edits count.
        TextHasChanged = False
    End Sub
End Class
