' Handles user actions on the staff timetabling grids: moving a lesson into a free slot, marking
' part-time staff as in or not in for a day and period, giving staff special blocks, and keeping
' marker lines in line with the grid while it scrolls. Reads go through GetDatabaseTable and
' LookUpInfo and writes through ExecuteQuery, all against dcSchool, with text values quoted by
' ToSqLText. "Not In" and special entries are each stored as a chain of Blocks, Options and
' OptionSplit rows, with NewTT rows placing "Not In" chains in the timetable. A chain is built by
' inserting a row and then looking up its new id by description or foreign key before inserting
' the next level. Removal deletes child rows before their parents. After each change the handlers
' rebuild the grid through FillStaffTimeGrid, LoadPartTime or FillSpecialBlocks and then restore
' the current cell.
Partial Public Class frmTimetablingStaffGrid
    Inherits SAForm

    ''' <summary>
    ''' Moves the NewTT row of the block selected in lstBlocks to the slot selected in lstFreeSlots.
    ''' It asks first only when chkConfirm is ticked, and No is the default button.
    ''' </summary>
    Private Sub butMoveLesson_Click(sender As Object, e As System.EventArgs) Handles butMoveLesson.Click
        If chkConfirm.Checked Then
            If MsgBox("Move " & lstBlocks.SelectedItem & " to " & lstFreeSlots.SelectedItem, MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2 Or MsgBoxStyle.Critical, "Lesson Move") = MsgBoxResult.No Then
                Exit Sub
            End If
        End If
        ' The free-slot text must equal the day, week and lesson description joined by single
        ' spaces. For example, day "Mon", week "A" and lesson "P1" match the item "Mon A P1".
        Dim dt As DataTable = GetDatabaseTable("Select days.dayid, lessons.lesson from days inner join lessons on days.lessonpatternid = lessons.patternid where days.[day] & ' ' & days.week & ' ' & lessons.description = " & ToSqLText(lstFreeSlots.SelectedItem, "String"), dcSchool)
        ' The move goes ahead only on exactly one match; no match or several matches leave the
        ' timetable unchanged.
        If Not dt Is Nothing AndAlso dt.Rows.Count = 1 Then
            ' Packs the new slot into the key used in column 0 of grdStaff as dayid*100+lesson, so
            ' dayid 3 and lesson 4 give 304. This works only while lesson numbers stay below 100.
            Dim DLP As Integer = dt.Rows(0).Item("dayid") * 100 + dt.Rows(0).Item("lesson")
            ' lTT is indexed by position in lstBlocks, so the two must hold their entries in the
            ' same order.
            ExecuteQuery("Update Newtt set [day]= " & dt.Rows(0).Item("Dayid") & " , period = " & dt.Rows(0).Item("lesson") & " where newttid = " & lTT(lstBlocks.SelectedIndex), dcSchool, False)
            ' Redraws the row that is still current, the slot the lesson came from, before the
            ' loop looks for the slot it went to.
            FillStaffTimeGrid(grdStaff.CurrentCell.ColumnIndex, grdStaff.CurrentCell.RowIndex)
            For Each r As DataGridViewRow In grdStaff.Rows
                ' The row whose key matches the new slot is redrawn. If its cell in the current
                ' column is visible, that cell becomes current and the cell-click handler runs
                ' again so the details show the moved lesson.
                If r.Cells.Item(0).Value = DLP Then
                    FillStaffTimeGrid(grdStaff.CurrentCell.ColumnIndex, r.Index)
                    If grdStaff.Item(grdStaff.CurrentCell.ColumnIndex, r.Index).Visible Then
                        grdStaff.CurrentCell = grdStaff.Item(grdStaff.CurrentCell.ColumnIndex, r.Index)
                        grdStaff_CellClick(sender, New System.Windows.Forms.DataGridViewCellEventArgs(grdStaff.CurrentCell.ColumnIndex, r.Index))
                    End If
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Applies the chosen menu item to every selected cell in grdPTStaff. Each column header is a
    ''' staff code, and columns 0 and 1 of the cell's row hold the day and the period.
    ''' </summary>
    Private Sub mnuPopup_ItemClicked(sender As Object, e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles mnuPopup.ItemClicked

        Dim FirstCell As DataGridViewCell = Nothing
        Dim OriginalRowIndex As Integer
        Dim OriginalColumnIndex As Integer

        For Each c As DataGridViewCell In grdPTStaff.SelectedCells
            If FirstCell Is Nothing Then
                ' The first selected cell is kept so that selection can be restored after
                ' LoadPartTime rebuilds the grid.
                FirstCell = c
            End If
            Dim sCurrentStaff As String = c.OwningColumn.HeaderText
            Dim CurrentDay As Integer = grdPTStaff.Item(0, c.RowIndex).Value
            Dim CurrentPeriod As Integer = grdPTStaff.Item(1, c.RowIndex).Value
            ' Finds this staff member's "Not In" timetable entries at exactly this day and period;
            ' the other menu items rely on whether this finds any rows.
            Dim dtCurrent As DataTable = GetDatabaseTable("SELECT     Blocks.Description, newtt.newttid, optionsplit.optionsplitid,options.optionsid, blocks.blocksid, OptionSplit.STFFCODE, NewTT.PERIOD, NewTT.[DAY] FROM        (( OptionSplit INNER JOIN Options ON OptionSplit.OptionsID = Options.OptionsID) INNER JOIN Blocks ON Options.BlockID = Blocks.BlocksID) INNER JOIN NewTT ON Blocks.BlocksID = NewTT.BID  WHERE     options.subject = 'Not In' AND (OptionSplit.STFFCODE = " & ToSqLText(sCurrentStaff, "String") & ")" & _
                                                                 " AND (NewTT.PERIOD = " & CurrentPeriod & ") AND (NewTT.[DAY] = " & CurrentDay & ") ", dcSchool)
            Select Case e.ClickedItem.Text
                Case "Mark as In"
                    If dtCurrent.Rows.Count > 0 Then
                        ' Deletes only the NewTT row; the block, option and split stay in place to
                        ' be reused the next time the slot is marked "Not In".
                        ExecuteQuery("delete from newtt where newttid= " & dtCurrent.Rows(0).Item("newttid") & " ", dcSchool, False)
                    End If
                Case "Mark as Not In"
                    ' look to see if block exists for current day - if not then need to create it.

                    If dtCurrent.Rows.Count = 0 Then
                        ' Looks for this staff member's "Not In" chains on any day, since a chain
                        ' is shared across all the slots it is placed in.
                        Dim dtOptions As DataTable = GetDatabaseTable("SELECT   distinct  Blocks.Description, optionsplit.optionsplitid,options.optionsid, blocks.blocksid, OptionSplit.STFFCODE FROM       (  OptionSplit INNER JOIN Options ON OptionSplit.OptionsID = Options.OptionsID) INNER JOIN Blocks  ON Options.BlockID = Blocks.BlocksID WHERE options.subject = 'Not In'" & _
                            " AND (OptionSplit.STFFCODE = " & ToSqLText(sCurrentStaff, "String") & ")  ", dcSchool)
                        ' Exactly one existing 'Not In' chain is reused, whether or not it
                        ' already has a timetable entry.
                        If dtOptions.Rows.Count = 1 Then
                            ' A single existing chain gets one more NewTT row with sid 0 at this
                            ' day and period.
                            ExecuteQuery("insert into newtt (sid,bid,oid,osid,[day],period) values(0," & dtOptions.Rows(0).Item("blocksid") & "," & dtOptions.Rows(0).Item("optionsID") & "," & dtOptions.Rows(0).Item("optionsplitID") & "," & CurrentDay & "," & CurrentPeriod & ")", dcSchool, False)
                        Else
                            ' create block
                            ' create options entry
                            ' create newtt entry
                            ExecuteQuery("insert into blocks (bYear,Block,[size],Description) Values (99,0,0," & ToSqLText("Not In " & sCurrentStaff, "String") & ")", dcSchool, False)
                            ' The insert does not return its new id, so the block is found again
                            ' by its description. Each later step runs only when the lookup before
                            ' it gave a positive id, so a step that fails stops the chain before
                            ' any NewTT row is written.
                            Dim intBlockID As Integer = LookUpInfo("Select blocksid from blocks where Description = " & ToSqLText("Not In " & sCurrentStaff, "String"), 0, 0, dcSchool)
                            If intBlockID > 0 Then
                                ExecuteQuery("insert into Options (BlockId,Item,Subject) Values (" & intBlockID & ",1,'Not In')", dcSchool, False)
                                Dim intOptionsId As Integer = LookUpInfo("Select optionsid from options where subject = " & ToSqLText("Not In", "String") & " AND blockid=" & intBlockID, 0, 0, dcSchool)
                                If intOptionsId > 0 Then
                                    ExecuteQuery("insert into Optionsplit (OPTIONSID,stffcode,lessons) Values (" & intOptionsId & "," & ToSqLText(sCurrentStaff, "String") & ",1)", dcSchool, False)
                                    Dim intOptionsplitid As Integer = LookUpInfo("Select optionsplitid from optionsplit where stffcode = " & ToSqLText(sCurrentStaff, "String") & " AND optionsid=" & intOptionsId, 0, 0, dcSchool)
                                    If intOptionsplitid > 0 Then
                                        ExecuteQuery("insert into newtt (sid,bid,oid,osid,[day],period) values(0," & intBlockID & "," & intOptionsId & "," & intOptionsplitid & "," & CurrentDay & "," & CurrentPeriod & ")", dcSchool, False)
                                    End If
                                End If
                            End If
                        End If
                    End If
                Case "Remove Selected Staff from Part Time List"
                    ' Finds the three ids on their own: the split is found by staff code and
                    ' subject rather than through the block id, and each delete is guarded by its
                    ' own id being positive.
                    Dim intBlockID As Integer = LookUpInfo("Select blocksid from blocks where Description = " & ToSqLText("Not In " & sCurrentStaff, "String"), 0, 0, dcSchool)
                    Dim intOptionsId As Integer = LookUpInfo("Select optionsid from options where subject = " & ToSqLText("Not In", "String") & " AND blockid=" & intBlockID, 0, 0, dcSchool)
                    Dim intOptionsplitid As Integer = LookUpInfo("Select optionsplitid from optionsplit inner join options on optionsplit.optionsid = options.optionsid where stffcode = " & ToSqLText(sCurrentStaff, "String") & " AND options.subject=" & ToSqLText("Not In", "String"), 0, 0, dcSchool)
                    ' The deletes run from NewTT through OptionSplit and Options to Blocks, so no
                    ' step removes a parent that child rows still point to.
                    If intOptionsplitid > 0 Then ExecuteQuery(" Delete from newtt where osid=" & intOptionsplitid, dcSchool, False)
                    If intOptionsplitid > 0 Then ExecuteQuery(" Delete from optionsplit  where optionsplitid=" & intOptionsplitid, dcSchool, False)
                    If intOptionsId > 0 Then ExecuteQuery(" Delete from Options where optionsid=" & intOptionsId, dcSchool, False)
                    If intBlockID > 0 Then ExecuteQuery(" Delete from blocks where blocksid=" & intBlockID, dcSchool, False)
            End Select
        Next
        ' Indices are taken before LoadPartTime, because the rebuilt grid may have fewer rows or
        ' columns.
        OriginalRowIndex = FirstCell.RowIndex
        OriginalColumnIndex = FirstCell.ColumnIndex
        LoadPartTime()
        If OriginalColumnIndex >= 0 And OriginalRowIndex >= 0 Then
            ' Clamps to the new size. If row 12 was remembered and the grid now has 10 rows, row 9
            ' becomes current.
            If OriginalRowIndex >= grdPTStaff.Rows.Count Then OriginalRowIndex = grdPTStaff.Rows.Count - 1
            If OriginalColumnIndex >= grdPTStaff.Columns.Count Then OriginalColumnIndex = grdPTStaff.Columns.Count - 1
            grdPTStaff.CurrentCell = grdPTStaff.Item(OriginalColumnIndex, OriginalRowIndex)
        ElseIf grdPTStaff.Columns.Count > 2 Then
            ' Falls back to the first cell after the day and period columns.
            grdPTStaff.CurrentCell = grdPTStaff.Item(2, 0)
        End If
    End Sub


    ''' <summary>
    ''' Keeps the marker lines lsVertical and lsHorizontal, and the gbDetails box, beside the
    ''' current cell while grdStaff scrolls. The line for the other direction is hidden, since it is
    ''' not moved.
    ''' </summary>
    Private Sub grdStaff_Scroll(sender As Object, e As System.Windows.Forms.ScrollEventArgs) Handles grdStaff.Scroll
        If e.ScrollOrientation = Windows.Forms.ScrollOrientation.HorizontalScroll Then
            lsVertical.Visible = False
        Else
            lsHorizontal.Visible = False
        End If
        If e.ScrollOrientation = Windows.Forms.ScrollOrientation.HorizontalScroll Then
            With lsVertical
                ' For horizontal scrolling NewValue is a pixel offset, so the line moves left by
                ' that much from TopLeftPosition.X plus 1. gbDetails sits one current-column width
                ' to the right of the line.
                .Left = -e.NewValue + TopLeftPosition.X + 1
                .BringToFront()
                .Visible = True
                gbDetails.Left = .Left + grdStaff.Columns.Item(grdStaff.CurrentCell.ColumnIndex).Width
            End With
        Else
            With lsHorizontal
                ' For vertical scrolling NewValue counts rows, so it is multiplied by the template
                ' row height; NewValue 3 with 20-pixel rows lifts the line by 60. The tab header
                ' height and a 5-pixel offset are then added.
                .Top = -e.NewValue * grdStaff.RowTemplate.Height + TopLeftPosition.Y + (tabStaff.Height - tbStaff.Height) - 5
                .BringToFront()
                .Visible = True
                gbDetails.Top = .Top + grdStaff.Rows.Item(grdStaff.CurrentCell.RowIndex).Height
            End With
        End If
    End Sub

    Private Sub chkSubjectRooms_CheckedChanged(sender As Object, e As System.EventArgs) Handles chkSubjectRooms.CheckedChanged
        ' Redraws only when the room tab is showing and a row is current, by running the room cell
        ' click again with the new setting.
        If tabStaff.SelectedTab Is tbRoom Then
            If grdRooms.CurrentCell.RowIndex >= 0 Then
                grdRooms_CellClick(sender, New DataGridViewCellEventArgs(grdRooms.CurrentCell.ColumnIndex, grdRooms.CurrentCell.RowIndex))
            End If
        End If
    End Sub

    Private Sub chkNonTeachingPeriods_CheckedChanged(sender As Object, e As System.EventArgs) Handles chkNonTeachingPeriods.CheckedChanged
        ' Reapplies the block filter so the grid picks up the changed setting.
        cmbBlockFilter_SelectedIndexChanged(sender, e)
    End Sub

    Private Sub chkEmptyRooms_CheckedChanged(sender As Object, e As System.EventArgs) Handles chkEmptyRooms.CheckedChanged
        ' Hides every room column in which all cells are empty text. Unticking the box does not
        ' show hidden columns again here.
        If chkEmptyRooms.Checked Then
            For Each c As DataGridViewColumn In grdRooms.Columns
                Dim bBlank As Boolean = True
                For Each r As DataGridViewRow In grdRooms.Rows
                    ' String comparison with "" is true for any non-empty text.
                    If r.Cells(c.Name).Value.ToString > "" Then bBlank = False
                Next
                If bBlank Then c.Visible = False
            Next
        End If
    End Sub

    Private Sub dgvSpecial_CellContentClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvSpecial.CellContentClick

    End Sub

    ''' <summary>
    ''' Toggles one special block for one staff member. Column 0 holds the staff code, columns 0 and
    ''' 1 cannot be toggled, and each other column is named by its specialblocks code. A green cell
    ''' means the block is assigned.
    ''' </summary>
    Private Sub dgvSpecial_CellMouseDoubleClick(sender As Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvSpecial.CellMouseDoubleClick
        If e.RowIndex >= 0 And e.ColumnIndex > 1 Then
            Dim stffcode As String = dgvSpecial.Rows(e.RowIndex).Cells(0).Value
            ' Appending "" turns a missing description into empty text.
            Dim desc As String = LookUpInfo("Select description from specialblocks where code =" & ToSqLText(dgvSpecial.CurrentCell.OwningColumn.Name, "String"), 0, 0, dcSchool) & ""
            ' The assigned option is found through the staff member's split whose subject is the
            ' description, inside a block with bYear 99.
            Dim oid As Integer = LookUpInfo("Select options.optionsid from (options inner join optionsplit on options.optionsid=optionsplit.optionsid) inner join blocks on options.blockid=blocks.blocksid  where optionsplit.stffcode=" & ToSqLText(stffcode, "String") & " AND options.subject= " & ToSqLText(desc, "String") & " AND blocks.byear=99", 0, 0, dcSchool)
            If dgvSpecial.CurrentCell.Style.BackColor = Color.Green Then
                ' Splits go first, then blocks, then options. The block delete finds its rows
                ' through a join on options, so it must run before the option row is gone.
                ExecuteQuery("delete from  optionsplit where optionsplitid in (select optionsplitid from optionsplit inner join options on optionsplit.optionsid= options.optionsid where options.optionsid= " & oid & ")", dcSchool, False)
                ExecuteQuery("delete from  blocks where blocksid in (select blocksid from blocks inner join options on blocks.blocksid= options.blockid where options.optionsid= " & oid & ")", dcSchool, False)
                ExecuteQuery("delete from  options where optionsid in (select optionsid from  options  where options.optionsid= " & oid & ")", dcSchool, False)
                dgvSpecial.CurrentCell.Style.BackColor = dgvSpecial.CurrentRow.DefaultCellStyle.BackColor
                ' Selection colour is the row colour with 10 taken off each channel.
                dgvSpecial.CurrentCell.Style.SelectionBackColor = Color.FromArgb(dgvSpecial.CurrentRow.DefaultCellStyle.BackColor.R - 10, dgvSpecial.CurrentRow.DefaultCellStyle.BackColor.G - 10, dgvSpecial.CurrentRow.DefaultCellStyle.BackColor.B - 10)
            Else
                ' Creates a block named as the description, a space and the staff code, only when
                ' the staff member is marked as teaching.
                ExecuteQuery("Insert into blocks (bYear,Description)  select 99," & ToSqLText(desc, "String") & "& ' ' & staff.stffcode from staff left join ( select distinct staff.stffcode from staff , blocks where blocks.Description=" & ToSqLText(desc, "String") & "& ' ' & stffcode) as q1 on staff.STFFCODE=q1.STFFCODE where staff.stffcode=" & ToSqLText(stffcode, "string") & " and teaching = true ", dcSchool, False)
                Dim bID As Integer = LookUpInfo("Select blocksid from blocks where description= " & ToSqLText(desc, "String") & " & ' ' & " & ToSqLText(stffcode, "string"), 0, 0, dcSchool)
                ' The left join on a null optionsid adds an option only when that block has none
                ' yet.
                ExecuteQuery("Insert into options (blockid,item,subject)  select blocksid,1," & ToSqLText(desc, "String") & " from blocks left join options on blocks.blocksid= options.blockid where blocks.description = " & ToSqLText(desc, "String") & "& ' ' & " & ToSqLText(stffcode, "string") & " and blocks.byear = 99 and optionsid is null ", dcSchool, False)

                Dim oid2 As Integer = LookUpInfo("Select optionsid from options where blockid=" & bID, 0, 0, dcSchool)
                ExecuteQuery("Insert into optionsplit (Optionsid,stffcode)   values (" & oid2 & "," & ToSqLText(stffcode, "string") & ")", dcSchool, False)
                dgvSpecial.CurrentCell.Style.BackColor = Color.Green
                dgvSpecial.CurrentCell.Style.SelectionBackColor = Color.FromArgb(0, 245, 0)
            End If
        End If
    End Sub

    Private Sub dgvSpecial_CellMouseDown(sender As Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvSpecial.CellMouseDown
        ' A right-click on the header row, where RowIndex is -1, opens mnuSpecial at the cursor.
        If e.Button = Windows.Forms.MouseButtons.Right AndAlso e.RowIndex = -1 Then
            mnuSpecial.Show(MousePosition)
        End If
    End Sub

    ''' <summary>
    ''' Assigns the current column's special block to every staff row. Each insert is skipped if its
    ''' row already exists: the block when q1 finds a matching description, the option when the
    ''' block already has one, and the split when the lookup finds one. Running it twice adds
    ''' nothing.
    ''' </summary>
    Private Sub mnuAssignAll_Click(sender As Object, e As System.EventArgs) Handles mnuAssignAll.Click
        Dim desc As String = LookUpInfo("Select description from specialblocks where code =" & ToSqLText(dgvSpecial.CurrentCell.OwningColumn.Name, "String"), 0, 0, dcSchool) & ""
        ' An empty description, such as from a column with no specialblocks code, skips every row.
        If desc > "" Then
            For Each r As DataGridViewRow In dgvSpecial.Rows
                Dim stffCode As String = r.Cells(0).Value
                ExecuteQuery("Insert into blocks (bYear,Description)  select 99," & ToSqLText(desc, "String") & "& ' ' & staff.stffcode from staff left join ( select distinct staff.stffcode from staff , blocks where blocks.Description=" & ToSqLText(desc, "String") & "& ' ' & stffcode) as q1 on staff.STFFCODE=q1.STFFCODE where staff.stffcode=" & ToSqLText(stffCode, "string") & " and teaching = true and q1.stffcode is null ", dcSchool, False)
                Dim bID As Integer = LookUpInfo("Select blocksid from blocks where description= " & ToSqLText(desc, "String") & " & ' ' & " & ToSqLText(stffCode, "string"), 0, 0, dcSchool)
                ExecuteQuery("Insert into options (blockid,item,subject)  select blocksid,1," & ToSqLText(desc, "String") & " from blocks left join options on blocks.blocksid= options.blockid where blocks.description = " & ToSqLText(desc, "String") & "& ' ' & " & ToSqLText(stffCode, "string") & " and blocks.byear = 99 and optionsid is null ", dcSchool, False)
                Dim oid As Integer = LookUpInfo("Select optionsid from options where blockid=" & bID, 0, 0, dcSchool)
                Dim osid As Integer = LookUpInfo("Select optionsplitid from optionsplit where optionsid=" & oid & " AND stffcode=" & ToSqLText(stffCode, "string"), 0, 0, dcSchool)
                If osid <= 0 Then ExecuteQuery("Insert into optionsplit (Optionsid,stffcode)   values (" & oid & "," & ToSqLText(stffCode, "string") & ")", dcSchool, False)
                r.Cells(dgvSpecial.CurrentCell.ColumnIndex).Style.BackColor = Color.Green
                r.Cells(dgvSpecial.CurrentCell.ColumnIndex).Style.SelectionBackColor = Color.FromArgb(0, 245, 0)
            Next
        End If
        ' Rebuilds the grid from the database after the cells were coloured green.
        FillSpecialBlocks()
    End Sub
End Class
