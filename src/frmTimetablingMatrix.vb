''' <summary>
''' The sixth-form option matrix: one column per Year 12 or 13 block, its options down the column
''' in Item order, each with the number of pupils placed in it (OptionList).
''' </summary>
Public Class frmTimetablingMatrix

    Private Sub frmTimetablingMatrix_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        FillMatrix()
    End Sub

    Private Sub rbY12_CheckedChanged(sender As Object, e As System.EventArgs) Handles rbY12.CheckedChanged
        ' Only rbY12 is wired, but its CheckedChanged also fires when it is unchecked, so choosing
        ' Year 13 refills too; until the form is created, Load does the first fill.
        If Created Then FillMatrix()
    End Sub

    Private Sub FillMatrix()
        Dim yr As Integer = IIf(rbY12.Checked, 12, 13)
        Dim blocks As DataTable = GetDatabaseTable("Select BlocksID, Description from Blocks where BYear = " & yr & " order by Description", dcSchool)
        ' The left join and Count(OptionList.StudCode) keep options that no pupil has chosen, and
        ' they show as 0.
        Dim options As DataTable = GetDatabaseTable("Select Options.BlockID, Options.Item, Options.Subject, Count(OptionList.StudCode) as n from (Options inner join Blocks on Options.BlockID = Blocks.BlocksID) " &
                                                    "left join OptionList on Options.OptionsID = OptionList.OptionsID where Blocks.BYear = " & yr & " group by Options.OptionsID, Options.BlockID, Options.Item, Options.Subject order by Options.Item", dcSchool)
        dgvMatrix.Rows.Clear()
        dgvMatrix.Columns.Clear()
        If blocks Is Nothing OrElse options Is Nothing Then Exit Sub
        For Each b As DataRow In blocks.Rows
            dgvMatrix.Columns.Add("B" & b("BlocksID"), b("Description") & "")
            dgvMatrix.Columns("B" & b("BlocksID")).SortMode = DataGridViewColumnSortMode.NotSortable
            Dim r As Integer = 0
            For Each o As DataRow In options.Select("BlockID = " & b("BlocksID"), "Item")
                ' A row is added only when a block needs more rows than exist, so the grid is as
                ' tall as the longest block. Blocks with 3 and 5 options give 5 rows, and the
                ' first column is blank in the last two.
                If r = dgvMatrix.Rows.Count Then dgvMatrix.Rows.Add()
                dgvMatrix("B" & b("BlocksID"), r).Value = o("Subject") & " (" & o("n") & ")"
                r += 1
            Next
        Next
    End Sub
End Class
