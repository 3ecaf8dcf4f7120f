''' <summary>
''' The draft timetable's rows (NewTT) for a chosen year: block or superblock, option, teacher,
''' room, day and period.
''' </summary>
Public Class frmTimetablingAdmin

    Private Sub frmTimetablingAdmin_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' Only years below 99 that appear in Blocks are listed, so a year held only in SuperBlocks
        ' is never offered.
        FillListControl(lstYears, "Select distinct BYear from Blocks where BYear < 99 order by BYear", dcSchool, 0)
        If lstYears.Items.Count > 0 Then lstYears.SelectedIndex = 0
    End Sub

    Private Sub lstYears_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles lstYears.SelectedIndexChanged
        If lstYears.SelectedIndex < 0 Then Exit Sub
        ' Val turns the list text into the number used twice in the WHERE clause; "10" gives 10.
        Dim y As Integer = Val(lstYears.Text)
        ' A row is shown when its block or its superblock is of year y; Block falls back to the
        ' superblock's description when the row has no block. Rows are ordered by day, then
        ' period.
        FillTable(dgvTT, "SELECT NewTT.NewTTID, iif(Blocks.Description Is Null, SuperBlocks.Description, Blocks.Description) AS Block, Options.Subject AS [Option], OptionSplit.STFFCODE AS Staff, NewTT.ROOM AS Room, " &
                  "Days.[DAY] & ' ' & Days.Week AS [Day], NewTT.PERIOD AS Period FROM ((((NewTT INNER JOIN Days ON NewTT.[DAY] = Days.DAYID) LEFT JOIN Blocks ON NewTT.BID = Blocks.BlocksID) " &
                  "LEFT JOIN SuperBlocks ON NewTT.SID = SuperBlocks.SuperBlocksID) LEFT JOIN Options ON NewTT.OID = Options.OptionsID) LEFT JOIN OptionSplit ON NewTT.OSID = OptionSplit.OptionSplitID " &
                  "WHERE Blocks.BYear = " & y & " OR SuperBlocks.SBYear = " & y & " ORDER BY NewTT.[DAY], NewTT.PERIOD, Blocks.Description", dcSchool)
        ' NewTTID stays in the grid as the row key but is hidden; the check only runs when the
        ' fill produced that column.
        If dgvTT.Columns.Contains("NewTTID") Then dgvTT.Columns("NewTTID").Visible = False
    End Sub
End Class
