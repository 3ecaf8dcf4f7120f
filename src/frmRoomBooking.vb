' Shows one bookable room's timetable as a grid of dates by periods and lets staff book, release
' or override periods in that room through the booking table. Load builds the right-click menu and
' fills the room list. Choosing a room sets the shared roomcode and rebuilds the grid through
' FillTimetable, and Activated, Resize and the hide-breaks box rebuild it the same way. Clicking a
' cell lists the timetabled classes and booking rows for that slot. ProcessBookings runs from the
' menu items or a double-click and decides what to insert or delete from the counts of timetable
' and booking rows, then re-runs the room refresh and the cell click so the grid and details list
' show the new state.
Imports System.ServiceModel

Public Class frmRoomBooking
    ''' <summary>
    ''' Filled from currentschool.bookingperiod, but only on a load where NowOpened is still False.
    ''' </summary>
    Private MaxDays As Integer
    Private Daydates(,) As Object
    Private LessonNames() As Integer
    ''' <summary>
    ''' True when the distinct lessonpatternid query over days gives at most one record, worked out
    ''' once at load.
    ''' </summary>
    Private OneLessonPattern As Boolean
    ''' <summary>
    ''' Room code cut from the combo text by cmbRooms_SelectedIndexChanged; every timetable and
    ''' booking query on this form filters on it, so it must be set before any cell is processed.
    ''' </summary>
    Private roomcode As String
    ''' <summary>
    ''' Starts False, is passed to FillTimetable, and is set True once Load picks the first room,
    ''' after which later loads skip the MaxDays lookup.
    ''' </summary>
    Public NowOpened As Boolean
    Private ColumnCount As Integer
    ''' <summary>
    ''' Item positions matter: 0 Book, 1 Unbook, 2 Controlled Assessment and, for override users
    ''' only, 3 Book for Other Staff; ProcessBookings tells the actions apart by comparing its
    ''' sender with these items by index.
    ''' </summary>
    Dim mnuBook As New ContextMenu
    ''' <summary>
    ''' Rebuilds the grid each time the form is activated, so changes made elsewhere show when the
    ''' user comes back to it.
    ''' </summary>
    Private Sub frmRoomBooking_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Call cmbRooms_SelectedIndexChanged(sender, e)
    End Sub

    Private Sub frmBooking_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Call DefineCellStyles()
        dgvBookings.DefaultCellStyle = stLessons
        ' Works out once whether the days table uses more than one lesson pattern.
        OneLessonPattern = FindRecords("Select distinct lessonpatternid from days", dcSchool) <= 1
        Me.mnuBook.MenuItems.Add("Book")
        Me.mnuBook.MenuItems.Add("Unbook")
        Me.mnuBook.MenuItems.Add("Controlled Assessment")
        Me.dgvBookings.ContextMenu = mnuBook
        'Add click procedures to the three items on the context menu.
        AddHandler Me.mnuBook.MenuItems(0).Click, AddressOf Me.ProcessBookings
        AddHandler Me.mnuBook.MenuItems(1).Click, AddressOf Me.ProcessBookings
        AddHandler Me.mnuBook.MenuItems(2).Click, AddressOf Me.ProcessBookings
        ' The BookingOverride flag is read for the current Windows login and domain; only override
        ' users get the fourth item, which is why ProcessBookings checks for a count of 4 before
        ' testing item 3.
        If CBool(LookUpInfo("Select BookingOverride from staff where [Login] = " & ToSqLTextOLE(Environment.UserName, "String") & " AND [Domain] = " & ToSqLTextOLE(Environment.UserDomainName, "String"), 0, 0, dcSchool)) Then
            Me.mnuBook.MenuItems.Add("Book for Other Staff")
            AddHandler Me.mnuBook.MenuItems(3).Click, AddressOf Me.ProcessBookings
        End If
        If Not NowOpened Then MaxDays = CInt(LookUpInfo("Select bookingperiod from currentschool", 0, 0, dcSchool))
        Dim CurrentSelect As String = Me.cmbRooms.Text
        ' Rooms whose description has a nonzero value from SQLVal sort first ('A' before 'B'),
        ' then by that value and the text; here the sender is the form, never rbDesc, so the
        ' second key is the room code.
        FillListControl(cmbRooms, "Select [roomdescription] + ' (' + roomcode + ')' from rooms where bookable=true order by iif( " & SQLVal("roomdescription", 0) & " >0 , 'A' , 'B' " & _
                      " ), " & IIf(sender Is rbDesc, SQLVal("roomdescription", 0) & ",roomdescription", SQLVal("roomcode", 0) & ", roomcode"), dcSchool, 0, New String() {})
        ' A room is only chosen automatically when nothing was selected before, which keeps the
        ' user's room when the form reloads.
        If Me.cmbRooms.Items.Count > 0 And CurrentSelect = "" Then
            cmbRooms.SelectedIndex = 0
            NowOpened = True
        End If
    End Sub

    ''' <summary>
    ''' Reads the room code from the selected text and rebuilds the grid for that room; Activated,
    ''' Resize, the hide-breaks box and ProcessBookings all call this as their refresh.
    ''' </summary>
    Sub cmbRooms_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbRooms.SelectedIndexChanged
        'Description must be of form Desc (RoomCode)
        If cmbRooms.Text > "" Then
            ' Takes the text between the last "(" and the final character, so "Science Lab (S12)"
            ' has "(" at 13 of 17 characters, giving Mid(text, 14, 17 - 13 - 1) = "S12"; it relies
            ' on the text ending with ")".
            roomcode = Mid(Me.cmbRooms.Text, InStrRev(Me.cmbRooms.Text, "(") + 1, Me.cmbRooms.Text.Length - InStrRev(Me.cmbRooms.Text, "(") - 1)
            If Me.cmbRooms.Text > "" Then
                ' The grid is rebuilt between FreezeControl and UnFreezeControl.
                FreezeControl(Me.dgvBookings)
                ' Override users see the timetable from the main menu's calendar date; other users
                ' start from dServerDate when it holds a valid date, or today otherwise.
                FillTimetable(cmbRooms.Text, NowOpened, dgvBookings, roomcode, "B"c, IIf(CBool(LookUpInfo("Select BookingOverride from staff where [Login] = " & _
                ToSqLTextOLE(Environment.UserName, "String") & " AND [Domain] = " & ToSqLTextOLE(Environment.UserDomainName, "String"), 0, 0, dcSchool)), frmMenu.calDate.Value, IIf(IsDate(dServerDate), dServerDate, Now.Date)), chkHideBreaks.Checked)
                UnFreezeControl(Me.dgvBookings)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The grid is the sender here, so it matches no menu item: an empty slot is booked, a slot
    ''' with one booking is released, and a double-booked slot goes to the override dialog.
    ''' </summary>
    Private Sub dgvBookings_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvBookings.CellDoubleClick
        ProcessBookings(sender, New System.EventArgs())
    End Sub

    ''' <summary>
    ''' Fills lstDetails with the timetabled classes and the booking rows for the clicked slot;
    ''' ProcessBookings also calls it with a made-up left click so the list refreshes after a
    ''' change.
    ''' </summary>
    Private Sub dgvBookings_CellMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvBookings.CellMouseClick
        'This should update the listbox to show what is booked in that room...
        If e.RowIndex < 0 Or e.ColumnIndex < 0 Then Exit Sub
        ' Makes the clicked cell current, so a right-click that follows acts on this cell.
        dgvBookings.CurrentCell = dgvBookings.Item(e.ColumnIndex, e.RowIndex)
        Dim bookers As String
        Dim bookingName As String
        Dim teachers As String
        Dim bookedpeople As String
        Dim tblCheck As DataTable
        Dim rowBooking As DataRow
        ' The column Name holds the school date; its dayid and the hide-breaks setting let
        ' AdjustForBreaks turn the grid row into the stored period number.
        Dim Period As Integer = AdjustForBreaks(e.RowIndex, chkHideBreaks.Checked, CInt(LookUpInfo("Select distinct dayid from timetabledates where schooldate= " & ToSqLTextOLE(dgvBookings.Columns(e.ColumnIndex).Name, "Date"), 0, 0, dcSchool)))
        lstDetails.Items.Clear()
        ' Empty cells and columns headed "L" leave the list cleared.
        If e.RowIndex >= 0 And e.ColumnIndex >= 0 AndAlso (dgvBookings.Rows(e.RowIndex).Cells(e.ColumnIndex).Value > "" And Not dgvBookings.Columns(e.ColumnIndex).HeaderText = "L") Then
            'List the classes using this room...
            Dim x As ListBox = Me.lstDetails
            ' Classes timetabled in this room for that day and period.
            tblCheck = GetDatabaseTable("SELECT classes.clsscode,classes.stffcode,classes.subject from timetable inner join classes on timetable.clsscode=classes.clsscode where room = " & ToSqLTextOLE(Me.roomcode, "String") & " AND [day] = " & _
                            LookUpInfo("Select distinct dayid from timetabledates where schooldate= " & ToSqLTextOLE(dgvBookings.Columns(e.ColumnIndex).Name, "Date"), 0, 0, dcSchool) & " AND period = " & Period, dcSchool)
            For Each rowBooking In tblCheck.Rows
                ' A class code whose first two characters read as a number gets a year prefix, so
                ' "10Ma1" in Maths taught by a staff member shows as "Year 10 Maths with" followed
                ' by an initial and a surname.
                Me.lstDetails.Items.Add(IIf(Val(Mid(rowBooking.Item("clsscode"), 1, 2)) > 0, "Year " & Val(Mid(rowBooking.Item("clsscode"), 1, 2)) & " ", "") & rowBooking.Item("subject") & IIf(rowBooking.Item("stffcode") > "", " with " & LookUpInfo("Select left(forename,1) + ' ' + surname from staff where stffcode = " & ToSqLTextOLE(rowBooking.Item("stffcode"), "String"), 0, 0, dcSchool), ""))
            Next
            'Check who has booked this room out:
            tblCheck = GetDatabaseTable("SELECT * from booking where room = " & ToSqLTextOLE(Me.roomcode, "String") & " AND [date] = " & ToSqLTextOLE(dgvBookings.Columns(e.ColumnIndex).Name, "Date") & " AND period = " & Period, dcSchool)
            For Each rowBooking In tblCheck.Rows
                teachers = rowBooking.Item("Description")
                ' The booker's own timetabled class and subject at that period are looked up to
                ' name the booking in the list.
                bookers = LookUpInfo("Select classes.clsscode from timetable inner join classes on timetable.clsscode = classes.clsscode where classes.stffcode = " & ToSqLTextOLE(teachers, "String") & " AND   period = " & Period & " AND  [day] = " & LookUpInfo("Select distinct dayid from timetabledates where schooldate = " & ToSqLTextOLE(dgvBookings.Columns(e.ColumnIndex).Name, "Date"), 0, 0, dcSchool), 0, 0, dcSchool)
                bookingName = LookUpInfo("Select classes.subject from timetable inner join classes on timetable.clsscode = classes.clsscode where classes.stffcode = " & ToSqLTextOLE(teachers, "String") & " AND   period = " & Period & " AND  [day] = " & LookUpInfo("Select distinct dayid from timetabledates where schooldate = " & ToSqLTextOLE(dgvBookings.Columns(e.ColumnIndex).Name, "Date"), 0, 0, dcSchool), 0, 0, dcSchool)
                bookedpeople = LookUpInfo("Select room from timetable inner join classes on timetable.clsscode = classes.clsscode where classes.stffcode = " & ToSqLTextOLE(teachers, "String") & " AND   period = " & AdjustForBreaks(e.RowIndex + 1, chkHideBreaks.Checked, CInt(LookUpInfo("Select distinct dayid from timetabledates where schooldate= " & ToSqLTextOLE(dgvBookings.Columns(e.ColumnIndex).Name, "Date"), 0, 0, dcSchool))) & " AND  [day] = " & LookUpInfo("Select distinct dayid from timetabledates where schooldate = " & ToSqLTextOLE(dgvBookings.Columns(e.ColumnIndex).Name, "Date"), 0, 0, dcSchool), 0, 0, dcSchool)
                ' Shown as "Booking:" plus the same year, subject and teacher format as above,
                ' with the booker's class code in brackets when one was found.
                Me.lstDetails.Items.Add("Booking: " & IIf(Val(Mid(bookers, 1, 2)) > 0, "Year " & Val(Mid(bookers, 1, 2)) & " ", "") & bookingName & IIf(teachers > "", " with " & LookUpInfo("Select left(forename,1) + ' ' + surname from staff where stffcode = " & ToSqLTextOLE(teachers, "String"), 0, 0, dcSchool), "") & IIf(bookers > "", " (" & bookers & ")", ""))
            Next
            x = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Re-sorts the room list by description when rbDesc sent the click and by room code otherwise,
    ''' then puts back the text that was shown so the same room stays chosen.
    ''' </summary>
    Private Sub rbCode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbCode.Click, rbDesc.Click
        Dim CurrentSelect As String = Me.cmbRooms.Text
        FillListControl(cmbRooms, "Select [roomdescription] + ' (' + roomcode + ')' from rooms where bookable=true order by iif( " & SQLVal("roomdescription", 0) & " >0 , 'A' , 'B' " & _
                      " ), " & IIf(sender Is rbDesc, SQLVal("roomdescription", 0) & ",roomdescription", SQLVal("roomcode", 0) & ", roomcode"), dcSchool, 0, New String() {})
        Me.cmbRooms.Text = CurrentSelect
    End Sub

    ''' <summary>
    ''' Handles Book, Unbook, Controlled Assessment, Book for Other Staff and double-click for every
    ''' selected school-day cell. For each cell the action depends on how many booking rows and
    ''' timetabled classes the slot already has and on the user's BookingOverride flag. The last
    ''' message set is shown in a fading box above the pointer.
    ''' </summary>
    Private Sub ProcessBookings(ByVal sender As Object, ByVal e As System.EventArgs)
        'Book or unbook the selected cell, and return a message.
        Dim currentCells As New List(Of DataGridViewCell)
        Dim rowindex As Integer
        Dim colindex As Integer
        ' A tree of lesson nodes keyed by lesson pattern plus grid row, used to turn a row back
        ' into the stored lesson number.
        Dim LessonNodes As TreeNode = ConvertLessonsBack(chkHideBreaks.Checked)
        Dim Message As String
        Dim ProxyStaff As String = ""
        ' Proxy bookings come only from the fourth menu item; the input box starts with the user's
        ' own code, and an empty answer falls back to stffcode in the inserts below.
        If Me.mnuBook.MenuItems.Count = 4 AndAlso sender Is Me.mnuBook.MenuItems(3) Then
            ProxyStaff = InputBox("Enter initials of staff you are booking this for..", "Proxy Booking", stffcode)
        End If
        Dim cell As DataGridViewCell
        For Each cell In dgvBookings.SelectedCells
            ' Cells coloured like the grid background are days with no school, so they are left
            ' out of the work list.
            If cell.Style.BackColor = dgvBookings.BackgroundColor Then 'Don't process non-school day cells.

            Else
                currentCells.Add(cell)
            End If
        Next
        ' Nothing to do when only non-school cells were selected.
        If currentCells.Count = 0 Then Exit Sub
        Message = ""
        For Each cell In currentCells
            If cell.RowIndex < 0 Then Continue For
            dgvBookings.CurrentCell = cell
            Dim rI As Integer = cell.RowIndex
            Dim cI As Integer = cell.ColumnIndex
            Dim tblCheckIn As DataTable
            Dim tblCheckOut As DataTable

            ' Only columns whose Name reads as a date are school days that can be booked.
            If IsDate(dgvBookings.Columns(cell.ColumnIndex).Name) = False Then Continue For
            Dim Lessonpattern As String = LookUpInfo("Select lessonpatternid from days inner join timetabledates on days.dayid=timetabledates.dayid where schooldate= " & ToSqLTextOLE(dgvBookings.Columns(cell.ColumnIndex).Name, "DATE"), 0, 0, dcSchool)
            ' The key is the pattern followed by the row number, because + binds tighter than &;
            ' pattern "2" and row index 3 give key "24", and Val of that node's text is the lesson
            ' number used in every query below.
            Dim currentLesson As Integer = CInt(Val(LessonNodes.Nodes(Lessonpattern & cell.RowIndex + 1).Text))
            ' tblCheckOut holds the timetabled classes in this room and tblCheckIn the existing
            ' bookings, both for this date and lesson.
            tblCheckOut = GetDatabaseTable("SELECT classes.clsscode,classes.stffcode,classes.subject from timetable inner join classes on timetable.clsscode=classes.clsscode where room = " & ToSqLTextOLE(Me.roomcode, "String") & " AND [day] = " & _
                                           LookUpInfo("Select distinct dayid from timetabledates where schooldate= " & ToSqLTextOLE(dgvBookings.Columns(cell.ColumnIndex).Name, "Date"), 0, 0, dcSchool) & " AND period = " & currentLesson, dcSchool)
            tblCheckIn = GetDatabaseTable("SELECT * from booking where room = " & ToSqLTextOLE(Me.roomcode, "String") & " AND [date] = " & ToSqLTextOLE(dgvBookings.Columns(cell.ColumnIndex).Name, "Date") & " AND period = " & currentLesson, dcSchool)
            ' A failed lookup ends the whole run, so later cells are not processed and no refresh
            ' or message follows.
            If tblCheckOut Is Nothing Or tblCheckIn Is Nothing Then Exit Sub
            colindex = 0
            For i As Integer = 0 To Me.dgvBookings.Columns.Count - 1
                If Me.dgvBookings.Columns(i).Displayed Then
                    colindex = i : Exit For
                End If
            Next
            Dim Period As Integer = cell.RowIndex + 1
            With Me.dgvBookings
                ' The number of bookings already on the slot decides the case: 0 lets the user
                ' book, 1 lets the owner or an override user release it, and 2 is a double booking
                ' that only override users can handle.
                Select Case tblCheckIn.Rows.Count
                    Case 0
                        ' Any sender other than Unbook books an empty slot, including a
                        ' double-click.
                        If Not sender Is Me.mnuBook.MenuItems(1) Then
                            'This cell is not currently booked in, 
                            Select Case tblCheckOut.Rows.Count

                                ' No class is timetabled here, so anyone can book; the row stores
                                ' the proxy code if one was given and the user's own code
                                ' otherwise.
                                Case 0
                                    'This cell is not booked in the timetable, but is unbooked in the database.
                                    ExecuteQuery("INSERT INTO Booking ([Date],Period,Description,Room) Values (" & ToSqLTextOLE(.Columns(cell.ColumnIndex).Name, "DateTime") & "," & ToSqLTextOLE(CStr(currentLesson), "Number") & "," & ToSqLTextOLE(IIf(ProxyStaff > "", ProxyStaff, stffcode), "String") & "," & ToSqLTextOLE(Me.roomcode, "String") & ")", dcSchool, False)
                                    Message = "You have made this booking"
                                ' A timetabled lesson can only be displaced by an override user,
                                ' who also e-mails the displaced teacher; other users get no
                                ' message, so no fading box appears.
                                Case 1
                                    If CBool(LookUpInfo("Select BookingOverride from staff where [Login] = " & ToSqLTextOLE(Environment.UserName, "String") & " AND [Domain] = " & ToSqLTextOLE(Environment.UserDomainName, "String"), 0, 0, dcSchool)) Then
                                        ExecuteQuery("INSERT INTO Booking ([Date],Period,Description,Room) Values (" & ToSqLTextOLE(.Columns(cell.ColumnIndex).Name, "DateTime") & "," & ToSqLTextOLE(CStr(currentLesson), "Number") & "," & ToSqLTextOLE(IIf(ProxyStaff > "", ProxyStaff, stffcode), "String") & "," & ToSqLTextOLE(Me.roomcode, "String") & ")", dcSchool, False)
                                        Message = "You have overridden this lesson"
                                        Dim dayid As Integer = CInt(LookUpInfo("Select dayid from timetabledates where schooldate = " & ToSqLTextOLE(.Columns(cell.ColumnIndex).Name, "DateTime"), 0, 0, dcSchool))
                                        ' Appending "" turns a missing result into an empty
                                        ' string, so the comparison that follows still works when
                                        ' no teacher is found.
                                        Dim personid As String = LookUpInfo("Select stffcode from timetable inner join classes on timetable.clsscode = classes.clsscode where [day] = " & dayid & " AND period = " & ToSqLTextOLE(CStr(currentLesson), "Number") & " AND room = " & ToSqLTextOLE(Me.roomcode, "String") & "", 0, 0, dcSchool) & ""
                                        If personid > "" Then
                                            ' Sent from the current user's e-mail to the displaced
                                            ' teacher as an HTML body with the date written as dd
                                            ' MMM yyyy, the lesson's description for that day's
                                            ' pattern, and the sender's full name.
                                            SendEmail(LookUpInfo("Select Email from staff where stffcode = " & ToSqLTextOLE(stffcode, "String"), 0, 0, dcSchool), LookUpInfo("Select Email from staff where stffcode = " & ToSqLTextOLE(personid, "String"), 0, 0, dcSchool), "", "", "Room Booking", _
                                                     "Dear " & LookUpInfo("Select forename from staff where stffcode = " & ToSqLTextOLE(personid, "String"), 0, 0, dcSchool) & "<br>" _
                                                     & "Unfortunately your room has had to be overbooked.<br>" _
                                                     & "Date: " & Format(DateValue(.Columns(cell.ColumnIndex).Name), "dd MMM yyyy") & ", " _
                                                     & LookUpInfo("Select description from (lessons inner join days on lessons.patternid=days.lessonpatternid) inner join timetabledates on days.dayid= timetabledates.dayid where lesson = " & ToSqLTextOLE(CStr(currentLesson), "Number") & " and schooldate=" & ToSqLTextOLE(CStr(DateValue(.Columns(cell.ColumnIndex).Name)), "date"), 0, 0, dcSchool) & ". " _
                                                     & "This means your class will be re-roomed in a different location.<br>" _
                                                     & "I will give you details of where this will be.<br>" _
                                                     & " If you have any concerns about this, please contact me, by speaking to me or replying to this email." _
                                                     & "<br><br>" & LookUpInfo("Select forename + ' ' + surname from staff where stffcode = " & ToSqLTextOLE(stffcode, "String"), 0, 0, dcSchool), "", emailpassword, True)
                                        End If
                                    End If
                                ' Two timetabled classes can also be overridden by override users,
                                ' but no e-mail is sent in this case.
                                Case 2
                                    If CBool(LookUpInfo("Select BookingOverride from staff where [Login] = " & ToSqLTextOLE(Environment.UserName, "String") & " AND [Domain] = " & ToSqLTextOLE(Environment.UserDomainName, "String"), 0, 0, dcSchool)) Then
                                        ExecuteQuery("INSERT INTO Booking ([Date],Period,Description,Room) Values (" & ToSqLTextOLE(.Columns(cell.ColumnIndex).Name, "DateTime") & "," & ToSqLTextOLE(CStr(currentLesson), "Number") & "," & ToSqLTextOLE(IIf(ProxyStaff > "", ProxyStaff, stffcode), "String") & "," & ToSqLTextOLE(Me.roomcode, "String") & ")", dcSchool, False)
                                        Message = "You have overridden these lessons"
                                    End If

                            End Select
                        End If
                    Case 1
                        ' The existing booking can be changed by an override user or by the staff
                        ' member whose code, compared without regard to case, is stored in its
                        ' Description.
                        If LookUpInfo("Select BookingOverride from staff where [Login] = " & ToSqLTextOLE(Environment.UserName, "String") & " AND [Domain] = " & ToSqLTextOLE(Environment.UserDomainName, "String"), 0, 0, dcSchool) _
                            Or StrConv(CStr(tblCheckIn.Rows(0).Item("description")), vbUpperCase) = StrConv(stffcode & "", vbUpperCase) _
                                Then
                            ' Any sender other than Book or Controlled Assessment releases the
                            ' booking, including a double-click.
                            If Not sender Is Me.mnuBook.MenuItems(0) AndAlso Not sender Is Me.mnuBook.MenuItems(2) Then
                                ' Releasing deletes every booking row for this room, date and
                                ' lesson; the count of timetabled classes only changes the
                                ' wording, and where a class is timetabled only override users may
                                ' delete.
                                Select Case tblCheckOut.Rows.Count
                                    Case 0
                                        ExecuteQuery("DELETE  from Booking where [Date] =" & ToSqLTextOLE(.Columns(cell.ColumnIndex).Name, "DateTime") & " AND period = " & ToSqLTextOLE(CStr(currentLesson), "Number") & " AND Room = " & ToSqLTextOLE(Me.roomcode, "String"), dcSchool, False)
                                        Message = "You have cleared your booking!"
                                    Case 1
                                        If CBool(LookUpInfo("Select BookingOverride from staff where [Login] = " & ToSqLTextOLE(Environment.UserName, "String") & " AND [Domain] = " & ToSqLTextOLE(Environment.UserDomainName, "String"), 0, 0, dcSchool)) Then
                                            ExecuteQuery("DELETE  from Booking where [Date] =" & ToSqLTextOLE(.Columns(cell.ColumnIndex).Name, "DateTime") & " AND period = " & ToSqLTextOLE(CStr(currentLesson), "Number") & " AND Room = " & ToSqLTextOLE(Me.roomcode, "String"), dcSchool, False)
                                            Message = "You have restored the lesson"
                                        End If
                                    Case 2
                                        If CBool(LookUpInfo("Select BookingOverride from staff where [Login] = " & ToSqLTextOLE(Environment.UserName, "String") & " AND [Domain] = " & ToSqLTextOLE(Environment.UserDomainName, "String"), 0, 0, dcSchool)) Then
                                            'This shouldn't exist - but it does! delete Anyway!
                                            ExecuteQuery("DELETE  from Booking where [Date] =" & ToSqLTextOLE(.Columns(cell.ColumnIndex).Name, "DateTime") & " AND period = " & ToSqLTextOLE(CStr(currentLesson), "Number") & " AND Room = " & ToSqLTextOLE(Me.roomcode, "String"), dcSchool, False)
                                            Message = "You have restored these lessons"
                                        End If
                                End Select
                            Else
                                ' Book on a slot that is already booked does nothing; only
                                ' Controlled Assessment gets a reply.
                                If sender Is Me.mnuBook.MenuItems(2) Then
                                    MsgBox("Controlled Assessment Booking coming soon!")
                                End If
                            End If
                        ElseIf sender Is Me.mnuBook.MenuItems(2) Then
                            'Controlled assessment code there too.
                            MsgBox("Controlled Assessment Booking coming soon!")
                        End If
                    Case 2
                        ' Book never adds a third booking to a double-booked slot.
                        If sender Is Me.mnuBook.MenuItems(0) Then Exit Select
                        'Not allowed to double-book a room, Admin staff can override this restriction.
                        If CBool(LookUpInfo("Select BookingOverride from staff where [Login] = " & ToSqLTextOLE(Environment.UserName, "String") & " AND [Domain] = " & ToSqLTextOLE(Environment.UserDomainName, "String"), 0, 0, dcSchool)) Then
                            Dim teachers As String
                            Dim bookingName As String
                            Dim bookedpeople As String
                            Dim bookers As String
                            Dim dlgBook As New dlgBooking
                            ' Lists each booking in the dialog using the same label format as the
                            ' details list, and hands the booking table to the dialog through its
                            ' t member.
                            Dim dt = GetDatabaseTable("SELECT * from booking where room = " & ToSqLTextOLE(Me.roomcode, "String") & " AND [date] = " & ToSqLTextOLE(Me.dgvBookings.Columns(cell.ColumnIndex).Name, "Date") & " AND period = " & currentLesson, dcSchool)
                            For Each row As DataRow In dt.Rows
                                teachers = Mid(row.Item("Description"), 1)
                                bookers = LookUpInfo("Select classes.clsscode from timetable inner join classes on timetable.clsscode = classes.clsscode where classes.stffcode = " & ToSqLTextOLE(teachers, "String") & " AND   period = " & currentLesson & " AND  [day] = " & LookUpInfo("Select distinct dayid from timetabledates where schooldate = " & ToSqLTextOLE(Me.dgvBookings.Columns(cell.ColumnIndex).Name, "Date"), 0, 0, dcSchool), 0, 0, dcSchool)
                                bookingName = LookUpInfo("Select classes.subject from timetable inner join classes on timetable.clsscode = classes.clsscode where classes.stffcode = " & ToSqLTextOLE(teachers, "String") & " AND   period = " & currentLesson & " AND  [day] = " & LookUpInfo("Select distinct dayid from timetabledates where schooldate = " & ToSqLTextOLE(Me.dgvBookings.Columns(cell.ColumnIndex).Name, "Date"), 0, 0, dcSchool), 0, 0, dcSchool)
                                bookedpeople = LookUpInfo("Select room from timetable inner join classes on timetable.clsscode = classes.clsscode where classes.stffcode = " & ToSqLTextOLE(teachers, "String") & " AND   period = " & currentLesson & " AND  [day] = " & LookUpInfo("Select distinct dayid from timetabledates where schooldate = " & ToSqLTextOLE(Me.dgvBookings.Columns(cell.ColumnIndex).Name, "Date"), 0, 0, dcSchool), 0, 0, dcSchool)
                                dlgBook.chkBookings.Items.Add("Booking: " & IIf(Val(Mid(bookers, 1, 2)) > 0, "Year " & Val(Mid(bookers, 1, 2)) & " ", "") & bookingName & IIf(teachers > "", " with " & LookUpInfo("Select left(forename,1) & ' ' & surname from staff where stffcode = " & ToSqLTextOLE(teachers, "String"), 0, 0, dcSchool), "") & IIf(bookers > "", " (" & bookers & ")", ""))
                            Next
                            dlgBook.t = dt
                            dlgBook.ShowDialog()
                            ' The message reports whether the dialog was confirmed and whether any
                            ' bookings were selected in it.
                            If dlgBook.DialogResult = Windows.Forms.DialogResult.OK Then
                                If dlgBook.chkBookings.SelectedItems.Count > 0 Then
                                    Message = "Selected bookings removed"
                                Else
                                    Message = "No bookings selected"
                                End If
                            Else
                                Message = "Action cancelled"
                            End If
                        End If
                End Select
            End With
        Next
        If Message <> "" Then
            ' The fading box is tied to the first processed cell and shows the message for one
            ' second.
            Dim fo As New FadingForm(currentCells(0), Message, New TimeSpan(0, 0, 1))
            fo.grb.BringToFront()
            fo.grb.Parent = dgvBookings
            Dim setPicLocation As New Point
            setPicLocation = dgvBookings.Location
            Dim p As Control = Me.dgvBookings ' We get the level of the control that relative to the outside control
            ' Adds up each parent's location to get the grid's offset from the outermost
            ' container.
            Do While p.Parent IsNot Nothing
                setPicLocation += CType(p.Parent.Location, Size)
                p = p.Parent
            Loop

            ' Converts the pointer position into grid coordinates and raises the box by its own
            ' height plus 70 pixels, so it appears above the pointer.
            fo.grb.Location = (MousePosition - CType(setPicLocation, Size) - New Size(0, fo.grb.Height + 70))
        End If
        ' The first cell is remembered before the refresh, because the rebuild after it replaces
        ' the grid contents.
        rowindex = currentCells(0).RowIndex
        colindex = currentCells(0).ColumnIndex
        ' A made-up left click on the first cell, used to refresh lstDetails after the grid is
        ' rebuilt.
        Dim clickargs = New System.Windows.Forms.DataGridViewCellMouseEventArgs(currentCells(0).ColumnIndex, currentCells(0).RowIndex, 0, 0, New System.Windows.Forms.MouseEventArgs(Windows.Forms.MouseButtons.Left, 1, 0, 0, 0))

        ' Perform refresh of the shown timetable.
        Call cmbRooms_SelectedIndexChanged(sender, e)

        ' Refills the details list so it shows the slot's new bookings.
        Call dgvBookings_CellMouseClick(sender, clickargs)
        ' Selects the first processed cell again after the refresh.
        dgvBookings.Item(colindex, rowindex).Selected = True
    End Sub

    ''' <summary>
    ''' The booking menu opens only on a right-click and appears at the pointer.
    ''' </summary>
    Private Sub dgvBookings_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgvBookings.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then _
             Me.mnuBook.Show(Me.dgvBookings, New Point(e.X, e.Y))
    End Sub

    ''' <summary>
    ''' A resize rebuilds the grid for the current room.
    ''' </summary>
    Private Sub dgvBookings_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvBookings.Resize
        Call cmbRooms_SelectedIndexChanged(sender, e)
    End Sub

    ''' <summary>
    ''' Hiding or showing breaks changes the rows, so the grid is rebuilt; period numbers come from
    ''' AdjustForBreaks with the same flag.
    ''' </summary>
    Private Sub chkHideBreaks_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkHideBreaks.CheckedChanged
        Call cmbRooms_SelectedIndexChanged(sender, e)
    End Sub

    ''' <summary>
    ''' With at most one cell selected, pressing a cell makes it current and selected, so a
    ''' right-click menu acts on the cell under the pointer; a larger selection is kept so the menu
    ''' acts on all of it.
    ''' </summary>
    Private Sub dgvBookings_CellMouseDown(sender As Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvBookings.CellMouseDown
        If e.RowIndex < 0 Or e.ColumnIndex < 0 Then Exit Sub
        If Me.dgvBookings.SelectedCells.Count <= 1 Then
            Me.dgvBookings.CurrentCell = Me.dgvBookings.Item(e.ColumnIndex, e.RowIndex)
            Me.dgvBookings.CurrentCell.Selected = True
        End If
    End Sub

    Private Sub dgvBookings_CellContentClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvBookings.CellContentClick

    End Sub
End Class
