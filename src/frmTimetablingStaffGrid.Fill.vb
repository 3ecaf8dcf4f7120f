Partial Public Class frmTimetablingStaffGrid
    Inherits SAForm

    ''' <summary>
    ''' The part-time tab: lstPartTimeStaff, then grdPTStaff with day and period in columns 0 and 1
    ''' (hidden, read by mnuPopup) and one column per part-time staff code, one row per teaching
    ''' period, each cell the subject taught then ("Not In" for a part-time mark).
    ''' </summary>
    Private Sub LoadPartTime()
        FillPartTimeStaff()
        ' Each day is joined to the lessons of its pattern, keeping teaching periods that are not
        ' breaks; the third column, "day week description", becomes the row header.
        Dim slots As DataTable = GetDatabaseTable("Select days.dayid, lessons.lesson, days.[day] & ' ' & days.week & ' ' & lessons.description from days inner join lessons on days.lessonpatternid = lessons.patternid where lessons.teachingperiod = true and lessons.breakperiod = false order by days.dayid, lessons.lesson", dcSchool)
        ' A full-time teacher still gets a column if any of their option splits has the subject
        ' "Not In".
        Dim staff As DataTable = GetDatabaseTable("Select stffcode from staff where teaching = true and (fte < 1 or stffcode in (select optionsplit.stffcode from optionsplit inner join options on optionsplit.optionsid = options.optionsid where options.subject = 'Not In')) order by stffcode", dcSchool)
        ' The whole timetable is read once, and each cell filters it in memory below.
        Dim tt As DataTable = GetDatabaseTable("Select optionsplit.stffcode, newtt.[day], newtt.period, options.subject from (newtt inner join optionsplit on newtt.osid = optionsplit.optionsplitid) inner join options on optionsplit.optionsid = options.optionsid", dcSchool)
        With grdPTStaff
            .Rows.Clear()
            .Columns.Clear()
            ' The grid is cleared before this check, so a failed query leaves an empty grid rather
            ' than the old one.
            If slots Is Nothing OrElse staff Is Nothing OrElse tt Is Nothing Then Exit Sub
            .AllowUserToAddRows = False
            .ReadOnly = True
            .Columns.Add("Day", "Day")
            .Columns.Add("Period", "Period")
            ' Because the two hidden columns come first, staff columns start at index 2, where the
            ' cell loop begins.
            .Columns(0).Visible = False
            .Columns(1).Visible = False
            For Each s As DataRow In staff.Rows
                ' The column name is the staff code, which the per-cell filter reads back.
                .Columns.Add(s(0) & "", s(0) & "")
            Next
            For Each sl As DataRow In slots.Rows
                Dim r As Integer = .Rows.Add()
                .Rows(r).HeaderCell.Value = sl(2) & ""
                .Rows(r).Cells(0).Value = sl("dayid")
                .Rows(r).Cells(1).Value = sl("lesson")
                For c As Integer = 2 To .Columns.Count - 1
                    Dim subjects As New List(Of String)
                    ' Doubling apostrophes keeps a code such as O'B from breaking the filter
                    ' expression; day and period are numbers, so they go in unquoted.
                    For Each l As DataRow In tt.Select("stffcode = '" & Replace(.Columns(c).Name, "'", "''") & "' and day = " & sl("dayid") & " and period = " & sl("lesson"))
                        subjects.Add(l("subject") & "")
                    Next
                    .Rows(r).Cells(c).Value = String.Join("/", subjects)
                    ' "Not In" takes precedence over a clash. "Maths/Not In" is grey, "Maths/Art"
                    ' is black with white text, "Maths" alone gets its subject colour, and an
                    ' empty cell keeps the default.
                    If subjects.Contains("Not In") Then
                        .Rows(r).Cells(c).Style.BackColor = Color.Gray
                    ElseIf subjects.Count > 1 Then
                        .Rows(r).Cells(c).Style.BackColor = Color.Black
                        .Rows(r).Cells(c).Style.ForeColor = Color.White
                    ElseIf subjects.Count = 1 Then
                        .Rows(r).Cells(c).Style.BackColor = FindSubjectColor(subjects(0))
                    End If
                Next
            Next
            .AutoResizeRowHeadersWidth(DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders)
        End With
    End Sub

    ''' <summary>
    ''' A staff cell clicked: its lessons in lstBlocks (ids in lTT), the staff member's free periods
    ''' in lstFreeSlots, the markers on its column and row, and gbDetails beside it.
    ''' </summary>
    Private Sub grdStaff_CellClick(sender As Object, e As DataGridViewCellEventArgs)
        ' Clicks on a header or on either of the first two columns hide the details box instead.
        If e.RowIndex < 0 OrElse e.ColumnIndex < 2 Then
            gbDetails.Visible = False
            Exit Sub
        End If
        ' The clicked cell becomes current because the colour test below and butSwapClass_Click
        ' read CurrentCell, and butSwapClass_Click calls this handler with made-up arguments.
        If grdStaff.CurrentCell Is Nothing OrElse grdStaff.CurrentCell.RowIndex <> e.RowIndex OrElse grdStaff.CurrentCell.ColumnIndex <> e.ColumnIndex Then grdStaff.CurrentCell = grdStaff(e.ColumnIndex, e.RowIndex)
        FillStaffClasses()
        FindFreeSlots()
        lstSwap.Items.Clear()
        If lstBlocks.Items.Count > 0 Then lstBlocks.SelectedIndex = 0
        If grdStaff.CurrentCell.Style.BackColor = Color.Black Then RevealClashes(e.RowIndex, grdStaff.Columns(e.ColumnIndex).Name)

        Dim rc As Rectangle = grdStaff.GetCellDisplayRectangle(e.ColumnIndex, e.RowIndex, False)
        ' The cell's grid-relative rectangle is turned into screen coordinates and then into
        ' coordinates of the markers' parent.
        Dim p As Point = lsVertical.Parent.PointToClient(grdStaff.PointToScreen(rc.Location))
        ' Scrolled-away content is added back. With the first shown row at 10 and rows 22 pixels
        ' high, 220 is added, and the tab header height (tabStaff minus tbStaff) is taken off.
        TopLeftPosition = New Point(p.X - 1 + grdStaff.HorizontalScrollingOffset, p.Y - (tabStaff.Height - tbStaff.Height) + 5 + Math.Max(grdStaff.FirstDisplayedScrollingRowIndex, 0) * grdStaff.RowTemplate.Height)
        lsVertical.Left = p.X
        lsHorizontal.Top = p.Y
        lsVertical.BringToFront()
        lsHorizontal.BringToFront()
        lsVertical.Visible = True
        lsHorizontal.Visible = True
        ' The box sits just below and right of the cell. If it overflows its parent it flips to
        ' the left or above, clamped at 0. For example, a cell at x 700 and 60 wide with a
        ' 200-wide box in an 800-wide parent gives right 960, so left becomes 500.
        gbDetails.Left = lsVertical.Left + rc.Width
        gbDetails.Top = lsHorizontal.Top + rc.Height
        If gbDetails.Parent IsNot Nothing Then
            If gbDetails.Right > gbDetails.Parent.ClientSize.Width Then gbDetails.Left = Math.Max(lsVertical.Left - gbDetails.Width, 0)
            If gbDetails.Bottom > gbDetails.Parent.ClientSize.Height Then gbDetails.Top = Math.Max(lsHorizontal.Top - gbDetails.Height, 0)
        End If
        gbDetails.Visible = True
        gbDetails.BringToFront()
    End Sub

    Private Sub butSwapClass_Click(sender As Object, e As EventArgs) Handles butSwapClass.Click
        ' A lesson in lstBlocks, a target in lstSwap and a current cell are all required.
        If lstBlocks.SelectedIndex < 0 OrElse lstSwap.SelectedIndex < 0 OrElse grdStaff.CurrentCell Is Nothing Then Exit Sub
        If chkConfirm.Checked Then
            ' DefaultButton2 makes No the default answer.
            If MsgBox("Give " & lstBlocks.SelectedItem & " to " & lstSwap.SelectedItem, MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2 Or MsgBoxStyle.Critical, "Class Swap") = MsgBoxResult.No Then Exit Sub
        End If
        Dim newstaff As String = lstSwap.SelectedItem & ""
        ' The old teacher is read before the update, because afterwards newtt.osid points at the
        ' new split.
        Dim oldstaff As String = LookUpInfo("Select stffcode from newtt inner join optionsplit on newtt.osid = optionsplit.optionsplitid where newtt.newttid = " & lTT(lstBlocks.SelectedIndex), 0, 0, dcSchool) & ""
        ' lTT runs parallel to lstBlocks and holds newtt ids; lStaff runs parallel to lstSwap and
        ' holds the option split id that takes the lesson.
        ExecuteQuery("Update newtt set osid = " & lStaff(lstSwap.SelectedIndex) & " where newttid = " & lTT(lstBlocks.SelectedIndex), dcSchool, False)
        Dim col As Integer = grdStaff.CurrentCell.ColumnIndex
        Dim row As Integer = grdStaff.CurrentCell.RowIndex
        FillStaffTimeGrid(col, row)
        For Each s As String In New String() {oldstaff, newstaff}
            ' The old and new teachers' columns are refilled with the same row argument if they
            ' exist and differ from the clicked column; an empty code is skipped.
            If s > "" AndAlso grdStaff.Columns.Contains(s) AndAlso grdStaff.Columns(s).Index <> col Then FillStaffTimeGrid(grdStaff.Columns(s).Index, row)
        Next
        ' Replaying the click refreshes the lists and repositions the markers and box for the
        ' changed cell.
        grdStaff_CellClick(sender, New DataGridViewCellEventArgs(col, row))
    End Sub

    Private Sub lstSwap_DoubleClick(sender As Object, e As EventArgs) Handles lstSwap.DoubleClick
        ' A double-click swaps through the same path, including the confirmation.
        butSwapClass_Click(sender, New System.EventArgs)
    End Sub

    ''' <summary>
    ''' FillStaffTimeGrid picks the first staff cell while the new grid is hidden and 100 pixels wide;
    ''' Mono then lays the frozen period columns out of view, so the cell is picked again once the grid
    ''' is shown at its size.
    ''' </summary>
    Private Sub grdStaff_VisibleChanged(sender As Object, e As EventArgs) Handles grdStaff.VisibleChanged, grdStaff.SizeChanged
        If Not grdStaff.Visible OrElse grdStaff.CurrentCell Is Nothing Then Exit Sub
        Dim c As DataGridViewCell = grdStaff.CurrentCell
        ' Setting the same cell again would do nothing, so it is cleared first and the scroll
        ' returns to the left edge before it is set back.
        grdStaff.CurrentCell = Nothing
        grdStaff.HorizontalScrollingOffset = 0
        grdStaff.CurrentCell = c
    End Sub

    Private Sub tabStaff_Deselected(sender As Object, e As TabControlEventArgs) Handles tabStaff.Deselected
        ' The box and markers are positioned over the staff tab, so they are hidden when it is
        ' left.
        If e.TabPage Is tbStaff Then
            gbDetails.Visible = False
            lsVertical.Visible = False
            lsHorizontal.Visible = False
        End If
    End Sub

    Private Sub chkEmptyRows_CheckedChanged(sender As Object, e As EventArgs) Handles chkEmptyRows.CheckedChanged
        ' Toggling empty rows reruns the block filter, which does the refill.
        cmbBlockFilter_SelectedIndexChanged(sender, e)
    End Sub

End Class
