' Builds the staff and room timetable grids from database queries, colours cells by subject or
' clash count, and handles the part-time staff, free-slot and clash lookups that read those grids
' back. FillStaffTimeGrid picks a query scope from the cmbBlockFilter text, runs four queries
' through MakeQueryNotTeaching and GetDatabaseTable, and either rebuilds grdStaff whole or
' refreshes one cell. FillRoomTimeGrid does the same job for grdRooms with three queries. Both use
' scDictionary for subject colours and pbrLoad for progress. Grid column 0 holds a row key of day
' * 100 + period, which RevealClashes and FillStaffClasses split back with \ 100 and Mod 100, and
' grdStaff columns are looked up by name.
Imports System.Math

Partial Public Class frmTimetablingStaffGrid : Inherits SAForm

#Region "Refresh Grid"
    ''' <summary>
    ''' With both arguments left at -1 the whole grid is rebuilt; otherwise only the cell at column
    ''' cellx, row celly is restyled. The four queries are re-run in both cases, so a single-cell
    ''' refresh still reflects current database contents.
    ''' </summary>
    Public Sub FillStaffTimeGrid(Optional ByVal cellx As Integer = -1, Optional ByVal celly As Integer = -1)

        ' Skipped while the loading flag is set, so changes to the filter during form setup do not
        ' trigger queries.
        If loading Then Exit Sub
        Dim strSQL1, strSQL2, strSQL3, strSQL4 As String
        Dim dtBlocksString As DataTable = New DataTable
        Dim dtBlocks As DataTable = New DataTable
        Dim dtCounts As DataTable = New DataTable
        Dim dtSuperBlocks As DataTable = New DataTable

        ' An empty filter exits before any query runs and leaves the grid as it was.
        If cmbBlockFilter.Text = "" Then
            Exit Sub
        ElseIf cmbBlockFilter.Text = "[All]" Then
            ' Val takes only the leading number of the filter text, so "[All]" passes 0 and an
            ' entry such as "12 (B)" passes 12. Year and Subject filters pass the raw text
            ' instead.
            strSQL1 = MakeQueryNotTeaching(False, False, Val(cmbBlockFilter.Text), "All", "s", "")
            strSQL2 = MakeQueryNotTeaching(False, True, Val(cmbBlockFilter.Text), "All", "s", "")
            strSQL3 = MakeQueryNotTeaching(True, True, Val(cmbBlockFilter.Text), "All", "s", "")
            strSQL4 = MakeQueryNotTeaching(False, True, Val(cmbBlockFilter.Text), "All", "s", "C")
        ElseIf cmbBlockFilter.Text.EndsWith("(B)", StringComparison.Ordinal) Then
            strSQL1 = MakeQueryNotTeaching(False, False, Val(cmbBlockFilter.Text), "Block", "s", "")
            strSQL2 = MakeQueryNotTeaching(False, True, Val(cmbBlockFilter.Text), "Block", "s", "")
            strSQL3 = MakeQueryNotTeaching(True, True, Val(cmbBlockFilter.Text), "Block", "s", "")
            strSQL4 = MakeQueryNotTeaching(False, True, Val(cmbBlockFilter.Text), "Block", "s", "C")
        ElseIf cmbBlockFilter.Text.EndsWith("(S)", StringComparison.Ordinal) Then
            strSQL1 = MakeQueryNotTeaching(False, False, Val(cmbBlockFilter.Text), "SuperBlock", "s", "")
            strSQL2 = MakeQueryNotTeaching(False, True, Val(cmbBlockFilter.Text), "SuperBlock", "s", "")
            strSQL3 = MakeQueryNotTeaching(True, True, Val(cmbBlockFilter.Text), "SuperBlock", "s", "")
            strSQL4 = MakeQueryNotTeaching(False, True, Val(cmbBlockFilter.Text), "SuperBlock", "s", "C")
        ElseIf cmbBlockFilter.Text.EndsWith("(Year)", StringComparison.Ordinal) Then
            strSQL1 = MakeQueryNotTeaching(False, False, cmbBlockFilter.Text, "Year", "s", "")
            strSQL2 = MakeQueryNotTeaching(False, True, cmbBlockFilter.Text, "Year", "s", "")
            strSQL3 = MakeQueryNotTeaching(True, True, cmbBlockFilter.Text, "Year", "s", "")
            strSQL4 = MakeQueryNotTeaching(False, True, cmbBlockFilter.Text, "Year", "s", "C")
        Else
            strSQL1 = MakeQueryNotTeaching(False, False, cmbBlockFilter.Text, "Subject", "s", "")
            strSQL2 = MakeQueryNotTeaching(False, True, cmbBlockFilter.Text, "Subject", "s", "")
            strSQL3 = MakeQueryNotTeaching(True, True, cmbBlockFilter.Text, "Subject", "s", "")
            strSQL4 = MakeQueryNotTeaching(False, True, cmbBlockFilter.Text, "Subject", "s", "C")
        End If

        ' A query runs only when its text is non-empty; otherwise its table stays the empty
        ' DataTable created above.
        If strSQL1 > "" Then dtBlocks = GetDatabaseTable(strSQL1, dcSchool)
        If strSQL2 > "" Then dtBlocksString = GetDatabaseTable(strSQL2, dcSchool)
        If strSQL3 > "" Then dtCounts = GetDatabaseTable(strSQL3, dcSchool)
        If strSQL4 > "" Then dtSuperBlocks = GetDatabaseTable(strSQL4, dcSchool)

        Dim dc As DataColumn
        Dim xIndex, yIndex, cellcolumn, cellrow As Integer

        If cellx = -1 And celly = -1 Then
            CreateStaffGrid()
            With grdStaff
                ' The grid has already been recreated by this point, so an empty dtBlocks result
                ' leaves it with no added columns or rows.
                If (dtBlocks Is Nothing OrElse dtBlocks.Rows.Count = 0) _
                    Or dtBlocksString Is Nothing _
                    Or dtCounts Is Nothing _
                    Or dtSuperBlocks Is Nothing Then Exit Sub

                'displays column names
                For Each dc In dtBlocks.Columns
                    ' The query's column names become both the grid column Name and its header.
                    ' FindFreeSlots, RevealClashes and FillStaffClasses later look up grid columns
                    ' by this Name.
                    .Columns.Add(dc.ColumnName, dc.ColumnName)
                Next
                ' Adds one grid row per dtBlocks row, so grid row n lines up with row n of every
                ' result table.
                .Rows.Add(dtBlocks.Rows.Count) 'create the number of rows

                'first fill the first 2 columns from the blocks table
                For cellcolumn = 0 To 1
                    For cellrow = 0 To dtBlocks.Rows.Count - 1
                        ' Appending "" turns DBNull into an empty string before it is stored.
                        .Rows(cellrow).Cells(cellcolumn).Value = dtBlocks.Rows(cellrow)(cellcolumn) & ""
                    Next
                Next

                If Not dtBlocksString Is Nothing AndAlso dtBlocksString.Rows.Count > 0 Then
                    ' The maximum is the column count plus 5, so the bar never fills during the
                    ' loop, which sets the value to each column index from 2.
                    pbrLoad.Maximum = dtBlocksString.Columns.Count + 5
                    'fill the main part of the grid with the strings from the BlocksString table
                    For xIndex = 2 To dtBlocksString.Columns.Count - 1
                        pbrLoad.Value = xIndex
                        For yIndex = 0 To dtBlocksString.Rows.Count - 1
                            If dtBlocksString.Rows(yIndex)(xIndex) & "" > "" Then
                                .Rows(yIndex).Cells(xIndex).Value = dtBlocksString.Rows(yIndex)(xIndex) & ""
                                'next test is for superblocks not allowing simultaneous classes
                                If dtCounts.Rows(yIndex)(xIndex) > 1 Then
                                    grdStaff.Rows(yIndex).Cells(xIndex).Style.BackColor = Color.Black
                                    grdStaff.Rows(yIndex).Cells(xIndex).Style.ForeColor = Color.Yellow
                                ElseIf scDictionary.ContainsKey(dtSuperBlocks.Rows(yIndex)(xIndex) & "") Then
                                    grdStaff.Rows(yIndex).Cells(xIndex).Style.BackColor = Color.FromArgb(scDictionary(dtSuperBlocks.Rows(yIndex)(xIndex)))
                                End If
                            Else
                                .Rows(yIndex).Cells(xIndex).Value = dtBlocks.Rows(yIndex)(xIndex) & ""
                            End If
                        Next
                    Next

                    If chkEmptyRows.Checked Then
                        ' Hides each row from index 1 onward whose columns from 2 onward all hold
                        ' DBNull or empty text.
                        For yIndex = 1 To grdStaff.Rows.Count - 1
                            'Calculate whether this staff member actually teaches in any period
                            Dim blnEmpty As Boolean = True
                            For xIndex = 2 To grdStaff.Columns.Count - 1
                                If Not IsDBNull(grdStaff(xIndex, yIndex).Value) AndAlso grdStaff(xIndex, yIndex).Value > "" Then
                                    blnEmpty = False
                                End If
                            Next
                            If blnEmpty Then grdStaff.Rows(yIndex).Visible = False
                        Next
                    End If

                    ' Column 0 holds the row key and is hidden. Columns 0 and 1 are frozen so the
                    ' row labels stay in view during horizontal scrolling.
                    .Columns(0).Visible = False
                    .Columns(0).Frozen = True
                    .Columns(1).Frozen = True
                    pbrLoad.Value = 0
                End If

                .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
                'Shade in alternate groups of classes
                For Each dgvr As DataGridViewRow In grdStaff.Rows
                    ' In VB, \ binds tighter than Mod, so this is (d \ 100) Mod 2, which
                    ' alternates the shade by day. For example, 305 gives 3 and LightBlue, while
                    ' 412 gives 4 and Lavender.
                    dgvr.DefaultCellStyle.BackColor = IIf(dgvr.Cells("d").Value \ 100 Mod 2 = 0, Color.Lavender, Color.LightBlue)
                Next

                If .Columns.Count > 2 And .Rows.Count > 0 Then
                    .CurrentCell = grdStaff(2, 0)
                End If
            End With
        Else
            With grdStaff
                ' Resets the cell to its dtBlocks value and the row's default style first, so
                ' styling from an earlier refresh does not linger.
                If dtBlocks.Rows(celly)(cellx) & "" > "" Then
                    .Rows(celly).Cells(cellx).Value = dtBlocks.Rows(celly)(cellx)
                    .Rows(celly).Cells(cellx).Style.BackColor = .Rows(celly).DefaultCellStyle.BackColor
                    .Rows(celly).Cells(cellx).Style.ForeColor = .Rows(celly).DefaultCellStyle.ForeColor
                    .Rows(celly).Cells(cellx).Style.Font = New Font(grdStaff.DefaultCellStyle.Font, FontStyle.Regular)
                End If

                If dtBlocksString.Rows(celly)(cellx) & "" > "" Then
                    .Rows(celly).Cells(cellx).Value = dtBlocksString.Rows(celly)(cellx)
                    ' Here a count above 1 shows black with bold red text, whereas the full
                    ' rebuild uses yellow text.
                    If dtCounts.Rows(celly)(cellx) > 1 Then
                        .Rows(celly).Cells(cellx).Style.BackColor = Color.Black
                        .Rows(celly).Cells(cellx).Style.ForeColor = Color.Red
                        .Rows(celly).Cells(cellx).Style.Font = New Font(grdStaff.DefaultCellStyle.Font, FontStyle.Bold)
                    ElseIf scDictionary.ContainsKey(dtSuperBlocks.Rows(celly)(cellx) & "") Then
                        .Rows(celly).Cells(cellx).Style.BackColor = Color.FromArgb(scDictionary(dtSuperBlocks.Rows(celly)(cellx)))
                        .Rows(celly).Cells(cellx).Style.ForeColor = Color.Black
                        .Rows(celly).Cells(cellx).Style.Font = New Font(grdStaff.DefaultCellStyle.Font, FontStyle.Regular)
                    End If
                ElseIf dtBlocks.Rows(celly)(cellx) & "" > "" Then
                    .Rows(celly).Cells(cellx).Value = dtBlocks.Rows(celly)(cellx)
                    .Rows(celly).Cells(cellx).Style.BackColor = .Rows(celly).DefaultCellStyle.BackColor
                    .Rows(celly).Cells(cellx).Style.ForeColor = .Rows(celly).DefaultCellStyle.ForeColor
                    .Rows(celly).Cells(cellx).Style.Font = New Font(grdStaff.DefaultCellStyle.Font, FontStyle.Regular)
                Else
                    ' When both sources are empty, the cell is blanked and restored to the row's
                    ' default colours.
                    .Rows(celly).Cells(cellx).Value = ""
                    .Rows(celly).Cells(cellx).Style.BackColor = .Rows(celly).DefaultCellStyle.BackColor
                    .Rows(celly).Cells(cellx).Style.ForeColor = .Rows(celly).DefaultCellStyle.ForeColor
                End If
            End With
        End If

    End Sub

    ''' <summary>
    ''' FillTable binds grdRooms to the same query as dtBlocks, so grid rows and dtBlocks rows align
    ''' by index. Here dtCounts holds the subject query result, and dtBlocksString holds the numeric
    ''' result of the query built with the first flag True.
    ''' </summary>
    Private Sub FillRoomTimeGrid()

        Dim strSQL As String
        Dim xIndex, xRowIndex As Integer

        ' Clears old columns before FillTable recreates them from the new result.
        grdRooms.Columns.Clear()
        strSQL = MakeRoomQueryNotTeaching(False, True, " optionsplit.stffcode ", "", "", "")
        Dim strSQL2 As String = MakeRoomQueryNotTeaching(True, True, "", "", "", "")
        Dim strSQL1 As String = MakeRoomQueryNotTeaching(False, True, " options.subject ", "", "", "")

        Dim dtBlocks As DataTable = GetDatabaseTable(strSQL, dcSchool)
        Dim dtBlocksString As DataTable = GetDatabaseTable(strSQL2, dcSchool)
        Dim dtCounts As DataTable = GetDatabaseTable(strSQL1, dcSchool)

        FillTable(grdRooms, strSQL, dcSchool)

        For Each dgvr As DataGridViewRow In grdRooms.Rows
            dgvr.DefaultCellStyle.BackColor = IIf(dgvr.Cells("d").Value \ 100 Mod 2 = 0, Color.Lavender, Color.LightBlue)
        Next

        If grdRooms.Columns.Count > 0 Then
            With grdRooms
                .Columns(0).Visible = False
                Dim strSubject As String = ""
                pbrLoad.Maximum = grdRooms.Columns.Count - 1
                For xIndex = 2 To grdRooms.Columns.Count - 1
                    pbrLoad.Value = xIndex
                    pbrLoad.Refresh()
                    For xRowIndex = 0 To grdRooms.Rows.Count - 1
                        ' A subject colour is applied only where the first query has a value for
                        ' the cell and the subject from dtCounts is a scDictionary key.
                        If dtBlocks.Rows(xRowIndex)(xIndex) & "" > "" Then
                            strSubject = dtCounts.Rows(xRowIndex)(xIndex) & ""
                            If scDictionary.ContainsKey(strSubject) Then
                                .Rows(xRowIndex).Cells(xIndex).Style.BackColor = Color.FromArgb(scDictionary(strSubject))
                            End If
                        End If
                        ' Val of an empty string is 0, so only numeric values above 1 blacken the
                        ' cell, and that overrides any subject colour set just above.
                        If Val(dtBlocksString.Rows(xRowIndex)(xIndex) & "") > 1 Then
                            .Rows(xRowIndex).Cells(xIndex).Style.BackColor = Color.Black
                        End If
                    Next
                Next
                pbrLoad.Value = 0
                If .Columns.Count >= 2 Then
                    .Columns(0).Frozen = True
                    .Columns(1).Frozen = True
                End If
                ' The third column is frozen as well when its header text is "0".
                If .Columns(2).HeaderText = "0" Then .Columns(2).Frozen = True
            End With
        End If
        ' Calls the checkbox handler directly, so the empty-room filter is re-applied to the
        ' freshly filled grid.
        chkEmptyRooms_CheckedChanged(chkEmptyRooms, New System.EventArgs)

    End Sub
#End Region

#Region " Details box moving "
    ''' <summary>
    ''' Records the press point inside the group box. MouseMove then shifts the box by the pointer's
    ''' movement from that point, and MouseUp ends the drag.
    ''' </summary>
    Private Sub gbDetails_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles gbDetails.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left And Not mousemoving Then
            mousemovingx = e.X
            mousemovingy = e.Y
            mousemoving = True
        End If
    End Sub

    Private Sub gbDetails_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles gbDetails.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left And mousemoving Then
            ' e.X and e.Y are relative to gbDetails, which moves with the pointer. A press at x =
            ' 10 followed by a move reported at x = 25 shifts Left by 15, and the next event is
            ' again measured from the new position.
            gbDetails.Top = e.Y + gbDetails.Top - mousemovingy
            gbDetails.Left = e.X + gbDetails.Left - mousemovingx
        End If
    End Sub

    Private Sub gbDetails_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles gbDetails.MouseUp
        mousemoving = False
    End Sub

#End Region

    Private Sub grdPTStaff_CellMouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles grdPTStaff.CellMouseDown
        ' A negative row or column index is a header, which gets no selection and no menu.
        If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then
            ' Makes the clicked cell current before any menu opens, so menu actions apply to that
            ' cell.
            grdPTStaff.CurrentCell = grdPTStaff(e.ColumnIndex, e.RowIndex)
            If e.Button = Windows.Forms.MouseButtons.Right And grdPTStaff.CurrentRow.Index >= 0 Then
                ' e.X and e.Y are relative to the cell, so adding the cell rectangle's left and
                ' top converts them to grid coordinates for the menu position.
                mnuPopup.Show(grdPTStaff, New Point(e.X + grdPTStaff.GetCellDisplayRectangle(e.ColumnIndex, e.RowIndex, False).Left, e.Y + grdPTStaff.GetCellDisplayRectangle(e.ColumnIndex, e.RowIndex, False).Top))
            End If
        End If
    End Sub

    Private Sub grdPTStaff_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdPTStaff.MouseDown
    End Sub

    Private Sub lstPartTimeStaff_ItemCheck(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles lstPartTimeStaff.ItemCheck
        ' Takes the text before the first colon of the selected item, which FillPartTimeStaff
        ' formats as "code: fte". For example, "ABC: 0.5" becomes "ABC's ". Without a colon the
        ' result is empty.
        Dim strSurname As String = If(InStr(lstPartTimeStaff.SelectedItem, ":") > 0, Mid(lstPartTimeStaff.SelectedItem, 1, InStr(lstPartTimeStaff.SelectedItem, ":") - 1) & "'s ", "")

        ' The Contains check stops a second column being added for the same name.
        If strSurname > "" And Not grdPTStaff.Columns.Contains(strSurname) Then grdPTStaff.Columns.Add(strSurname, strSurname)

        Dim dtCurrentPT As DataTable = New DataTable
    End Sub

    Private Sub lstPartTimeStaff_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstPartTimeStaff.SelectedIndexChanged
    End Sub

    Private Sub lstRoomsFree_Click()

    End Sub

    Private Sub lstRoomsOccupied_Click()

    End Sub

    Private Sub TabStrip1_Click()

    End Sub

    Private Sub tbDisplay_Click()

    End Sub

    Private Sub Timer1_Timer()

    End Sub

    Private Sub tvwBlocks_NodeCheck(ByVal Node As System.Windows.Forms.TreeNode)

    End Sub

    Private Sub FindFreeSlots()
        ' Lists teaching periods, with break periods excluded unless chkNonTeachingPeriods is
        ' checked, whose dayid * 100 + lesson key does not match any newtt day * 100 + period for
        ' the current column's staff code. For example, day 2, lesson 5 gives 205.
        FillListControl(lstFreeSlots, "Select days.[day] & ' ' & days.week & ' ' & lessons.description from days inner join lessons on days.lessonpatternid = lessons.patternid where lessons.teachingperiod = true" & IIf(chkNonTeachingPeriods.Checked, "", " and lessons.breakperiod = false") & " and days.dayid * 100 + lessons.lesson not in (Select newtt.[day] * 100 + newtt.period from newtt inner join optionsplit on newtt.osid = optionsplit.optionsplitid where optionsplit.stffcode = " & ToSqLTextOLE(grdStaff.Columns(grdStaff.CurrentCell.ColumnIndex).Name, "String") & ") order by days.dayid, lessons.lesson", dcSchool)
    End Sub

    Private Function FindSubjectColor(ByVal strSubject As String) As Color
        ' Falls back to white when the subject is missing from scDictionary or its stored value is
        ' not numeric.
        If scDictionary.ContainsKey(strSubject) AndAlso IsNumeric(scDictionary(strSubject)) Then Return Color.FromArgb(scDictionary(strSubject))
        Return Color.White
    End Function

    Private Sub FillPartTimeStaff()
        ' Lists teaching staff with fte below 1 as "code: fte", the format that
        ' lstPartTimeStaff_ItemCheck splits at the colon.
        FillListControl(lstPartTimeStaff, "Select stffcode & ': ' & fte from staff where teaching = true and fte < 1 order by stffcode", dcSchool)
    End Sub

    Public Sub RevealClashes(ByVal i As Integer, ByVal t As String)
        ' Row i's key splits into day and period; for example, 312 gives day 3, period 12.
        Dim d As Integer = grdStaff.Rows(i).Cells(0).Value
        ' The self-join finds every staff code whose newtt entry shares bid, sid, day and period
        ' with an entry of staff t, including t itself.
        Dim dt As DataTable = GetDatabaseTable("Select distinct s2.stffcode from ((newtt inner join optionsplit as s1 on newtt.osid = s1.optionsplitid) inner join newtt as n2 on (newtt.bid = n2.bid and newtt.sid = n2.sid and newtt.[day] = n2.[day] and newtt.period = n2.period)) inner join optionsplit as s2 on n2.osid = s2.optionsplitid where s1.stffcode = " & ToSqLTextOLE(t, "String") & " and newtt.[day] = " & d \ 100 & " and newtt.period = " & d Mod 100, dcSchool)
        If dt Is Nothing Then Exit Sub
        grdStaff.ClearSelection()
        For Each r As DataRow In dt.Rows
            ' Selects that row's cell in each matching staff column; codes without a grid column
            ' are skipped.
            If grdStaff.Columns.Contains(r(0) & "") Then grdStaff(r(0) & "", i).Selected = True
        Next
    End Sub

    Private Sub FillStaffClasses()
        ' Uses the current cell's row key for day and period and its column Name as the staff
        ' code. The left join shows '-' when a timetable entry has no matching split staff.
        Dim d As Integer = grdStaff.Rows(grdStaff.CurrentCell.RowIndex).Cells(0).Value
        FillListControlwithID(lstBlocks, "Select distinct newtt.newttid, blocks.byear & ' ' & blocks.description & ': ' & options.subject & ' (' & iif(t.stffcode is null, '-', t.stffcode) & ')' from (((newtt inner join optionsplit on newtt.oid = optionsplit.optionsid) inner join options on newtt.oid = options.optionsid) inner join blocks on options.blockid = blocks.blocksid) left join optionsplit as t on newtt.osid = t.optionsplitid where optionsplit.stffcode = " & ToSqLTextOLE(grdStaff.Columns(grdStaff.CurrentCell.ColumnIndex).Name, "String") & " and newtt.[day] = " & d \ 100 & " and newtt.period = " & d Mod 100, dcSchool, 1, lTT)
    End Sub

End Class
