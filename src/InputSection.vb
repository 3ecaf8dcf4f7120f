''' <summary>
''' One question of dlgChange. CreateSections shows the control its type needs; FinalValue reads
''' the answer from that control: the text (T, P, F), the chosen option's index (O), the tick (B),
''' the chosen OptionList item itself (L) or the date (D). Until a control is shown, or when the
''' dialog was cancelled, FinalValue keeps the value it was given, so callers that don't look at
''' the dialog's result still get their "nothing chosen" value.
''' </summary>
Public Class InputSection
    Private mFinalValue As Object
    Private Answer As Control

    Public Property FinalValue() As Object
        Get
            If Answer Is Nothing OrElse (FindForm() IsNot Nothing AndAlso FindForm().DialogResult = DialogResult.Cancel) Then Return mFinalValue
            If Answer Is TextBox1 Then Return TextBox1.Text
            If Answer Is CheckBox1 Then Return CheckBox1.Checked
            If Answer Is ComboBox1 Then Return ComboBox1.SelectedItem
            If Answer Is DateTimePicker1 Then Return DateTimePicker1.Value.Date
            For i As Integer = 0 To 4
                If CType(GroupBox1.Controls("RadioButton" & i), RadioButton).Checked Then Return CStr(i)
            Next
            Return mFinalValue
        End Get
        Set(ByVal value As Object)
            mFinalValue = value
        End Set
    End Property

    ''' <summary>
    ''' Remembers which control CreateSections showed. Visible itself can't tell later: it reads
    ''' False for every control once the dialog is hidden.
    ''' </summary>
    Private Sub TextBox1_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.VisibleChanged, CheckBox1.VisibleChanged, ComboBox1.VisibleChanged, DateTimePicker1.VisibleChanged, GroupBox1.VisibleChanged
        If CType(sender, Control).Visible Then Answer = sender
    End Sub

    Private Sub butBrowse_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butBrowse.Click
        Dim ofd As New OpenFileDialog
        ofd.FileName = TextBox1.Text
        If ofd.ShowDialog(Me) = DialogResult.OK Then TextBox1.Text = ofd.FileName
    End Sub
End Class
