''' <summary>
''' Deletes the booking for each ticked item in a checklist backed by the public table t, then
''' closes with OK, or closes with Cancel.
''' </summary>
Public Class dlgBooking
    Public t As DataTable

    'deletes any ticked bookings
    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        Dim intIndex As Integer
        If chkBookings.CheckedItems.Count > 0 Then
            'One or more bookings were ticked for deletion
            For intIndex = 0 To chkBookings.Items.Count - 1
                If chkBookings.GetItemChecked(intIndex) Then
                    ' The item's position doubles as its row position in t, so the list must hold
                    ' one item per row in t's order.
                    ExecuteQuery("Delete  from booking where bookingid=" & t.Rows(intIndex)("bookingid"), dcSchool, True)
                End If
            Next
        End If
        DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
