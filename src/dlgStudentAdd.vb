''' <summary>
''' Dialog that closes with OK or Cancel as its result and, on load, shows only the gender options
''' allowed by the current school's GenderRange setting.
''' </summary>
Public Class dlgStudentAdd

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub dlgStudentAdd_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim s As String
        Dim r As RadioButton

        ' Appending "" turns a Nothing lookup result into an empty string, which then hides every
        ' option.
        s = LookUpInfo("Select GenderRange from currentschool", 0, 0, dcSchool) & ""
        For Each r In New RadioButton() {optNone, optMale, optFemale}
            ' Case-sensitive test of each caption's first character, so an option is kept and
            ' checked only if that letter appears in the range.
            If s.Contains(r.Text(0)) Then
                r.Visible = True
                r.Checked = True
            Else
                r.Visible = False
                r.Checked = False
            End If
        Next

    End Sub
End Class
