''' <summary>
''' Shows one staff member's weekly timetable in a grid, with class and room details for the clicked
''' slot, and in admin mode (StartFlag "A") lets the user edit it. Picking a staff entry sets
''' Staffcode and rebuilds the grid through FillTimetable; resizing, the hide-breaks toggle and
''' every edit re-run that selection handler to refresh. Day columns are named with a letter
''' followed by the day id, and AdjustForBreaks turns a grid row into a period number, so most
''' handlers rebuild day and period from the current cell. In admin mode, a left mouse-down stores
''' the slot's classes in TSlots and a mouse-up on another cell moves them, while double-clicking a
''' room re-rooms the chosen class using the same TSlots entries. A shared context menu sends class
''' details, room timetable and the admin add/delete commands through ProcessCommands.
''' </summary>
Public Class frmStaffTimetable
    Inherits SAForm
    Dim MaxDays As Integer
    Dim Daydates(,) As Object

    Dim LessonNames() As Integer
    ''' <summary>
    ''' True when the days table holds no more than one distinct lesson pattern; set once at load.
    ''' </summary>
    Dim OneLessonPattern As Boolean
    ''' <summary>
    ''' Staff code taken from the selected combo entry; every timetable query and edit on this form
    ''' filters on it.
    ''' </summary>
    Dim Staffcode As String
    ''' <summary>
    ''' Stays False until the first activation has picked an entry, and is passed to FillTimetable
    ''' on each redraw.
    ''' </summary>
    Public NowOpened As Boolean
    Dim ColumnCount As Integer
    ''' <summary>
    ''' Context menu shared by all grid cells; ProcessCommands tells items apart by caption, so
    ''' captions must match its Select Case strings exactly.
    ''' </summary>
    Dim mnuBook As New ContextMenu
    Dim colourshade As Single = 1
    ''' <summary>
    ''' Six entries (indices 0 to 5) holding the classes of the slot last pressed with the left
    ''' button, filled from index 0 upward; the code treats DayNumber 0 as an empty entry.
    ''' </summary>
    Dim TSlots(5) As TimetableSlot
    ''' <summary>
    ''' Room ids for lstRooms; index 0 of the list is the added "No Room" entry, so list entry N
    ''' maps to rl(N - 1).
    ''' </summary>
    Dim rl As New List(Of Integer)
    ''' <summary>
    ''' Opens the email dialog for a single staff recipient: the student side is collapsed and
    ''' disabled, and the name label is read from the staff table.
    ''' </summary>
    Private Sub butEmail_Click(sender As Object, e As EventArgs) Handles butEmail.Click
        Dim result As DialogResult
        Dim dlgMail As New dlgEmail
        dlgMail.scEmail.Panel1Collapsed = True
        dlgMail.gbStaff.Visible = True
        dlgMail.gbStudentSend.Enabled = False
        dlgMail.lblName.Visible = True
        dlgMail.CurStaff = Staffcode
        dlgMail.EmailType = "Staff"
        dlgMail.lblName.Text = LookUpInfo("Select forename + ' '+ surname from staff where stffcode=" & ToSqLTextOLE(Staffcode, "String"), 0, 0, dcSchool)
        dlgMail.rbStaff1.Checked = True
        result = dlgMail.ShowDialog()
        ' A form shown with ShowDialog is not disposed on close, so it is released here.
        dlgMail.Dispose()
    End Sub

    ''' <summary>
    ''' On first activation the combo text is empty, so entry 0 is selected; that fires
    ''' SelectedIndexChanged, which fills the grid while NowOpened is still False, and only then is
    ''' NowOpened set.
    ''' </summary>
    Private Sub frmRoomTimetable_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        Dim comboText As String = cmbStaff.Text

        If (cmbStaff.Items.Count > 0) Then
            If (comboText = "") Then
                cmbStaff.SelectedIndex = 0
                NowOpened = True
            Else
                ' Writing back the typed text makes the combo reselect the matching entry after
                ' activation.
                cmbStaff.Text = comboText
            End If
        End If
        ' Focus plus select-all lets the user type a new staff code straight over the current one.
        cmbStaff.Focus()
        cmbStaff.SelectAll()

    End Sub
    Private Sub frmRoomsBooking_HandleDestroyed(sender As Object, e As System.EventArgs) Handles Me.HandleDestroyed

    End Sub

    Private Sub frmRoomTimetable_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        DefineCellStyles()
        dgvBookings.DefaultCellStyle = stLessons
        ' Admin mode lists every staff member. Otherwise only teaching staff with timetable rows
        ' appear: grouping by staff, day and period gives one group per occupied slot, and
        ' DISTINCT folds these into one entry per person. With the clash filter, HAVING count > 1
        ' keeps only staff who teach two or more classes in the same day and period.
        If StartFlag = "A" Then
            FillListControl(cmbStaff, "select distinct staff.stffcode + ': ' +surname + ', ' + forename   ,surname,forename,staff.stffcode FROM         " & _
                                                     "Staff   order by  SURNAME ,FORENAME ", dcSchool, 0)
        Else
            FillListControl(cmbStaff, "select distinct staff.stffcode & ': ' & surname & ', ' & forename   ,surname,forename,staff.stffcode FROM      " & _
        " (  Staff INNER JOIN classes ON staff.stffCODE = classes.STffCODE) INNER JOIN Timetable ON classes.CLSSCODE = Timetable.CLSSCODE GROUP BY Staff.STffcODE, Timetable.DAY, Timetable.PERIOD,Surname, Forename, staff.teaching HAVING      " & IIf(chkClashFilter.Checked, " (COUNT(classes.STffCODE) > 1) and ", "") & " staff.teaching = true order by  SURNAME ,FORENAME ", dcSchool, 0)

        End If
        ' Counts distinct lesson patterns in the days table; a single pattern (or none) gives
        ' True.
        OneLessonPattern = Not (FindRecords("Select distinct lessonpatternid from days", dcSchool) > 1)
        mnuBook.MenuItems.Add("Class Details")
        mnuBook.MenuItems.Add("Room Timetable")
        dgvBookings.ContextMenu = mnuBook
        ' All menu items share one handler, which decides what to do from the clicked item's text.
        AddHandler mnuBook.MenuItems(0).Click, AddressOf ProcessCommands
        AddHandler mnuBook.MenuItems(1).Click, AddressOf ProcessCommands
        ' Admin mode shows the second panel and adds the two editing items at indices 2 and 3.
        If StartFlag = "A" Then
            scAdmin.Panel2Collapsed = False
            mnuBook.MenuItems.Add("Add Timetable Slot")
            mnuBook.MenuItems.Add("Delete Timetable Slot")
            AddHandler mnuBook.MenuItems(2).Click, AddressOf ProcessCommands
            AddHandler mnuBook.MenuItems(3).Click, AddressOf ProcessCommands

        Else
            scAdmin.Panel2Collapsed = True
        End If

    End Sub

    Private Sub cmbStaff_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbStaff.SelectedIndexChanged
        ' Entries look like "ABC: Surname, Forename"; InStrRev finds the colon at position 4, so
        ' Mid(text, 1, 3) gives Staffcode "ABC".
        If cmbStaff.SelectedIndex >= 0 And InStrRev(cmbStaff.Text, ":") > 0 Then
            Staffcode = Mid(cmbStaff.Text, 1, InStrRev(cmbStaff.Text, ":") - 1)
            FillTimetable(cmbStaff.Text, NowOpened, dgvBookings, Staffcode, "S"c, Now.Date, chkHideBreaks.Checked)
        End If
    End Sub

   

    Private Sub dgvBookings_CellMouseClick(sender As Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvBookings.CellMouseClick
        
        Dim dt As DataTable
        Dim dr As DataRow
        ' Header clicks (RowIndex -1) and the lesson-name columns are ignored; making the clicked
        ' cell current lets ProcessCommands and the room list read it later.
        If e.RowIndex >= 0 And Not dgvBookings.Columns(e.ColumnIndex).Name.StartsWith("Lesson") Then
            dgvBookings.CurrentCell = dgvBookings(e.ColumnIndex, e.RowIndex)

            ' Right clicks are handled by CellMouseDown, which shows the menu, so only other
            ' buttons refresh the detail lists.
            If e.Button <> MouseButtons.Right Then
                lstDetails.Items.Clear()
                ' Only non-empty cells in "P" columns are looked up; for column "P3" the day is 3,
                ' and AdjustForBreaks turns the row into the period number.
                If e.RowIndex >= 0 And e.ColumnIndex >= 0 AndAlso (dgvBookings.Rows(e.RowIndex).Cells(e.ColumnIndex).Value > "" And Mid(dgvBookings.Columns(e.ColumnIndex).Name, 1, 1) = "P") Then
                    With lstDetails
                        dt = GetDatabaseTable("SELECT classes.clsscode,timetable.room,classes.subject from timetable inner join classes on timetable.clsscode=classes.clsscode where stffcode = " & ToSqLTextOLE(Staffcode, "String") & " AND [day] = " & Mid(dgvBookings.Columns(e.ColumnIndex).Name, 2) & " AND period = " & AdjustForBreaks(e.RowIndex, chkHideBreaks.Checked, dgvBookings.Columns(e.ColumnIndex).Name.Substring(1)), dcSchool)
                        For Each dr In dt.Rows
                            ' Each line reads as, for example, "Year 10 " (when the first two
                            ' characters of the class code give 10), then the subject, then " in "
                            ' plus the room description when a room is set.
                            lstDetails.Items.Add(IIf(Val(Mid(dr("clsscode"), 1, 2)) > 0, "Year " & Val(Mid(dr("clsscode"), 1, 2)) & " ", "") & dr("subject") & IIf((dr("room") & "") > "", " in " & LookUpInfo("Select roomdescription from rooms where roomcode = " & ToSqLTextOLE(dr("room") & "", "String"), 0, 0, dcSchool), ""))
                        Next
                        ' Lists every room together with the class booked into it in this day and
                        ' period across all staff (blank when free), ordered by the numeric start
                        ' of the room code and then the code. "No Room" is placed first, and rl
                        ' receives the room ids.
                        FillListControlwithID(lstRooms, "select rooms.roomsid,rooms.roomcode &  ' ' &  rooms.roomdescription &  ': ' &  iif( q1.clsscode is null , '' , q1.clsscode  )  , q1.* from rooms left outer join (SELECT     " & _
                            "classes.CLSSCODE , Classes.STFFCODE, Classes.SUBJECT,timetable.ROOM FROM         " & _
                            "Timetable INNER JOIN Classes ON Timetable.CLSSCODE = Classes.CLSSCODE WHERE     (Timetable.DAY =  " & Mid(dgvBookings.Columns(e.ColumnIndex).Name, 2) & ") AND (Timetable.PERIOD = " & AdjustForBreaks(e.RowIndex, chkHideBreaks.Checked, dgvBookings.Columns(e.ColumnIndex).Name.Substring(1)) & ") AND (Timetable.ROOM > '')) as q1 on rooms.ROOMCODE=q1.ROOM ORDER BY val(LEFT(Rooms.ROOMcode,2)), rooms.ROOMcode", dcSchool, 1, rl, "No Room")
                    End With
                End If

            End If
        End If
    End Sub

    ''' <summary>
    ''' Both radio buttons share this handler: rbDesc sorts by surname and forename, rbCode by staff
    ''' code. The combo text is saved first and restored after the refill so the same person stays
    ''' selected.
    ''' </summary>
    Private Sub rbCode_Click(sender As Object, e As EventArgs) Handles rbDesc.Click, rbCode.Click

        Dim selText As String = cmbStaff.Text
        If StartFlag = "A" Then
            FillListControl(cmbStaff, "select distinct staff.stffcode + ': ' +surname + ', ' + forename   ,surname,forename,staff.stffcode FROM         " & _
                                        "Staff   order by " & IIf((sender Is rbDesc), " SURNAME ,FORENAME ", " staff.stffcode "), dcSchool, 0)
        Else
        FillListControl(cmbStaff, "select distinct staff.stffcode + ': ' +surname + ', ' + forename   ,surname,forename,staff.stffcode FROM     " & _
                                        "(    Staff INNER JOIN classes ON staff.stffCODE = classes.STffCODE)  INNER JOIN Timetable ON classes.CLSSCODE = Timetable.CLSSCODE GROUP BY Staff.STFFCODE, Timetable.DAY, Timetable.PERIOD,Surname, Forename, staff.teaching HAVING      " & IIf(chkClashFilter.Checked, " (COUNT(classes.STffCODE) > 1) and ", "") & " staff.teaching = true order by " & IIf((sender Is rbDesc), " SURNAME ,FORENAME ", " staff.stffcode "), dcSchool, 0)
        End If

        cmbStaff.Text = selText

    End Sub
    ''' <summary>
    ''' Runs the chosen menu command for each selected cell, then restores the original current cell
    ''' and re-clicks it to refresh the detail lists.
    ''' </summary>
    Private Sub ProcessCommands(sender As Object, e As System.EventArgs)
        Dim dgvCell As DataGridViewCell
        ' Saved because the loop moves CurrentCell through the selection.
        Dim currentColumn As Integer = dgvBookings.CurrentCell.ColumnIndex
        Dim currentRow As Integer = dgvBookings.CurrentCell.RowIndex

        For Each dgvCell In dgvBookings.SelectedCells
            dgvBookings.CurrentCell = dgvCell
            Dim rowNum As Integer = dgvCell.RowIndex
            Dim columnNum As Integer = dgvCell.ColumnIndex
            ' Lesson-name columns have a non-numeric suffix; leaving here ends the whole command,
            ' including any remaining selected cells.
            If Not IsNumeric(Mid(dgvBookings.Columns(columnNum).Name, 2)) Then Exit Sub
            ' Lessons of the day's pattern in lesson order, limited to teaching periods when
            ' breaks are hidden; the row index picks the period, so row 2 is the third lesson in
            ' that list.
            Dim dt As DataTable = GetDatabaseTable("Select lessons.* from lessons inner join days on lessons.patternid=days.lessonpatternid where days.dayid=" & Mid(dgvBookings.Columns(columnNum).Name, 2) & IIf(chkHideBreaks.Checked = True, " AND teachingperiod = true", "") & " order by lessons.lesson", dcSchool)
            If dt.Rows.Count > rowNum Then
                Dim dt2 As DataTable = GetDatabaseTable("SELECT classes.clsscode,classes.stffcode,classes.subject,timetable.timetableid,timetable.room from timetable inner join classes on timetable.clsscode=classes.clsscode where stffcode = " & ToSqLTextOLE(Staffcode, "String") & " AND [day] = " & Mid(dgvBookings.Columns(columnNum).Name, 2) & " AND period = " & dt.Rows(rowNum).Item("lesson"), dcSchool)

                If Not dt2 Is Nothing Then
                    ' An empty slot is only valid for adding; any other command on it ends the
                    ' handler without the final refresh.
                    If dt2.Rows.Count = 0 And Not (DirectCast(sender, MenuItem).Text = "Add Timetable Slot") Then Exit Sub
                    Dim nextSlot As Integer = rowNum + 1
                    Select Case DirectCast(sender, MenuItem).Text
                        Case "Class Details"
                            Dim n As New frmClassesStudents
                            n.MdiParent = frmMenu
                            n.Show()
                            n.Activate()
                            ' Uses the first class found in the slot when several share it.
                            n.currentclass = dt2.Rows(0)("clsscode")
                            ' Builds the class form's combo text as code, then "Y" plus the year
                            ' when the first two characters give a non-zero number, then subject
                            ' and staff code in brackets.
                            n.cmbClass.Text = LookUpInfo("Select  clsscode &  ':  ' &  iif( " & SQLVal("clsscode", 2) & " = 0 ,  '' , 'Y' &  " & SQLVal("clsscode", 2) & " &  ' '  ) &  subject &  ' (' &  stffcode &  ')'  from classes  where clsscode = " & ToSqLTextOLE(dt2.Rows(0)("clsscode"), "String"), 0, 0, dcSchool)
                            AddChildWindow(n, frmMenu.imlButtons.Images(50))
                        Case "Room Timetable"
                            Dim n As New frmRoomTimetable
                            n.MdiParent = frmMenu
                            n.Show()
                            n.Activate()
                            n.cmbRooms.Text = LookUpInfo("Select  [roomdescription] &  ' (' &  roomcode &  ')' from rooms where roomcode = " & ToSqLTextOLE(dt2.Rows(0)("room"), "String"), 0, 0, dcSchool)
                            AddChildWindow(n, frmMenu.imlButtons.Images(22))

                        Case "Add Timetable Slot"
                            Dim dlg As New dlgClassesAdd
                            ' The dialog's list shows this teacher's classes, and dlg.l receives
                            ' their class ids in the same order.
                            FillListControlwithID(dlg.lstSelection, "Select classesid, subject &  ' (' &  clsscode &  ')' from classes where stffcode = " & ToSqLTextOLE(Staffcode, "String"), dcSchool, 1, dlg.l)
                            dlg.ShowDialog(Me)
                            If dlg.DialogResult = Windows.Forms.DialogResult.OK And dlg.lstSelection.SelectedIndex >= 0 Then
                                Dim cls As Integer = dlg.l(dlg.lstSelection.SelectedIndex)
                                ' Inserts the new slot with no room; the class code is looked up
                                ' from the chosen class id.
                                ExecuteQuery("Insert into timetable ([Day],Period,clsscode) Values (" & Mid(dgvBookings.Columns(columnNum).Name, 2) & "," & dt.Rows(rowNum).Item("lesson") & "," & ToSqLTextOLE(LookUpInfo("Select clsscode from classes where classesid= " & cls, 0, 0, dcSchool), "String") & ")", dcSchool, False)
                                ' Re-running the selection handler redraws the grid with the new
                                ' slot.
                                cmbStaff_SelectedIndexChanged(sender, e)
                            End If
                            dlg.Dispose()
                        Case "Delete Timetable Slot"
                            ' When the slot holds several classes, the user confirms once overall
                            ' and then once per class, so only the confirmed rows are deleted.
                            If MsgBox("Are you sure you want to delete " & IIf(dt2.Rows.Count > 1, "one or more of these timetable slots", "this timetable slot: " & dt2.Rows(0)("subject") & " (" & dt2.Rows(0)("clsscode") & ")") & "?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Critical, "Slot Deletion") = MsgBoxResult.Yes Then
                                If dt2.Rows.Count > 1 Then
                                    For Each dr As DataRow In dt2.Rows
                                        If MsgBox("Delete " & dr("subject") & " (" & dr("clsscode") & ")" & "?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Critical, "Slot Deletion") = MsgBoxResult.Yes Then
                                            ExecuteQuery("Delete from timetable where timetableid=" & dr("timetableid"), dcSchool, False)
                                        End If
                                    Next
                                Else
                                    ExecuteQuery("Delete from timetable where timetableid=" & dt2.Rows(0)("timetableid"), dcSchool, False)
                                End If
                                cmbStaff_SelectedIndexChanged(sender, e)
                            End If
                    End Select
                Else
                    Exit Sub
                End If
            Else
                Exit Sub
            End If
        Next
        ' Puts back the cell that was current before the loop and simulates a left click to
        ' rebuild lstDetails and lstRooms.
        dgvBookings.CurrentCell = dgvBookings(currentColumn, currentRow)
        dgvBookings_CellMouseClick(sender, New DataGridViewCellMouseEventArgs(currentColumn, currentRow, currentColumn, currentRow, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)))
    End Sub


    
    ''' <summary>
    ''' The grid is redrawn whenever it changes size.
    ''' </summary>
    Private Sub dgvBookings_Resize(sender As Object, e As System.EventArgs) Handles dgvBookings.Resize
        cmbStaff_SelectedIndexChanged(sender, e)
    End Sub

    ''' <summary>
    ''' Redraws with or without break rows, which also changes how rows map to periods.
    ''' </summary>
    Private Sub chkHideBreaks_CheckedChanged(sender As Object, e As EventArgs) Handles chkHideBreaks.CheckedChanged
        cmbStaff_SelectedIndexChanged(sender, e)
    End Sub


    ''' <summary>
    ''' Right button shows the context menu; in admin mode the left button starts a drag by storing
    ''' the slot's classes in TSlots and showing butMove as a marker.
    ''' </summary>
    Private Sub dgvBookings_CellMouseDown(sender As System.Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvBookings.CellMouseDown
        Dim dt As DataTable
        Dim rowIcount As Integer
        If e.RowIndex >= 0 And Not dgvBookings.Columns(e.ColumnIndex).Name.StartsWith("Lesson") Then
            dgvBookings.CurrentCell = dgvBookings(e.ColumnIndex, e.RowIndex)

            If e.Button = Windows.Forms.MouseButtons.Right Then
                ' e.X and e.Y are relative to the cell, so adding the cell's display rectangle
                ' origin gives grid coordinates for the menu.
                mnuBook.Show(dgvBookings, New Point(e.X + dgvBookings.GetCellDisplayRectangle(e.ColumnIndex, e.RowIndex, False).Left, e.Y + dgvBookings.GetCellDisplayRectangle(e.ColumnIndex, e.RowIndex, False).Top))
            Else
                If StartFlag = "A" Then
                    dt = GetDatabaseTable("SELECT classes.clsscode,timetable.room,classes.subject from timetable inner join classes on timetable.clsscode=classes.clsscode where stffcode = " & ToSqLTextOLE(Staffcode, "String") & " AND [day] = " & Mid(dgvBookings.Columns(e.ColumnIndex).Name, 2) & " AND period = " & AdjustForBreaks(e.RowIndex, chkHideBreaks.Checked, dgvBookings.Columns(e.ColumnIndex).Name.Substring(1)), dcSchool)
                    ' Clears all six entries so classes from an earlier slot do not linger in
                    ' later entries.
                    Array.Clear(TSlots, 0, 6)
                    For rowIcount = 0 To dt.Rows.Count - 1
                        TSlots(rowIcount).DayNumber = dgvBookings.Columns(e.ColumnIndex).Name.Substring(1)
                        TSlots(rowIcount).Period = AdjustForBreaks(e.RowIndex, chkHideBreaks.Checked, dgvBookings.Columns(e.ColumnIndex).Name.Substring(1))
                        TSlots(rowIcount).clsscode = dt.Rows(rowIcount)("Clsscode")
                    Next
                    ' The marker shows the cell's text and sits 10 pixels up and left of the
                    ' cursor, measured from the form's screen position.
                    butMove.Text = dgvBookings.CurrentCell.Value
                    butMove.Location = New Point(MousePosition.X - Me.Left - 10, MousePosition.Y - Me.Top - 10)
                    butMove.Visible = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Finishes an admin drag: the drop cell becomes current, and its day and period are compared
    ''' with the slot stored at mouse-down.
    ''' </summary>
    Private Sub dgvBookings_CellMouseUp(sender As System.Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvBookings.CellMouseUp
        Dim nDayNumber As Integer
        Dim nPeriod As Integer
        Dim rowIcount As Integer

        If e.RowIndex >= 0 And Not dgvBookings.Columns(e.ColumnIndex).Name.StartsWith("Lesson") AndAlso StartFlag = "A" Then
            dgvBookings.CurrentCell = dgvBookings(e.ColumnIndex, e.RowIndex)
            nDayNumber = dgvBookings.Columns(e.ColumnIndex).Name.Substring(1)
            nPeriod = AdjustForBreaks(e.RowIndex, chkHideBreaks.Checked, dgvBookings.Columns(e.ColumnIndex).Name.Substring(1))
            ' Dropping on the starting slot counts as a plain click: the marker hides and TSlots
            ' stays filled, which lets the room double-click re-room a class in this slot.
            If nDayNumber = TSlots(0).DayNumber And nPeriod = TSlots(0).Period Then
                butMove.Visible = False
                Exit Sub
            End If

            ' A filled second entry means the start slot held more than one class, so the user
            ' picks one in gbChoice, and butMoveClass_Click moves it to the drop cell left current
            ' above.
            If TSlots(1).DayNumber > 0 Then
                lstClassChoice.Items.Clear()
                For rowIcount = 0 To 5
                    If TSlots(rowIcount).DayNumber > 0 Then
                        ' Entries are added in TSlots order, and since TSlots fills from index 0
                        ' without gaps, list index N matches TSlots(N).
                        lstClassChoice.Items.Add(TSlots(rowIcount).clsscode & " : " & IIf(Val(Mid(TSlots(rowIcount).clsscode, 1, 2)) > 0 And Val(Mid(TSlots(rowIcount).clsscode, 1, 2)) < 99, Val(Mid(TSlots(rowIcount).clsscode, 1, 2)) & "", "") & " " & LookUpInfo("Select subject from classes where clsscode = " & ToSqLTextOLE(TSlots(rowIcount).clsscode, "String"), 0, 0, dcSchool))
                    End If
                Next

                gbChoice.Visible = True

            Else

                ' With a single class, the move goes ahead only if the target slot does not
                ' already hold that class; the matching row's day and period are then rewritten,
                ' so a drop from day 2 period 3 onto day 4 period 1 updates that row to 4 and 1.
                If FindRecords("Select * from timetable where [day] = " & nDayNumber & " and  period=" & nPeriod & " AND clsscode = " & ToSqLTextOLE(TSlots(0).clsscode, "String"), dcSchool) = 0 Then
                    ExecuteQuery("Update Timetable set [day] = " & nDayNumber & ", period=" & nPeriod & " where [day] = " & TSlots(0).DayNumber & " and  period=" & TSlots(0).Period & " AND clsscode = " & ToSqLTextOLE(TSlots(0).clsscode, "String"), dcSchool, False)
                    cmbStaff_SelectedIndexChanged(sender, New EventArgs)
                Else
                    MsgBox("That period already contains the selected class. Aborting the move")
                End If
                ' Cleared after a single-class move so a later drop cannot reuse these entries.
                Array.Clear(TSlots, 0, 6)


            End If

            butMove.Text = ""
            butMove.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Keeps the drag marker under the cursor while a drag is in progress.
    ''' </summary>
    Private Sub dgvBookings_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles dgvBookings.MouseMove
        If StartFlag = "A" Then
            If butMove.Visible Then
                butMove.Location = New Point(MousePosition.X - Me.Left - 10, MousePosition.Y - Me.Top - 10)
            End If
        End If

    End Sub

    
    ''' <summary>
    ''' Moves the class chosen in gbChoice from its stored TSlots slot to the current cell, which
    ''' CellMouseUp set to the drop target, again refusing a target that already holds that class.
    ''' </summary>
    Private Sub butMoveClass_Click(sender As Object, e As EventArgs) Handles butMoveClass.Click, lstClassChoice.DoubleClick
        If Me.lstClassChoice.SelectedIndex >= 0 Then

                If Not dgvBookings.Columns(dgvBookings.CurrentCell.ColumnIndex).Name.StartsWith("Lesson") Then
                    Dim nDayNumber As Integer = dgvBookings.Columns(dgvBookings.CurrentCell.ColumnIndex).Name.Substring(1)
                    Dim nPeriod As Integer = AdjustForBreaks(dgvBookings.CurrentCell.RowIndex, chkHideBreaks.Checked, dgvBookings.Columns(dgvBookings.CurrentCell.ColumnIndex).Name.Substring(1))

                    If FindRecords("Select * from timetable where  [day] = " & nDayNumber & " and  period=" & nPeriod & " AND clsscode = " & ToSqLTextOLE(TSlots(Me.lstClassChoice.SelectedIndex).clsscode, "String"), dcSchool) = 0 Then
                        ExecuteQuery("Update Timetable set [day] = " & nDayNumber & ", period=" & nPeriod & " where [day] = " & TSlots(Me.lstClassChoice.SelectedIndex).DayNumber & " and  period=" & TSlots(Me.lstClassChoice.SelectedIndex).Period & " AND clsscode = " & ToSqLTextOLE(TSlots(Me.lstClassChoice.SelectedIndex).clsscode, "String"), dcSchool, False)

                        cmbStaff_SelectedIndexChanged(sender, New EventArgs)
                    Else
                        MsgBox("That period already contains the selected class. Aborting the move")
                    End If
                End If

        End If
        ' TSlots and the choice panel are reset whether or not a move took place.
        Array.Clear(TSlots, 0, 6)
        gbChoice.Visible = False
    End Sub

    ''' <summary>
    ''' Cancelling drops the stored slot entries so a later drop cannot move them.
    ''' </summary>
    Private Sub butMoveCancel_Click(sender As Object, e As EventArgs) Handles butMoveCancel.Click
        Array.Clear(TSlots, 0, 6)
        gbChoice.Visible = False
    End Sub

    ''' <summary>
    ''' Re-rooms the class picked in lstDetails: it gets the double-clicked room, and a class that
    ''' already held that room in the same slot takes the first class's old room.
    ''' </summary>
    Private Sub lstRooms_MouseDoubleClick(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles lstRooms.MouseDoubleClick
        Dim nDayNumber, nPeriod As Integer
        Dim sNewRoom As String
        Dim currentColumn As Integer = dgvBookings.CurrentCell.ColumnIndex
        Dim currentRow As Integer = dgvBookings.CurrentCell.RowIndex

        If dgvBookings.Columns(dgvBookings.CurrentCell.ColumnIndex).Name.StartsWith("Lesson") Then Exit Sub
        nDayNumber = dgvBookings.Columns(dgvBookings.CurrentCell.ColumnIndex).Name.Substring(1)
        nPeriod = AdjustForBreaks(dgvBookings.CurrentCell.RowIndex, chkHideBreaks.Checked, dgvBookings.Columns(dgvBookings.CurrentCell.ColumnIndex).Name.Substring(1))
        sNewRoom = ""
        ' With only one class in the slot, it is selected automatically.
        If lstDetails.Items.Count = 1 Then
            lstDetails.SelectedIndex = 0
        End If
        ' lstDetails and TSlots are built from the same slot query, so detail line N refers to
        ' TSlots(N).
        If lstDetails.SelectedIndex >= 0 Then
            If lstRooms.SelectedIndex < 0 Then Exit Sub
            ' Entry 0 is "No Room" and leaves the room code blank; other entries map to rl one
            ' position lower.
            If lstRooms.SelectedIndex <> 0 Then
                sNewRoom = LookUpInfo("Select roomcode from rooms where roomsid=" & rl(lstRooms.SelectedIndex - 1), 0, 0, dcSchool) & ""
            End If
            Dim selectedRoomOtherClass As String = ""
            Dim selectedRoomSelectedClass As String
            ' Counts timetable rows already using the new room in this day and period; a swap
            ' partner is recorded only when there is exactly one.
            Dim numberOnThisSlot As Integer = FindRecords("Select * from timetable where [day] = " & TSlots(lstDetails.SelectedIndex).DayNumber & " and period=" & TSlots(lstDetails.SelectedIndex).Period & " AND room = " & ToSqLTextOLE(sNewRoom, "String") & "", dcSchool)
            If numberOnThisSlot = 1 Then
                selectedRoomOtherClass = LookUpInfo("Select clsscode from timetable where [day] = " & TSlots(lstDetails.SelectedIndex).DayNumber & " and period=" & TSlots(lstDetails.SelectedIndex).Period & " AND room = " & ToSqLTextOLE(sNewRoom, "String") & "", 0, 0, dcSchool) & ""
            End If
            If LookUpInfo("Select * from timetable where [day] = " & TSlots(lstDetails.SelectedIndex).DayNumber & " and period=" & TSlots(lstDetails.SelectedIndex).Period & " AND room = " & ToSqLTextOLE(sNewRoom, "String") & "", 0, 0, dcSchool) & "" > "" Then
            End If
            ' Read before the update below; otherwise it would return the new room instead of the
            ' class's previous one.
            selectedRoomSelectedClass = LookUpInfo("select room from timetable where [day] = " & TSlots(lstDetails.SelectedIndex).DayNumber & " and  period=" & TSlots(lstDetails.SelectedIndex).Period & " AND clsscode = " & ToSqLTextOLE(TSlots(lstDetails.SelectedIndex).clsscode, "String"), 0, 0, dcSchool) & ""
            ExecuteQuery("Update Timetable set room=" & ToSqLTextOLE(sNewRoom, "String") & " where [day] = " & TSlots(lstDetails.SelectedIndex).DayNumber & " and  period=" & TSlots(lstDetails.SelectedIndex).Period & " AND clsscode = " & ToSqLTextOLE(TSlots(lstDetails.SelectedIndex).clsscode, "String"), dcSchool, False)
            ' Completes the swap: if class A is in R1 and class B in R2 and R2 is chosen for A, A
            ' moves to R2 and B to R1.
            ExecuteQuery("Update Timetable set room=" & ToSqLTextOLE(selectedRoomSelectedClass, "String") & " where [day] = " & TSlots(lstDetails.SelectedIndex).DayNumber & " and  period=" & TSlots(lstDetails.SelectedIndex).Period & " AND clsscode = " & ToSqLTextOLE(selectedRoomOtherClass, "String"), dcSchool, False)
            ' Redraws the grid, then restores the cell and re-clicks it so both lists show the new
            ' rooms.
            cmbStaff_SelectedIndexChanged(sender, New EventArgs)
            dgvBookings.CurrentCell = dgvBookings(currentColumn, currentRow)
            dgvBookings_CellMouseClick(sender, New DataGridViewCellMouseEventArgs(currentColumn, currentRow, currentColumn, currentRow, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)))
        Else
            MsgBox("Please select the class to re-room from the list above")
        End If
    End Sub

    Private Sub rbCode_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rbCode.CheckedChanged


    End Sub

    Private Sub lstRooms_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles lstRooms.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Refills the combo with teaching staff who have timetable rows, and when the filter is on,
    ''' only those with two classes in the same day and period.
    ''' </summary>
    Private Sub chkClashFilter_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkClashFilter.CheckedChanged
        FillListControl(cmbStaff, "select distinct staff.stffcode & ': ' & surname & ', ' & forename   ,surname,forename,staff.stffcode FROM         " & _
        "(Staff INNER JOIN classes ON staff.stffCODE = classes.STffCODE) INNER JOIN Timetable ON classes.CLSSCODE = Timetable.CLSSCODE GROUP BY Staff.STffcODE, Timetable.DAY, Timetable.PERIOD,Surname, Forename, staff.teaching HAVING      " & IIf(chkClashFilter.Checked, " (COUNT(classes.STffCODE) > 1) and ", "") & " staff.teaching = true order by  SURNAME ,FORENAME ", dcSchool, 0)
        If cmbStaff.Items.Count = 0 And chkClashFilter.Checked Then
            MsgBox("No clashes in staff timetables")
            ' Unchecking raises this handler again, which refills the list without the filter; the
            ' refill that follows also runs unfiltered, so the list ends up showing all teaching
            ' staff.
            chkClashFilter.Checked = False
            FillListControl(cmbStaff, "select distinct staff.stffcode & ': ' & surname & ', ' & forename   ,surname,forename,staff.stffcode FROM   " & _
            "(      Staff INNER JOIN classes ON staff.stffCODE = classes.STffCODE) INNER JOIN Timetable ON classes.CLSSCODE = Timetable.CLSSCODE GROUP BY Staff.STffcODE, Timetable.DAY, Timetable.PERIOD,Surname, Forename, staff.teaching HAVING      " & IIf(chkClashFilter.Checked, " (COUNT(classes.STffCODE) > 1) and ", "") & " staff.teaching = true order by  SURNAME ,FORENAME ", dcSchool, 0)
        End If

    End Sub

    

    Private Sub lstClassChoice_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles lstClassChoice.SelectedIndexChanged


    End Sub
End Class
