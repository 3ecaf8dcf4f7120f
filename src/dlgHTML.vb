''' <summary>
''' Modal dialog hosting a web browser control; it starts loading a fixed address when the form
''' loads and reports OK or Cancel through DialogResult when either button closes it.
''' </summary>
Public Class dlgHTML

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub WebBrowser1_DocumentCompleted(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles wb.DocumentCompleted

    End Sub

    Private Sub dlgHTML_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Navigation begins during Load, so the page is already loading when the dialog first
        ' appears.
        wb.Navigate("WWW.GOOGLE.CO.UK")
    End Sub
End Class
