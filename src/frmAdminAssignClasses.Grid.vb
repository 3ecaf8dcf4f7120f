Partial Public Class frmAdminAssignClasses

    ''' <summary>
    ''' The grid cell of crosstab row x, pivot column i: the pupil's row found by code (crosstab column 2, grid
    ''' column 1) and the class's column by name, as the crosstab sorts neither like the tree nor like the class list.
    ''' </summary>
    Private Function CrossCell(ByVal dt As DataTable, ByVal x As Integer, ByVal i As Integer) As DataGridViewCell
        Dim r As DataGridViewRow = dgvAssign.Rows.Cast(Of DataGridViewRow).First(Function(g) g.Cells(1).Value & "" = dt.Rows(x)(2) & "")
        Return r.Cells("C" & dt.Columns(i).ColumnName)
    End Function

End Class
