' Clearing a special-block column deletes every option, option split and block tied to that
' column's subject, then refreshes the special-blocks grid; form activation is passed on to
' Form_Activate.
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class frmTimetablingStaffGrid
    Inherits EvbeTo.SAForm

#Region "widget events"

    Private Sub mnuClearAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuClearAll.Click
        If dgvSpecial.CurrentCell Is Nothing Then Exit Sub
        ' The column name is used as the special-block code, and appending "" turns a missing
        ' lookup result into an empty string.
        Dim subject As String = LookUpInfo("Select description from specialblocks where code =" & ToSqLText(dgvSpecial.CurrentCell.OwningColumn.Name, "String"), 0, 0, dcSchool) & ""
        If subject > "" Then
            ' Splits and blocks are found by joining to options on subject, so they must be
            ' deleted before the options rows they join to.
            ExecuteQuery("delete from  optionsplit where optionsplitid in (select optionsplitid from optionsplit inner join options on optionsplit.optionsid= options.optionsid where options.subject= " & ToSqLText(subject, "String") & ")", dcSchool, False)
            ExecuteQuery("delete from  blocks where blocksid in (select blocksid from blocks inner join options on blocks.blocksid= options.blockid where options.subject= " & ToSqLText(subject, "String") & ")", dcSchool, False)

            ExecuteQuery("delete from  options where optionsid in (select optionsid from  options  where options.subject= " & ToSqLText(subject, "String") & ")", dcSchool, False)

        End If


        ' The grid is refilled even when no subject was found.
        FillSpecialBlocks()
    End Sub

    Private Sub lstFilledRooms_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstFilledRooms.SelectedIndexChanged

    End Sub

    Private Sub grdRooms_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdRooms.CellContentClick

    End Sub


    Private Sub tbStaff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbStaff.Click

    End Sub

    Private Sub frmTimetablingStaffGrid_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Form_Activate()
    End Sub
#End Region
End Class
