' Handles mouse and list events on the timetabling summary form for the staff timetable grid, the
' staff responsibilities grid and the room timetable grid, reading and writing the school database
' through dcSchool with SQL strings built in each handler. The staff and room grid handlers act
' only while StartFlag is "A". They take the day from the clicked column name and the period from
' AdjustForBreaks, and store them, with the staff or room code, in the shared form fields st, rm,
' dy and pd. Clicking a room cell fills lstRoomClasses and the parallel ID list lTTR, and
' selecting its first entry drives lstRoomClasses_SelectedIndexChanged, which lists candidate
' rooms in lstFilledRooms with their IDs in lRooms. Responsibility menu actions edit the
' responsibilities table and then rerun lstStaff_SelectedIndexChanged to reload the staff view.
Partial Public Class frmTimetablingSummary
    Inherits SAForm


    ''' <summary>
    ''' A mouse-down on a data cell makes that cell current, and a right click then rebuilds
    ''' mnuRooms. An empty cell offers special block codes for the selected staff member. A filled
    ''' cell offers either the single "Remove Special Block" item, or "No Room:" followed by every
    ''' teaching room with its occupant at that day and period.
    ''' </summary>
    Private Sub dgvTimetableStaff_CellMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvTimetableStaff.CellMouseDown

        ' Header cells have index -1 and are excluded here.
        If StartFlag = "A" AndAlso e.ColumnIndex >= 0 AndAlso e.RowIndex >= 0 Then
            Me.dgvTimetableStaff.CurrentCell = Me.dgvTimetableStaff(e.ColumnIndex, e.RowIndex)
            If e.Button = MouseButtons.Right Then
                With Me.mnuRooms
                    .Items.Clear()
                    ' The staff code is the text before the first colon of the selected entry, so
                    ' "ABC: Smith" gives "ABC". The entry must contain a colon.
                    st = Mid(Me.lstStaff.Text, 1, InStr(Me.lstStaff.Text, ":") - 1)

                    ' The day is the column name with its first character dropped, so a column
                    ' named "D3" gives day 3. AdjustForBreaks turns the grid row into the stored
                    ' period number, taking the chkBreak setting into account.
                    dy = CInt(Mid(Me.dgvTimetableStaff.Columns(e.ColumnIndex).Name, 2))
                    pd = AdjustForBreaks(e.RowIndex, chkBreak.Checked, Mid(Me.dgvTimetableStaff.Columns(e.ColumnIndex).Name, 2))

                    Dim dt As DataTable
                    ' Appending "" turns a Nothing value into an empty string, so null and blank
                    ' cells both count as a free slot.
                    If Me.dgvTimetableStaff.Rows(e.RowIndex).Cells(e.ColumnIndex).Value & "" = "" Then
                        ' For a free slot, lists the distinct codes of blocks whose special-block
                        ' options are taught by this staff member, sorted by code.
                        dt = GetDatabaseTable("Select distinct code from ((specialblocks inner join options on specialblocks.Description =options.Subject) inner join OptionSplit on options.OptionsID=OptionSplit.OptionsID) inner join blocks on options.blockid=blocks.blocksid where STFFCODE=" & ToSqLTextOLE(st, "String") & " order by code", dcSchool)
                    Else

                        '  With the possibility of special options in oversubscribed blocks the following check is flawed.
                        If Val(LookUpInfo("Select byear from newtt inner join ( (blocks inner join options on blocks.blocksid=options.blockid) inner join optionsplit on options.optionsid = optionsplit.optionsid) on newtt.osid = optionsplit.optionsplitid where newtt.day=" & dy & " and newtt.period = " & pd & " AND optionsplit.stffcode = " & ToSqLTextOLE(st, "String"), 0, 0, dcSchool) & "") = 99 Then
                            ' Reached when the block holding this staff member's lesson in this
                            ' slot has year 99. The menu then holds only this item, its height is
                            ' capped at the form height less 100, and it opens at the mouse's X at
                            ' the top of the screen, skipping the room list.
                            .Items.Add("Remove Special Block")
                            .MaximumSize = New Size(0, Me.Height - 100)
                            .Show(MousePosition.X, 0)
                            Exit Sub
                        End If

                        ' The subject taught in this slot decides which rooms sort first in the
                        ' query below.
                        Dim s As String = LookUpInfo("Select subject from (newtt inner join options on newtt.oid=options.optionsid ) inner join optionsplit on newtt.osid=optionsplit.optionsplitid where [day] = " & dy & " AND period = " & pd & " and stffcode=" & ToSqLTextOLE(st, "String"), 0, 0, dcSchool) & ""

                        ' Each teaching room is returned as "code: occupant", where occupant gives
                        ' the year, subject and staff of any lesson in that room at this day and
                        ' period, or is blank. Rooms that are a home room for the subject get sort
                        ' key 'R' and the others 'S', so subject rooms come first. Rooms then sort
                        ' by the numeric value of their code and finally by the code text.
                        dt = GetDatabaseTable("SELECT q1.ROOMCODE & ': ' & q1.d AS Expr1, q1.o, Val(q1.roomcode) AS O2, q1.roomcode FROM (Select distinct rooms.*,  " & _
                             SQLIF(" q2.NewTTID IS not null ", "  (q2.byear) & ' ' & q2.Subject &' (' & q2.STFFCODE &')' ", "''") & "  as d ," & _
                             SQLIF(" ROOMCODE in (select distinct homeroom from StaffSubjects where Subject =" & ToSqLTextOLE(s, "String") & ") ", " 'R' ", " 'S' ") & " AS o from Rooms left join " & _
                               "(select blocks.byear,options.Subject, optionsplit.stffcode,newtt.newttid,newtt.room from (((newtt  inner join OptionSplit on newtt.OSID = optionsplit.optionsplitid) inner join options on newtt.OID=options.optionsid) inner join Blocks on newtt.BID=blocks.blocksid)  where newtt.[DAY]=" & dy & " and newtt.PERIOD=" & pd & ") as q2 on rooms.ROOMCODE=q2.ROOM)  AS q1 WHERE(((q1.TeachingRoom) = True)) ORDER BY q1.o , Val(q1.roomcode), q1.roomcode", dcSchool)
                        ' Added before the rooms, so "No Room:" is the top item whenever any room
                        ' is listed.
                        If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then .Items.Add("No Room:")
                    End If

                    If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                        Dim drlisting As DataRow
                        For Each drlisting In dt.Rows
                            ' Only the first column, the display text, becomes a menu item.
                            .Items.Add(drlisting(0) & "")
                        Next
                        .MaximumSize = New Size(0, 300)
                        ' The menu height is capped at 300 pixels, and the menu opens 10 pixels
                        ' below and to the right of the pointer.
                        .Show(MousePosition + New Point(10, 10))
                    End If
                End With
            End If
        End If

    End Sub

    ''' <summary>
    ''' Stores the clicked cell as currentResponsibility, or Nothing when a header row is clicked. A
    ''' right click then opens mnuResponsibilities.
    ''' </summary>
    Private Sub dgvResponsibilities_CellMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvResponsibilities.CellMouseClick

        If e.RowIndex >= 0 Then
            currentResponsibility = Me.dgvResponsibilities(e.ColumnIndex, e.RowIndex)
        Else : currentResponsibility = Nothing
        End If

        If e.Button = MouseButtons.Right Then
            With Me.mnuResponsibilities
                ' e.X and e.Y are relative to the clicked cell, so adding the cell's display Left
                ' and Top gives grid coordinates. For example, a cell at Left 120 and Top 44
                ' clicked at (5,6) shows the menu at (125,50).
                .Show(Me.dgvResponsibilities, e.X + Me.dgvResponsibilities.GetCellDisplayRectangle(e.ColumnIndex, e.RowIndex, False).Left, _
                          e.Y + Me.dgvResponsibilities.GetCellDisplayRectangle(e.ColumnIndex, e.RowIndex, False).Top)
            End With
        End If


    End Sub

    ''' <summary>
    ''' Lets the user tick responsibilities the selected staff member does not yet hold, and inserts
    ''' one responsibilities row with zero periods for each ticked item.
    ''' </summary>
    Private Sub mnuAddResponsibility_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuAddResponsibility.Click
        If Me.lstStaff.SelectedItem Is Nothing Then Exit Sub
        Dim StaffCode As String = Mid(Me.lstStaff.SelectedItem, 1, InStr(Me.lstStaff.SelectedItem, ":") - 1) & ""
        If StaffCode > "" Then
            Dim dlg As New dlgClassesAdd
            dlg.clbList.BringToFront()
            dlg.Text = "Select New Responsibilities and then click Add"
            ' Widens the dialog to the rendered width of its caption plus 80 pixels, so the title
            ' fits.
            dlg.Width = TextRenderer.MeasureText(dlg.Text, dlg.Font).Width + 80
            dlg.OK_Button.Text = "Add"
            ' The left join with the null test keeps only responsibilities that have no row for
            ' this staff code. lRes receives the IDs and is read by checked index below, so its
            ' order must match the list items.
            FillListControlwithID(dlg.clbList, "select * from responsibility left join (SELECT     Responsibilities.STFFCODE, Responsibilities.ResponsibilityID FROM Responsibilities WHERE     (Responsibilities.STFFCODE = " & ToSqLTextOLE(StaffCode, "String") & ")) as q1 on Responsibility.ResponsibilityID=q1.ResponsibilityID where q1.STFFCODE is null ", dcSchool, 1, lRes)
            If dlg.ShowDialog = Windows.Forms.DialogResult.OK Then
                If dlg.clbList.CheckedItems.Count > 0 Then
                    Dim chosen As Integer
                    For Each chosen In dlg.clbList.CheckedIndices
                        ' Periods start at 0 and are edited later in column 1 of
                        ' dgvResponsibilities.
                        ExecuteQuery("Insert into responsibilities (Responsibilityid,stffcode,periods) values (" & lRes(chosen) & "," & ToSqLTextOLE(StaffCode, "String") & ",0)", dcSchool, False)
                    Next
                End If
            End If
            ' Reloads the staff view whether the dialog was confirmed or cancelled.
            lstStaff_SelectedIndexChanged(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Counterpart of the add action: it offers only the responsibilities this staff member holds
    ''' and deletes a row for each ticked one.
    ''' </summary>
    Private Sub mnuRemoveResponsibility_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuRemoveResponsibility.Click
        If Me.lstStaff.SelectedItem Is Nothing Then Exit Sub
        Dim StaffCode As String = Mid(Me.lstStaff.SelectedItem, 1, InStr(Me.lstStaff.SelectedItem, ":") - 1) & ""
        If StaffCode > "" Then
            Dim dlg As New dlgClassesAdd
            dlg.clbList.BringToFront()
            dlg.Text = "Select Responsibilities and then click Remove"
            dlg.OK_Button.Text = "Remove"
            dlg.Width = TextRenderer.MeasureText(dlg.Text, dlg.Font).Width + 80
            FillListControlwithID(dlg.clbList, "select * from responsibility left join (SELECT     Responsibilities.STFFCODE, Responsibilities.ResponsibilityID FROM Responsibilities WHERE     (Responsibilities.STFFCODE = " & ToSqLTextOLE(StaffCode, "String") & ")) as q1 on Responsibility.ResponsibilityID=q1.ResponsibilityID where q1.STFFCODE is not null ", dcSchool, 1, lRes)
            If dlg.ShowDialog = Windows.Forms.DialogResult.OK Then
                If dlg.clbList.CheckedItems.Count > 0 Then
                    Dim chosen As Integer
                    For Each chosen In dlg.clbList.CheckedIndices
                        ' Deletes only the pair of this responsibility ID and this staff code, so
                        ' other staff holding the same responsibility keep it.
                        ExecuteQuery("Delete from responsibilities where Responsibilityid = " & lRes(chosen) & " and stffcode= " & ToSqLTextOLE(StaffCode, "String") & "", dcSchool, False)
                    Next
                End If
            End If
            lstStaff_SelectedIndexChanged(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Once an edit in column 1 is validated, saves it as the periods count for that row's
    ''' responsibility and the selected staff member. The responsibility ID is looked up by the name
    ''' in column 0, so that name has to identify a single responsibility.
    ''' </summary>
    Private Sub dgvResponsibilities_CellValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvResponsibilities.CellValidated
        If e.ColumnIndex = 1 And e.RowIndex >= 0 And Not Me.lstStaff.SelectedItem Is Nothing Then

            Dim dgvrowname As String = Me.dgvResponsibilities.Rows(e.RowIndex).Cells(1).Value
            Dim st As String = Mid(Me.lstStaff.SelectedItem, 1, InStr(Me.lstStaff.SelectedItem, ":") - 1) & ""
            Dim ResID As Integer = CInt(LookUpInfo("Select responsibility.responsibilityid from responsibility  where responsibility.responsibility= " & ToSqLTextOLE(Me.dgvResponsibilities.Rows(e.RowIndex).Cells(0).Value, "String"), 0, 0, dcSchool))
            ' Non-numeric or empty entries are not written, and the stored count stays as it was.
            If IsNumeric(Me.dgvResponsibilities.CurrentCell.Value) Then
                ExecuteQuery("Update responsibilities  set periods= " & Me.dgvResponsibilities.CurrentCell.Value & " where responsibilities.responsibilityid = " & ResID & " AND stffcode = " & ToSqLTextOLE(st, "String"), dcSchool, False)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Lists every lesson placed in the clicked room slot in lstRoomClasses, recolours the cell to
    ''' match, and shows gbRooms beside the cell. When the slot has no lessons, gbRooms is hidden
    ''' instead.
    ''' </summary>
    Private Sub dgvTimetableRooms_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvTimetableRooms.CellClick
        If StartFlag = "A" Then
            If e.ColumnIndex >= 0 And e.RowIndex >= 0 Then
                FreezeControl(dgvTimetableRooms)
                With Me.dgvTimetableRooms
                    Dim dt As New DataTable
                    ' The room code is the text before the first colon of lstRooms, in the same
                    ' way as the staff code.
                    rm = Mid(lstRooms.Text, 1, InStr(lstRooms.Text, ":") - 1)

                    dy = CInt(Mid(.Columns(e.ColumnIndex).Name, 2))
                    pd = AdjustForBreaks(e.RowIndex, chkBreak.Checked, Mid(.Columns(e.ColumnIndex).Name, 2))
                    dt = GetDatabaseTable("Select newttid from Newtt" & _
                                                  " inner join optionsplit on " & _
                                                  "newtt.osid = optionsplit.optionsplitid " & _
                                                  " where newtt.room= " & ToSqLTextOLE(rm & "", "String") & _
                                                  " AND [newtt].day = " & dy & " and NEwtt.period = " & pd, dcSchool)
                    Dim i As Integer = 0
                    lstRoomClasses.Items.Clear()
                    ' lTTR and lstRoomClasses are filled in step, so list index n maps to lesson
                    ' ID lTTR(n). lstRoomClasses_SelectedIndexChanged depends on this pairing.
                    lTTR.Clear()
                    If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                        Dim drlisting As DataRow
                        For Each drlisting In dt.Rows
                            i = CInt(Val(drlisting("newttid") & ""))
                            lTTR.Add(i)
                            lstRoomClasses.Items.Add(LookUpInfo("Select optionsplit.stffcode & ': ' & options.subject & ' (' & blocks.description & ')' from ((Newtt inner join optionsplit on newtt.osid = optionsplit.optionsplitid) inner join options on newtt.oid=options.optionsid) inner join blocks on newtt.bid=blocks.blocksid where newtt.newttid=" & i, 0, 0, dcSchool) & "")
                        Next
                        ' Moving the selection from none to the first entry raises
                        ' lstRoomClasses_SelectedIndexChanged, which fills the candidate rooms for
                        ' that lesson.
                        If lstRoomClasses.Items.Count > 0 Then lstRoomClasses.SelectedIndex = 0

                        ' With one lesson, the cell takes the subject's colour from scDictionary,
                        ' read as an ARGB integer, or white if the subject has no colour. With two
                        ' or more lessons in the room at once, the cell turns black with white
                        ' text.
                        Select Case lTTR.Count
                            Case 0
                            Case 1
                                If scDictionary.ContainsKey(LookUpInfo("Select subject from newtt inner join options on newtt.oid=options.optionsid where newttid=" & lTTR(0), 0, 0, dcSchool)) Then
                                    .Rows(e.RowIndex).Cells(e.ColumnIndex).Style.BackColor = Color.FromArgb(CInt(scDictionary.Item(LookUpInfo("Select subject from newtt inner join options on newtt.oid=options.optionsid where newttid=" & lTTR(0), 0, 0, dcSchool))))
                                Else
                                    .Rows(e.RowIndex).Cells(e.ColumnIndex).Style.BackColor = Color.White
                                End If
                                .Rows(e.RowIndex).Cells(e.ColumnIndex).Style.ForeColor = Color.Black
                            Case Else
                                .Rows(e.RowIndex).Cells(e.ColumnIndex).Style.BackColor = Color.Black
                                .Rows(e.RowIndex).Cells(e.ColumnIndex).Style.ForeColor = Color.White
                        End Select

                        Dim rc As Rectangle = dgvTimetableRooms.GetCellDisplayRectangle(dgvTimetableRooms.CurrentCell.ColumnIndex, dgvTimetableRooms.CurrentCell.RowIndex, False)
                        ' gbRooms is placed just right of the cell, offset by the grid's Left. If
                        ' that would pass the grid's width, it goes left of the cell instead. For
                        ' example, with rc.Right 500, box width 200 and grid width 600, 700 > 600,
                        ' so X = rc.Left - 200 + grid Left.
                        gbRooms.Location = New Point(CInt(IIf(rc.Right + gbRooms.Width > dgvTimetableRooms.Width, rc.Left - gbRooms.Width + dgvTimetableRooms.Left, rc.Right + dgvTimetableRooms.Left)), 0)
                        gbRooms.Visible = True
                    Else
                        gbRooms.Visible = False
                    End If

                End With
                ' Pairs with the FreezeControl call above and is reached whether or not any
                ' lessons were found.
                UnFreezeControl(dgvTimetableRooms)
            End If
        End If
    End Sub

    Private Sub lstRoomClasses_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstRoomClasses.SelectedIndexChanged
        ' Column 0 is skipped. The day and period come from the grid's current cell, not from an
        ' event argument.
        If dgvTimetableRooms.CurrentCell.ColumnIndex > 0 Then
            rm = Mid(lstRooms.Text, 1, InStr(lstRooms.Text, ":") - 1)
            dy = CInt(Mid(dgvTimetableRooms.Columns(dgvTimetableRooms.CurrentCell.ColumnIndex).Name, 2))
            pd = AdjustForBreaks(dgvTimetableRooms.CurrentCell.RowIndex, chkBreak.Checked, Mid(dgvTimetableRooms.Columns(dgvTimetableRooms.CurrentCell.ColumnIndex).Name, 2))

            ' Gets the subject of the lesson chosen in lstRoomClasses, found through lTTR at the
            ' same index.
            Dim s As String = LookUpInfo("select subject from (options inner join optionsplit on options.optionsid = optionsplit.optionsid) inner join newtt on optionsplit.optionsplitid=newtt.osid where newtt.newttid=" & Me.lTTR(Me.lstRoomClasses.SelectedIndex), 0, 0, dcSchool)
            Dim hrqry As String = ""
            ' When chkSubjectRooms is ticked, hrqry limits the list to home rooms of that subject.
            ' For example, two home rooms give " where roomcode in ('R1','R2')", with the last
            ' item closing the bracket instead of adding a comma. If the subject has no home
            ' rooms, hrqry stays empty and every room is listed.
            If Me.chkSubjectRooms.Checked Then
                Dim dtHR As DataTable = GetDatabaseTable("Select distinct homeroom from staffsubjects where subject =" & ToSqLTextOLE(s, "string"), dcSchool)
                If dtHR IsNot Nothing AndAlso dtHR.Rows.Count > 0 Then
                    hrqry = " where roomcode in ("
                    For hr As Integer = 0 To dtHR.Rows.Count - 1
                        hrqry &= ToSqLTextOLE(dtHR.Rows(hr)(0), "String") & IIf(hr < dtHR.Rows.Count - 1, ",", ")")
                    Next
                End If
            End If
            ' Each room's ID is the lesson ID occupying it at this day and period, or 0 when the
            ' room is free. The display text is the code alone when the occupant text equals "
            ' (Year  )", and otherwise "code: staff (Year y subject)".
            FillListControlwithID(lstFilledRooms, " Select  " & SQLIF(" q1.newttid is null ", " 0 ", " q1.newttid ") & ",( " & SQLIF(" q1.d =' (Year  )' ", " rooms.roomcode ", " rooms.roomcode & ': ' & q1.d ") & ") from rooms left outer join " & _
                                           "(SELECT     optionsplit.STFFCODE & ' (Year '& (blocks.byear) & ' ' & options.Subject & ')' as d , newtt.newttid,NewTT.DAY, NewTT.PERIOD, NewTT.ROOM" & _
                                           " FROM ((OptionSplit INNER JOIN Options ON OptionSplit.OptionsID = Options.OptionsID) INNER JOIN NewTT ON  OptionSplit.OptionSplitID = NewTT.OSID)" & _
                                           " inner join blocks on newtt.bid=blocks.blocksid" & _
                                           " WHERE (NewTT.DAY = " & dy & ") AND (NewTT.PERIOD = " & pd & ")) as q1 on rooms.ROOMCODE=q1.room " & hrqry & " order by " & SQLVal("ROOMCODE", 0) & " ", dcSchool, 1, lRooms, "No Room" & "")

            ' Puts ID 0 at the front of lRooms to pair with the "No Room" text passed to the fill
            ' above, keeping lRooms positions aligned with lstFilledRooms.
            lRooms.Insert(0, 0)
            ' Runs the same query narrowed to the selected lesson's ID and returns column 1, the
            ' display text of the room it occupies now, which selects that room in the list. The
            ' narrowing clause joins hrqry with "and", or starts with "where" when hrqry is empty.
            lstFilledRooms.SelectedItem = LookUpInfo(" Select  " & SQLIF(" q1.newttid is null ", " 0 ", " q1.newttid ") & "," & SQLIF(" q1.d =' (Year  )' ", " rooms.roomcode ", " rooms.roomcode & ': ' & q1.d ") & " from rooms left outer join " & _
                   "(SELECT     optionsplit.STFFCODE & ' (Year ' & (blocks.byear) & ' ' & options.Subject & ')' as d , newtt.newttid,NewTT.DAY, NewTT.PERIOD, NewTT.ROOM" & _
                   " FROM ((OptionSplit INNER JOIN Options ON OptionSplit.OptionsID = Options.OptionsID) INNER JOIN NewTT ON  OptionSplit.OptionSplitID = NewTT.OSID)" & _
                   " inner join blocks on newtt.bid=blocks.blocksid" & _
                   " WHERE (NewTT.DAY = " & dy & ") AND (NewTT.PERIOD = " & pd & ") and newttid=" & Me.lTTR(Me.lstRoomClasses.SelectedIndex) & " ) as q1 on rooms.ROOMCODE=q1.room " & hrqry & IIf(hrqry > "", " and ", " where ") & " q1.newttid is not null ", 1, 0, dcSchool)

        End If
    End Sub

    ''' <summary>
    ''' Swaps the room through butRoomSwap_Click and reloads the room timetable through
    ''' lstRooms_SelectedIndexChanged. It then makes the same cell current again, using the row and
    ''' column captured before the reload.
    ''' </summary>
    Private Sub lstFilledRooms_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstFilledRooms.DoubleClick
        Dim g As DataGridViewCell = Me.dgvTimetableRooms.CurrentCell
        Dim r As Integer = g.RowIndex
        Dim c As Integer = g.ColumnIndex
        butRoomSwap_Click(sender, New System.EventArgs)
        lstRooms_SelectedIndexChanged(sender, e)
        Me.dgvTimetableRooms.CurrentCell = Me.dgvTimetableRooms(c, r)
    End Sub
End Class
