' Edits the setup wizard's house list: adding asks for a name and inserts a Houses row, removing
' asks for confirmation and deletes the selected row by its id, and both reload the grid through
' FillHousesColours.
Imports System.Drawing.Printing


Partial Public Class frmSetupWizard
    Inherits SAForm

    Private Sub butHouseAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butHouseAdd.Click
        Dim q As String = ""
        q = InputBox("Enter New House Name", "New House") & ""
        ' Any non-empty string compares greater than "", so a cancelled or blank InputBox inserts
        ' nothing.
        If q > "" Then
            Database.ExecuteQuery("Insert Into Houses (House) values (" & Database.ToSqLTextOLE(q, "String") & ")", Database.dcSchool, False)
            FillHousesColours()
        End If
    End Sub

    Private Sub butHouseRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butHouseRemove.Click
        ' CurrentRow is Nothing when the grid has no current cell.
        If dgvHouseColour.CurrentRow IsNot Nothing AndAlso dgvHouseColour.CurrentRow.Index >= 0 Then
            If MsgBox("Are you sure you wish to remove " & dgvHouseColour.CurrentRow.Cells(1).Value, MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
                ' Cells(0) supplies the housesid key, while Cells(1) gives the name shown in the
                ' prompt.
                Database.ExecuteQuery("Delete from  Houses where housesid=" & dgvHouseColour.CurrentRow.Cells(0).Value, Database.dcSchool, False)
            End If
            ' The grid reloads even when the user answers No.
            FillHousesColours()
        End If
    End Sub

    Private Sub dgvHouseColour_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvHouseColour.CellContentClick
    End Sub

    Private Sub dgvDayPattern_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvDayPattern.CellContentClick

    End Sub
End Class
