Imports System.Data.OleDb
Imports System.ComponentModel
Partial Public Class frmTimetablingSummary
    Inherits SAForm


    ''' <summary>
    ''' Swaps the rooms of two NewTT rows: the row behind the selected filled-room entry and the row
    ''' behind the selected room-class entry. A zero id for the filled-room side means the room is
    ''' free, so only the class row is moved and the list item's own text is used as the room name.
    ''' </summary>
    Private Sub butRoomSwap_Click(ByVal sender As Object, ByVal e As EventArgs) Handles butRoomSwap.Click


        Dim lRoom1 As Integer
        Dim lRoom0 As Integer
        Dim t1 As String
        Dim t0 As String

        ' lRooms and lTTR are read by the list boxes' selection positions, so each list must have
        ' a selection and stay aligned index for index with its array.
        lRoom1 = lRooms(lstFilledRooms.SelectedIndex)

        lRoom0 = lTTR(lstRoomClasses.SelectedIndex)

        '        Store Room1 and 0 to Different Variables(all in time order
        t1 = IIf(lRoom1 = 0, lstFilledRooms.SelectedItem, LookUpInfo("Select room from newtt where newttid=" & lRoom1, 0, 0, dcSchool))
        ' Both room names are read before any update, so each row can take the other's old value;
        ' reading after the first update would copy one room into both rows.
        t0 = LookUpInfo("Select room from newtt where newttid=" & lRoom0, 0, 0, dcSchool)

        ' The check runs after the two lookups, so those queries run even when the swap is
        ' refused.
        If lRoom1 = lRoom0 Then
            MsgBox("Swapping class with itself!")
            Exit Sub
        End If

        FreezeControl(dgvTimetableRooms)
        ' When lRoom1 is 0 there is no row to update; only the class row moves, e.g. a class in
        ' room A moved into free room B leaves A with no entry.
        If lRoom1 <> 0 Then ExecuteQuery("Update newtt set room= " & ToSqLTextOLE(t0, "String") & " where newttid=" & lRoom1, dcSchool, False)
        ExecuteQuery("Update newtt set room= " & ToSqLTextOLE(t1, "String") & " where newttid=" & lRoom0, dcSchool, False)
        'Fill the Cells
        FillRoomCell(dgvTimetableRooms.CurrentRow.Index, t0)
        ' Both calls use the current row, so the vacated room (t0) and the newly filled room (t1)
        ' are each redrawn for the current cell's day and period.
        FillRoomCell(dgvTimetableRooms.CurrentRow.Index, t1)

        ' Re-runs the grid's cell-click handler for the current cell so that whatever it loads
        ' reflects the swapped rooms.
        dgvTimetableRooms_CellClick(sender, New DataGridViewCellEventArgs(dgvTimetableRooms.CurrentCell.ColumnIndex, dgvTimetableRooms.CurrentCell.RowIndex))
        UnFreezeControl(dgvTimetableRooms)

    End Sub

    ''' <summary>
    ''' Redraws the cell at row r in the column named after room c. It queries which classes occupy
    ''' room c on the day and period of the grid's current cell. Day and period come from that cell,
    ''' not from r.
    ''' </summary>
    Private Sub FillRoomCell(ByVal r As Integer, ByVal c As String)
        Dim rtable As DataTable

        ' dy is the current column's name without its first character, e.g. a column named X3
        ' gives 3. It is joined into SQL unquoted, so it must be numeric.
        dy = Mid(dgvTimetableRooms.Columns(dgvTimetableRooms.CurrentCell.ColumnIndex).Name, 2)
        ' pd maps the current grid row to a period through AdjustForBreaks, given the break
        ' setting and the same day text.
        pd = AdjustForBreaks(dgvTimetableRooms.CurrentCell.RowIndex, chkBreak.Checked, Mid(dgvTimetableRooms.Columns(dgvTimetableRooms.CurrentCell.ColumnIndex).Name, 2))
        ' c & "" turns Nothing into an empty string before quoting. The inner join to Blocks drops
        ' any option without a matching block.
        rtable = GetDatabaseTable(" SELECT     Options.Subject, OptionSplit.STFFCODE, NewTT.ROOM, NewTT.PERIOD, NewTT.DAY " & _
        "FROM       ((  " & _
        "OptionSplit INNER JOIN Options ON OptionSplit.OptionsID = Options.OptionsID) INNER JOIN Blocks ON Options.BlockID = Blocks.BlocksID ) INNER JOIN NewTT ON OptionSplit.OptionSplitID = NewTT.OSID" & _
        " WHERE     (NewTT.ROOM = " & ToSqLTextOLE(c & "", "String") & ") AND (NewTT.PERIOD = " & pd & ") AND (NewTT.DAY = " & dy & ") ", dcSchool)

        Dim tb As DataGridViewCell
        If Not rtable Is Nothing Then


            ' If no column is named after the room, or r is past the last row, the cell is left as
            ' it was.
            If dgvTimetableRooms.Columns.Contains(c) Then

                If dgvTimetableRooms.Rows.Count > r Then
                    tb = dgvTimetableRooms.Rows(r).Cells(c)
                    ' The number of classes found decides the look: none clears the cell, one
                    ' shows its staff code, and more than one marks a clash.
                    Select Case rtable.Rows.Count
                        Case 0
                            tb.Value = ""
                            tb.Style.BackColor = Color.White
                            tb.Style.ForeColor = Color.Black
                        Case 1
                            tb.Value = rtable.Rows(0)("STFFCODE")
                            ' A subject with no colour entry still gets its staff code, but the
                            ' cell keeps its previous colours.
                            If scDictionary.ContainsKey(rtable.Rows(0)("Subject")) Then
                                tb.Style.BackColor = Color.FromArgb(CInt(scDictionary(rtable.Rows(0)("Subject"))))
                                tb.Style.ForeColor = Color.Black

                            End If

                        ' For a clash only the first row's staff code is shown, and the black
                        ' background flags the clash.
                        Case Else
                            tb.Value = rtable.Rows(0)("STFFCODE")
                            tb.Style.BackColor = Color.Black
                            tb.Style.ForeColor = Color.White
                    End Select
                End If
            End If
            tb = Nothing

        End If



    End Sub

    ''' <summary>
    ''' One handler serves all three filter boxes, so any toggle rebuilds the class summary.
    ''' </summary>
    Private Sub chkRed_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRed.CheckedChanged, chkAmber.CheckedChanged, chkGreen.CheckedChanged

        ClassSummary()

    End Sub

    ''' <summary>
    ''' Context menu for the staff grid. On an empty cell, the clicked text is a special-block code
    ''' to insert for staff code st. On a filled cell, the first menu item's text chooses between
    ''' removing the block and moving the lesson to the clicked room.
    ''' </summary>
    Private Sub mnuRooms_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles mnuRooms.ItemClicked

        Dim ttable As DataTable

        Dim sid As Integer
        Dim nr As String
        Dim nOSID As Integer


        ' & "" lets a Nothing cell value compare equal to an empty string.
        If dgvTimetableStaff.CurrentCell.Value & "" = "" Then
            ' st is not set in this branch; it holds whatever the form last stored. byear=99
            ' limits the match to blocks with that year value.
            ttable = GetDatabaseTable("Select distinct code, options.blockid, options.optionsid,optionsplit.optionsplitid " & _
        "from ((specialblocks inner join options on specialblocks.Description =options.Subject) inner join OptionSplit on options.OptionsID=OptionSplit.OptionsID ) inner join blocks on options.blockid=blocks.blocksid " & _
        "where STFFCODE=" & ToSqLTextOLE(st, "String") & " and code = " & ToSqLTextOLE(e.ClickedItem.Text, "String") & " and blocks.byear=99 order by code", dcSchool)
            ' Nothing is inserted unless exactly one block matches the code and staff member.
            If ttable.Rows.Count = 1 Then
                dy = Mid(dgvTimetableStaff.Columns(dgvTimetableStaff.CurrentCell.ColumnIndex).Name, 2)
                pd = AdjustForBreaks(dgvTimetableStaff.CurrentCell.RowIndex, chkBreak.Checked, Mid(dgvTimetableStaff.Columns(dgvTimetableStaff.CurrentCell.ColumnIndex).Name, 2))

                ' The new row gets sid 0, the room 'No Room' and item 1.
                ExecuteQuery("Insert into newtt (day,period,sid,bid,oid,osid,room,item) VALUES (" & dy & "," & pd & ",0," & ttable.Rows(0)("blockid") & "," & ttable.Rows(0)("optionsid") & "," & ttable.Rows(0)("optionsplitid") & ",'No Room',1)", dcSchool, False)

                ' Reloads the staff timetable through the staff list's selection handler.
                lstStaff_SelectedIndexChanged(sender, New System.EventArgs)

            End If
        Else

            ' The first item's text, not the clicked item's, picks the action, so while it reads
            ' "Remove Special Block" any click removes.
            Select Case mnuRooms.Items(0).Text
                Case "Remove Special Block"
                    dy = Mid(dgvTimetableStaff.Columns(dgvTimetableStaff.CurrentCell.ColumnIndex).Name, 2)
                    pd = AdjustForBreaks(dgvTimetableStaff.CurrentCell.RowIndex, chkBreak.Checked, Mid(dgvTimetableStaff.Columns(dgvTimetableStaff.CurrentCell.ColumnIndex).Name, 2))
                    ' The staff code is the list text before the first colon, e.g. "ABC: Jo SMITH"
                    ' gives "ABC".
                    st = Mid(lstStaff.Text, 1, InStr(lstStaff.Text, ":") - 1)

                    ' LookUpInfo returns the first matching osid, and only that option's rows at
                    ' this day and period are deleted.
                    nOSID = LookUpInfo("Select osid from newtt inner join optionsplit on newtt.osid= optionsplit.optionsplitid where optionsplit.stffcode = " & ToSqLTextOLE(st, "String") & " AND period = " & pd & " AND day = " & dy, 0, 0, dcSchool)


                    ExecuteQuery("Delete from newtt where day = " & dy & " and period = " & pd & " and  osid = " & (nOSID), dcSchool, False)

                    lstStaff_SelectedIndexChanged(sender, New System.EventArgs)

                Case Else
                    ' Room items read "code: description"; items without a colon are ignored.
                    If e.ClickedItem.Text.Contains(":") Then

                        nr = Mid(e.ClickedItem.Text, 1, InStr(e.ClickedItem.Text, ":") - 1)

                        ' dy, pd and st are not recomputed in this branch; the values the form
                        ' already holds are used.
                        sid = FindRecords("Select osid from newtt inner join optionsplit on newtt.osid = optionsplit.optionsplitid where optionsplit.stffcode =" & ToSqLTextOLE(st, "String") & " AND day=" & dy & " and period = " & pd, dcSchool)

                        ' A count of 0 means the staff member has no lesson in this slot; nothing
                        ' changes and the grid is not reloaded.
                        Select Case sid

                            Case 0

                            Case Else
                                nOSID = LookUpInfo("Select osid from newtt inner join optionsplit on newtt.osid = optionsplit.optionsplitid where optionsplit.stffcode =" & ToSqLTextOLE(st, "String") & " AND day=" & dy & " and period = " & pd, 0, 0, dcSchool)

                                Dim StaffRoom As String = LookUpInfo("Select room from newtt inner join optionsplit on newtt.osid = optionsplit.optionsplitid where optionsplit.stffcode =" & ToSqLTextOLE(st, "String") & " AND day=" & dy & " and period = " & pd, 0, 0, dcSchool) & ""

                                ' An empty or null room becomes 'No Room', so displaced classes
                                ' are given an explicit value.
                                If StaffRoom = "" Then StaffRoom = "No Room"


                                ' rdt lists every class already in the target room at this slot.
                                Dim rdt As DataTable = GetDatabaseTable("Select osid from newtt inner join optionsplit on newtt.osid = optionsplit.optionsplitid where newtt.room =" & ToSqLTextOLE(nr, "String") & " AND day=" & dy & " and period = " & pd, dcSchool)
                                Dim rClash As Integer = rdt.Rows.Count
                                ' With no occupant, the lesson simply moves. Otherwise the
                                ' occupants are sent to the staff member's old room.
                                If rClash = 0 Then
                                    'class swap
                                    ExecuteQuery("Update newtt set room = " & ToSqLTextOLE(nr, "String") & " where osid = " & nOSID & " and day = " & dy & " and period = " & pd & "", dcSchool, False)

                                Else
                                    'teacher swap

                                    ExecuteQuery("Update newtt set room = " & ToSqLTextOLE(nr, "String") & " where osid = " & nOSID & " and day = " & dy & " and period = " & pd & "", dcSchool, False)

                                    ' Moving to 'No Room' displaces nobody, since many rows can
                                    ' share that value.
                                    If nr <> "No Room" Then
                                        For Each row As DataRow In rdt.Rows
                                            ' Every occupant gets StaffRoom, so two occupants
                                            ' would both land in the same room.
                                            ExecuteQuery("Update newtt set room = " & ToSqLTextOLE(StaffRoom, "String") & " where osid = " & row("osid") & " and day = " & dy & " and period = " & pd & "", dcSchool, False)

                                        Next

                                    End If
                                End If


                                lstStaff_SelectedIndexChanged(sender, New System.EventArgs)
                        End Select
                    End If
            End Select
        End If
    End Sub

    Private Sub UcStudentSearch1_StudentChanged(ByVal s As String, ByVal sender As Object) Handles UcStudentSearch1.StudentChanged

        ' Shows the chosen student's timetable in dgvStudents for today, following the break
        ' setting.
        FillTimetable(s, True, dgvStudents, s, "T", Now.Date, chkBreak.Checked, "N"c)

    End Sub

    Private Sub tbClassSummary_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbClassSummary.Click
        ' A click on the tab page refreshes only when that page is the selected tab.
        If tabSummary.SelectedTab Is tbClassSummary Then
            ClassSummary()
        End If
    End Sub

    Private Sub tbProblems_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbProblems.Click
        If tabSummary.SelectedTab Is tbProblems Then
            DisplayProblems()
        End If
    End Sub

    ''' <summary>
    ''' Switching tabs rebuilds the class summary or problem list when one of them becomes visible;
    ''' other tabs do no work here.
    ''' </summary>
    Private Sub tabSummary_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabSummary.SelectedIndexChanged

        If tabSummary.SelectedTab Is tbClassSummary Then
            ClassSummary()
        End If

        If tabSummary.SelectedTab Is tbProblems Then
            DisplayProblems()

        End If


    End Sub

    Private Sub chkRoomless_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRoomless.CheckedChanged

        ' When checked, the staff list keeps only teaching staff with a lesson whose room is '0',
        ' null or empty, excluding Games and blocks with byear 99 or above. 'No Room' does not
        ' count as roomless here.
        FillListControl(lstStaff, "Select stffcode & ': ' & forename & ' ' &  upper(surname) from staff where teaching=true " & IIf(chkRoomless.Checked, "  and stffcode in (Select distinct stffcode from ((optionsplit inner join newtt on optionsplit.optionsplitid = newtt.osid) inner join options on newtt.oid=options.optionsid) inner join blocks on newtt.bid=blocks.blocksid where (newtt.room = '0' or newtt.room is null or newtt.room='') and options.subject<>'Games' and blocks.byear<99)", "") & " order by surname,forename", dcSchool, 0, New String() {})

    End Sub

    Private Sub chkRoomClashes_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRoomClashes.CheckedChanged

        ' When checked, only rooms booked by more than one NewTT row on the same day and period
        ' are listed, ignoring null, '0', 'No Room' and empty rooms. The order is a SQLIF key (A
        ' or B), then SQLVal of the code, then the raw code.
        FillListControl(lstRooms, "Select  roomcode  & ': '  & roomdescription from Rooms  " & IIf(chkRoomClashes.Checked, " where roomcode in (Select distinct q1.Room from( SELECT     DAY, PERIOD, ROOM, COUNT(NewTTID) AS C FROM NewTT GROUP BY DAY, PERIOD, ROOM HAVING      (COUNT(NewTTID) > 1) AND (NOT (ROOM IS NULL OR ROOM = '0' OR ROOM = 'No Room' OR ROOM = ''))) as q1)", "") & " order by  " & "" & SQLIF(SQLVal("Roomcode", 0) & " > 0 ", " 'A' ", " 'B' ") & ", " & SQLVal("roomcode", 0) & ",roomcode", dcSchool, 0, New String() {})


    End Sub

    Private Sub chkStaffClashes_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkStaffClashes.CheckedChanged

        ' When checked, only staff with more than one NewTT row on the same day and period are
        ' listed.
        FillListControl(lstStaff, "Select  stffcode  & ': ' & forename & ' ' &  upper(surname)  from staff where teaching=true " & IIf(chkStaffClashes.Checked, " and stffcode in (Select distinct q1.stffcode from( SELECT     DAY, PERIOD, stffcode, COUNT(NewTTID) AS C FROM NewTT inner join optionsplit on newtt.osid=optionsplit.optionsplitid GROUP BY DAY, PERIOD, stffcode HAVING      (COUNT(NewTTID) > 1) AND (NOT (stffcode IS NULL ))) as q1)", "") & " order by  surname,forename", dcSchool, 0, New String() {})
    End Sub

    ''' <summary>
    ''' Left empty, so content clicks in the staff grid do nothing here.
    ''' </summary>
    Private Sub dgvTimetableStaff_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvTimetableStaff.CellContentClick

    End Sub

End Class
