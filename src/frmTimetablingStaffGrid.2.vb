' Prepares the staff timetabling grid each time the form is activated. It caches subject colours,
' loads part-time data and fills the block filter list, then refreshes whichever tab is showing.
' The special-blocks view builds a crosstab of staff against special-block codes and marks in
' green where a staff member teaches a subject with that code. The loading flag is raised while
' the filter list is filled and cleared before index 0 is selected.
Imports System.Drawing.Color
Imports System.ServiceModel

Partial Public Class frmTimetablingStaffGrid
    Inherits SAForm


    Private Sub Form_Activate()
        Dim tr As DataTable
        Dim r As DataRow
        Dim s As String

        loading = True
        tr = GetDatabaseTable("Select distinct subject,backcolour from subjects order by subject", dcSchool)
        ' The dictionary is cleared before refilling so that repeated activations do not add keys
        ' that already exist. Appending "" turns a null colour into an empty string.
        scDictionary.Clear()

        For Each r In tr.Rows
            scDictionary.Add(r.Item("Subject"), r.Item("backcolour") & "")
        Next

        LoadPartTime()

        FillListControl(cmbBlockFilter, "SELECT DISTINCT([Blocks].[BlocksID]) & ': ' &([Blocks].[bYear]) & ' - ' & [Blocks].[Description] & '(B)' AS Expr1,'B' as t, blocks.byear as y, Blocks.Description as d FROM (Blocks LEFT JOIN Options ON Blocks.BlocksID = Options.BlockID) LEFT JOIN OptionSplit ON Options.OptionsID = OptionSplit.OptionsID where blocks.byear<>99 Union SELECT DISTINCT([SuperBlocks].[SuperBlocksID]) & ': ' &([SuperBlocks].[sbYear]) & ' - ' & [SuperBlocks].[Description] & '(S)' AS Expr1,'A' as t, (superblocks.sbyear), SuperBlocks.Description FROM ((Blocks LEFT JOIN Options ON Blocks.BlocksID = Options.BlockID) LEFT JOIN OptionSplit ON Options.OptionsID = OptionSplit.OptionsID) RIGHT JOIN SuperBlocks ON Blocks.SuperblockID = SuperBlocks.SuperBlocksID UNION  SELECT DISTINCT [Subject] & ' (Subject)' AS Expr2, 'SS' AS t, 99 AS Expr1, '' AS Expr3 FROM ((Blocks LEFT JOIN Options ON Blocks.BlocksID = Options.BlockID) LEFT JOIN OptionSplit ON Options.OptionsID = OptionSplit.OptionsID) where [subject] <>'' ORDER BY  Y desc,t,d ", dcSchool, 0, New String() {})
        ' Each entry is inserted at position 0, so the order ends up reversed. The list then
        ' starts with [All], followed by 13(Year) down to 7(Year), then the query rows.
        For Each s In New String() {"7(Year)", "8(Year)", "9(Year)", "10(Year)", "11(Year)", "12(Year)", "13(Year)", "[All]"}
            cmbBlockFilter.Items.Insert(0, s)
        Next
        loading = False

        ' Index 0 is always [All], because it was inserted last.
        If cmbBlockFilter.Items.Count > 0 Then cmbBlockFilter.SelectedIndex = 0

        ' Only the tab that is currently visible is rebuilt on activation.
        If tabStaff.SelectedTab Is tbRoom Then
            FillRoomTimeGrid()
        End If

        If tabStaff.SelectedTab Is tbSpecialBlocks Then
            FillSpecialBlocks()
        End If

    End Sub

    Private Sub FillSpecialBlocks()

        Dim t As DataTable
        Dim c As Integer
        Dim r As Integer


        ' Crosstab query. q1 pairs every special-block code with every staff code. q2 gives the
        ' staff and subject-code pairs from option splits, and each match scores 1 while a
        ' non-match scores 0. The pivot gives one column per code after the staff code and the
        ' total. For example, a staff member with two option splits on subjects coded X shows 2
        ' under X and a total of 2.
        t = GetDatabaseTable(" TRANSFORM Sum(Query2.[Expr1]) AS t " & _
"SELECT Query2.[STFFCODE], Sum(Query2.[Expr1]) AS [Total Of Expr1] " & _
"FROM (SELECT q1.*, IIf([q2].[stffcode] Is Null,0,1) AS Expr1 " & _
"FROM (SELECT SpecialBlocks.Code, Staff.STFFCODE " & _
"FROM SpecialBlocks, Staff)  AS q1 " & _
"LEFT JOIN (SELECT OptionSplit.STFFCODE, Subjects.Code " & _
"FROM (Options INNER JOIN OptionSplit ON Options.OptionsID = OptionSplit.OptionsID) INNER JOIN Subjects ON Options.Subject = Subjects.Subject)  AS q2 ON (q1.code = q2.code) AND (q1.stffcode = q2.stffcode) ) as Query2 " & _
"GROUP BY Query2.[STFFCODE] " & _
"PIVOT Query2.[Code] ", dcSchool)



        If Not t Is Nothing Then
            If Not t.Rows.Count = 0 Then
                Database.FreezeControl(dgvSpecial)

                With dgvSpecial
                    ' Auto-sizing is off while the columns and rows are built and is switched to
                    ' AllCells at the end, so the widths are worked out after the grid is filled.
                    .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None
                    .Columns.Clear()
                    For c = 0 To t.Columns.Count - 1
                        .Columns.Add(t.Columns(c).ColumnName, t.Columns(c).ColumnName)
                        .Columns.Item(c).SortMode = DataGridViewColumnSortMode.Programmatic
                    Next
                    ' Grid rows are created to match the table rows, so the index r lines up with
                    ' the same row in t.
                    .Rows.Add(t.Rows.Count)
                    For r = 0 To .Rows.Count - 1
                        .Rows(r).DefaultCellStyle.BackColor = CType(IIf(r Mod 2 = 0, Color.FromArgb(240, 240, 240), Color.FromArgb(220, 220, 220)), Color)
                        .Rows(r).Cells(0).Value = t.Rows(r).Item(0)
                        .Rows(r).Cells(1).Value = t.Rows(r).Item(1)
                        .Rows(r).Cells(1).Style.BackColor = CType(IIf(r Mod 2 = 0, Color.FromArgb(0, 240, 240), Color.FromArgb(0, 220, 220)), Color)

                    Next
                    For c = 2 To .ColumnCount - 1
                        For r = 0 To .Rows.Count - 1
                            ' Grid columns were added in the same order as the table columns, so c
                            ' indexes both. Zero cells keep the row shading, and any nonzero count
                            ' turns green.
                            If t.Rows(r).Item(c) = 0 Then
                            Else
                                .Rows(r).Cells(c).Style.BackColor = Color.Green
                            End If
                        Next
                    Next
                    .Columns(0).Frozen = True
                    ' The total column is hidden even though it was tinted above. Column 0 stays
                    ' frozen so the staff code remains visible while scrolling horizontally.
                    .Columns(1).Visible = False
                    .Columns(1).Frozen = True
                    .RowHeadersVisible = False

                    .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells

                End With

                Database.UnFreezeControl(dgvSpecial)
            End If
        End If


    End Sub

End Class
