''' <summary>
''' Collects a password; on OK with the remember box ticked, it writes an encoded form of the text
''' to the Staff row matched by stffcode and the current Windows domain.
''' </summary>
Public Class dlgPasswordEntry

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        If chkRemember.Checked Then
            ExecuteQuery("Update Staff set EmailPassword = " & ToSqLTextOLE(EncodeEmail(txtpassword.Text), "String") & " where stffcode= " & ToSqLTextOLE(stffcode, "String") & " and domain = " & ToSqLTextOLE(Environment.UserDomainName, "String"), dcSchool, False)
        End If
        ' The dialog closes whether or not anything was saved.
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
