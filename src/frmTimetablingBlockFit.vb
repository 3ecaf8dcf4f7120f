''' <summary>
''' How a year's blocks fit the draft timetable: the day x period grid of the blocks (and, over
''' them, the superblocks) NewTT puts in each slot, with the count of periods the year uses as the
''' setup wizard counts them.
''' </summary>
Public Class frmTimetablingBlockFit

    Private Sub frmTimetablingBlockFit_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        For Each y As String in CStr(LookUpInfo("Select NCYears from currentschool", 0, 0, dcSchool) & "").Split("/")
            If y > "" Then lstYears.Items.Add(y)
        Next
        If lstYears.Items.Count > 0 Then lstYears.SelectedIndex = 0
    End Sub

    Private Sub lstYears_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles lstYears.SelectedIndexChanged
        If lstYears.SelectedIndex < 0 Then Exit Sub
        Dim y As String = lstYears.Text
        FillTimetable(y, True, dgvFit, y, "BL", Now.Date, True, "N"c)
        lblPeriods.Text = "Periods used in timetable by Year " & y & ": " &
            FindRecords("Select distinct period,newtt.day from ((newtt inner join blocks on newtt.bid = blocks.blocksid) inner join days on newtt.day=days.dayid) inner join lessons on newtt.period=lessons.lesson and days.lessonpatternid = lessons.patternid  where blocks.byear=" & ToSqLTextOLE(y, "Integer") & "  ", dcSchool)
    End Sub
End Class
