''' <summary>
''' Closes the dialog with an OK or Cancel DialogResult, which a ShowDialog caller reads to learn
''' the chosen button.
''' </summary>
Public Class dlgConfirm

    Private Sub OK_Button_Click(sender As System.Object, e As System.EventArgs) Handles OK_Button.Click

        DialogResult = DialogResult.OK
        Close()

    End Sub

    Private Sub Cancel_Button_Click(sender As System.Object, e As System.EventArgs) Handles Cancel_Button.Click

        DialogResult = DialogResult.Cancel
        Close()

    End Sub

End Class
