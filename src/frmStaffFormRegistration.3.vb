' Switches the attendance grid between views from its period radio buttons, return and home
' buttons, and opens or closes the codes panel. Each view change sets the shared displaycode and
' reloads dgvAttend through FillAttend. butRegReturn and butHome fall back to olddisplaycode.
Partial Public Class frmStaffFormRegistration
    Inherits SAForm

    Private Sub rbDay_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbYear.CheckedChanged, rbHalfTerm.CheckedChanged, rbWeek.CheckedChanged, rbDay.CheckedChanged
        If (sender Is rbDay Or sender Is rbHalfTerm Or sender Is rbWeek Or sender Is rbYear) And sender.text > "" Then

            ' The third letter of the button's name picks the view, so rbDay gives "d", rbWeek
            ' "w", rbHalfTerm "h" and rbYear "y".
            displaycode = StrConv(Mid(sender.naME, 3, 1), VbStrConv.Lowercase)
            ' The grid is frozen while FillAttend rebuilds it and unfrozen afterwards.
            FreezeControl(dgvAttend)
            FillAttend(displaycode)
            UnFreezeControl(dgvAttend)


        End If
    End Sub

    Private Sub butRegReturn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butRegReturn.Click
        ' Runs the grid's validation for the current cell so a pending edit is handled before the
        ' view changes. This needs a current cell.
        dgvAttend_CellValidated(sender, New DataGridViewCellEventArgs(dgvAttend.CurrentCell.ColumnIndex, dgvAttend.CurrentCell.RowIndex))
        displaycode = olddisplaycode
        FillAttend(displaycode)
        GroupBox1.Visible = True
        butRegReturn.Visible = False
    End Sub

    Private Sub mnuCodes_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuCodes.Click
        scAttend.Panel2Collapsed = False
    End Sub

    Private Sub butCodesClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butCodesClose.Click
        scAttend.Panel2Collapsed = True
    End Sub

    Private Sub butHome_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butHome.Click

        ' Any saved view other than "s" is restored. If there is no saved view, the day view is
        ' used.
        If olddisplaycode <> "s" And olddisplaycode > "" Then
            displaycode = olddisplaycode
        Else
            displaycode = "d"
        End If

        ' Resets the menu's shared date to today before the grid reloads.
        frmMenu.calDate.Value = Now.Date
        FillAttend(displaycode)
        GroupBox1.Visible = True
    End Sub


    Private Sub frmStaffFormRegistration_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LostFocus

    End Sub
End Class
