Public Class frmRoomFree

    ''' <summary>
    ''' The date list is rebuilt on every activation so it follows the menu calendar date. The
    ''' previously selected row is then restored, or the first row when the list got shorter.
    ''' </summary>
    Private Sub frmRoomFree_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Index of the selected date row, read before FillDays clears the grid; it stays 0 when
        ' nothing is selected.
        Dim lngRow As Integer = 0
        If dgvDates.CurrentRow IsNot Nothing Then
            If dgvDates.CurrentRow.Index >= 0 Then lngRow = dgvDates.CurrentRow.Index
        End If
        FillDays()
        If dgvDates.Rows.Count > 0 Then
            ' Column 1 is used because column 0 (DateID) is hidden, and the grid cannot make a
            ' hidden cell current. If the list shrank below the saved index, the first row is
            ' chosen instead: a saved row of 7 with 5 rows now listed selects row 0. Changing the
            ' current cell can raise CellEnter, which also fills the lessons.
            dgvDates.CurrentCell = dgvDates.Item(1, If(lngRow < dgvDates.Rows.Count, lngRow, 0))
            FillLessons(CInt(dgvDates.CurrentRow.Cells(0).Value))
        End If
    End Sub

    Private Sub frmRoomFree_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Lists every timetable date on or after the menu calendar date, oldest first. Only the 'AM'
    ''' session row of each date is selected, so each date appears once. If the query returns
    ''' nothing, the grid keeps whatever rows it already had.
    ''' </summary>
    Private Sub FillDays()

        Dim dt As DataTable = Database.GetDatabaseTable("SELECT DISTINCT TimetableDates.SchoolDate,timetabledates.timetabledatesid, Days.Week, Days.DAY , Weeks.BackColour, Weeks.FontColour" & _
                                       " FROM       (  TimetableDates INNER JOIN                    Days ON TimetableDates.DAYID = Days.DAYID) INNER JOIN                       Weeks ON Days.Week =  weeks.WeekCode  where schooldate >= " & ToSqLTextOLE(frmMenu.calDate.Value, "Date") & " and timetabledates.sessions ='AM' ORDER BY TimetableDates.SchoolDate", Database.dcSchool)

        Dim intCount As Integer
        If dt IsNot Nothing Then
            If dt.Rows.Count > 0 Then
                With Me.dgvDates
                    .Columns.Clear()
                    .Columns.Add("DateID", "DateID")
                    .Columns(0).Visible = False
                    .Columns.Add("Date", "Date")
                    .Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                    ' Clearing the columns also removed the old rows, so this adds exactly one
                    ' blank row per date, which the loop fills by index.
                    .Rows.Add(dt.Rows.Count)
                    For intCount = 0 To dt.Rows.Count - 1
                        .Rows(intCount).Cells("DateID").Value = dt.Rows(intCount).Item("TimetableDatesID")
                        ' The text reads as the date formatted "d MMM yyyy" (day without a leading
                        ' zero, short month name), then the day name, then the week code.
                        .Rows(intCount).Cells("Date").Value = Format(dt.Rows(intCount).Item("schooldate"), "d MMM yyyy") & " " & dt.Rows(intCount).Item("Day") & " " & dt.Rows(intCount).Item("Week")
                        ' Weeks.BackColour holds a packed ARGB integer, so each date is shaded in
                        ' its week's colour.
                        .Rows(intCount).Cells("Date").Style.BackColor = Color.FromArgb(dt.Rows(intCount).Item("backcolour"))
                    Next
                End With
            End If
        End If

    End Sub

    ''' <summary>
    ''' The checkbox decides whether break periods are left out of the lesson grid. Passing the
    ''' current cell to the click handler rebuilds the lessons for the same date.
    ''' </summary>
    Private Sub chkLessons_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkLessons.CheckedChanged
        If dgvDates.CurrentCell IsNot Nothing Then
            dgvDates_CellClick(sender, New DataGridViewCellEventArgs(dgvDates.CurrentCell.ColumnIndex, dgvDates.CurrentCell.RowIndex))
        End If
    End Sub

    ''' <summary>
    ''' Wired to both CellClick and CellEnter. It reads the date from CurrentRow rather than from e,
    ''' so the synthetic event args built in chkLessons_CheckedChanged work as well.
    ''' </summary>
    Private Sub dgvDates_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvDates.CellClick, dgvDates.CellEnter
        Dim id As Integer = CInt(dgvDates.CurrentRow.Cells("DateID").Value)
        FillLessons(id)
    End Sub

    ''' <summary>
    ''' d is a TimetableDatesID. The date's lesson pattern supplies the teaching lessons. For each
    ''' lesson the method adds two columns and runs a second query for the rooms to list in that
    ''' lesson. Every column holds its own room list, so a grid row does not stand for one room
    ''' across lessons.
    ''' </summary>
    Private Sub FillLessons(ByVal d As Integer)

        ' Only teaching periods of the date's lesson pattern are returned. When the checkbox is
        ' ticked, rows flagged as break periods are excluded too.
        Dim dt As DataTable = Database.GetDatabaseTable("SELECT     distinct Lessons.TeachingPeriod, Lessons.Lesson, Lessons.Description, Lessons.Code, TimetableDates.SchoolDate FROM     (    Days INNER JOIN TimetableDates ON Days.DAYID = TimetableDates.DAYID) INNER JOIN Lessons ON Days.LessonPatternID = Lessons.PatternID WHERE Lessons.TeachingPeriod = true AND " & IIf(chkLessons.Checked, " (lessons.BreakPeriod = false) AND ", " ") & " TimetableDates.timetabledatesid = " & d, Database.dcSchool)
        If dt IsNot Nothing Then
            If dt.Rows.Count > 0 Then
                Dim intC, intCount As Integer
                Dim dtRooms As DataTable
                With Me.dgvLessons
                    .Columns.Clear()
                    For intC = 0 To dt.Rows.Count - 1
                        .Columns.Add("L" & dt.Rows(intC).Item("lesson"), dt.Rows(intC).Item("Description"))
                        .Columns.Add("I" & dt.Rows(intC).Item("lesson"), dt.Rows(intC).Item("Description"))
                        .Columns("I" & dt.Rows(intC).Item("lesson").ToString).Visible = False
                        ' q1 gives the bookings for this date and period. q2 gives the timetabled
                        ' classes for the day and period matching this date. A bookable room is
                        ' kept when no class is timetabled in it, or when it has a booking, so a
                        ' timetabled room that was booked over still appears.
                        dtRooms = Database.GetDatabaseTable("select rooms.roomdescription,rooms.roomcode ,q1.description,q2.CLSSCODE " & _
                                                            " from (rooms " & _
                                                            " left outer join (SELECT     Date, Period, Description, Room FROM Booking WHERE     (Date = " & ToSqLTextOLE(dt.Rows(intC).Item("SchoolDate"), "Date") & _
                                                            ") AND (Period = " & ToSqLTextOLE(dt.Rows(intC).Item("Lesson"), "integer") & ")) as q1 on rooms.roomcode = q1.room) " & _
                                                            " left outer join (Select distinct  Timetable.DAY ,Timetable.ROOM ,Timetable.CLSSCODE " & _
                                                            " from Timetable inner join TimetableDates on timetable.DAY=TimetableDates.DAYID " & _
                                                            " where TimetableDates.SchoolDate =" & ToSqLTextOLE(dt.Rows(intC).Item("SchoolDate"), "Date") & " and Timetable.PERIOD=" & ToSqLTextOLE(dt.Rows(intC).Item("Lesson"), "integer") & ") as q2" & _
                                                            " on rooms.ROOMCODE =q2.ROOM " & _
                                                            " where( q2.CLSSCODE is null or q1.Description is not null) and rooms.Bookable = true order by ROOMDESCRIPTION ", dcSchool)
                        If dtRooms IsNot Nothing Then
                            If dtRooms.Rows.Count > 0 Then
                                ' Rows are only added, never removed, so the grid ends with as
                                ' many rows as the longest room list. For example, 4 rooms in
                                ' lesson 1 and 6 in lesson 2 give 6 rows, and lesson 1's last two
                                ' cells stay blank.
                                If .Rows.Count < dtRooms.Rows.Count Then .Rows.Add(dtRooms.Rows.Count - .Rows.Count)
                                For intCount = 0 To dtRooms.Rows.Count - 1
                                    .Rows(intCount).Cells("L" & dt.Rows(intC).Item("Lesson")).Value = dtRooms.Rows(intCount).Item("Roomdescription")
                                    .Rows(intCount).Cells("i" & dt.Rows(intC).Item("Lesson")).Value = dtRooms.Rows(intCount).Item("roomcode")

                                    ' Appending "" turns a DBNull description into an empty
                                    ' string, so only rooms with a booking text are marked as
                                    ' booked.
                                    If dtRooms.Rows(intCount).Item("Description") & "" > "" Then
                                        .Rows(intCount).Cells("L" & dt.Rows(intC).Item("Lesson")).Value = .Rows(intCount).Cells("L" & dt.Rows(intC).Item("Lesson")).Value & " (Booked by " & dtRooms.Rows(intCount).Item("Description") & ")"
                                        ' Booked cells are shaded light blue, and a separate
                                        ' colour is set for when they are selected.
                                        .Rows(intCount).Cells("L" & dt.Rows(intC).Item("Lesson").ToString).Style.BackColor = Color.LightBlue
                                        .Rows(intCount).Cells("L" & dt.Rows(intC).Item("Lesson").ToString).Style.SelectionBackColor = Color.BlueViolet
                                    End If
                                Next
                            End If
                        End If
                    Next
                End With
            End If
        End If

    End Sub

    ''' <summary>
    ''' Acts only on an L column whose hidden room-code cell on the right is filled, so blank
    ''' padding cells do nothing. The room code comes from CurrentRow and CurrentCell rather than
    ''' from e.
    ''' </summary>
    Private Sub dgvLessons_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvLessons.CellDoubleClick
        With dgvLessons
            ' Reads the SchoolDate of the selected date row; LookUpInfo's result is converted to a
            ' Date here.
            Dim d As Date = LookUpInfo("Select schooldate from timetabledates where timetabledatesid=" & dgvDates.Rows(dgvDates.CurrentRow.Index).Cells(0).Value, 0, 0, dcSchool)
            If e.RowIndex >= 0 AndAlso .Columns(e.ColumnIndex).Name.StartsWith("L") AndAlso .Rows(.CurrentRow.Index).Cells(.CurrentCell.ColumnIndex + 1).Value & "" > "" Then
                ' The lesson number is the column name after the leading "L", so "L3" gives 3.
                ProcessBookings(CInt(Mid(.Columns(e.ColumnIndex).Name, 2)), d, .Rows(.CurrentRow.Index).Cells(.CurrentCell.ColumnIndex + 1).Value)
                Dim dgvc As DataGridViewCell = .CurrentCell
                ' Rebuilding clears the columns, which detaches the old cell. The check below
                ' restores it only if it still belongs to dgvLessons.
                FillLessons(CInt(dgvDates.CurrentRow.Cells(0).Value))
                If dgvc.DataGridView Is dgvLessons Then .CurrentCell = dgvc
            End If
        End With
    End Sub

    ''' <summary>
    ''' l is the lesson period, d the date and r the room code. t holds the classes timetabled in
    ''' the room for that day and period, and tn holds the bookings already made. The action is
    ''' chosen first by the number of bookings, then by the number of timetabled classes. Override
    ''' rights come from the BookingOverride flag on the staff row that matches the Windows login
    ''' and domain; a null flag counts as no override.
    ''' </summary>
    Private Sub ProcessBookings(ByVal l As Integer, ByVal d As Date, ByVal r As String)

        Dim sChangesm, sClass, sSubject As String
        Dim stff As String
        Dim sRoom As String
        sChangesm = ""
        If IsDate(d) Then
            ' The timetable is keyed by day id, so the date is first turned into its DAYID.
            Dim t As DataTable = GetDatabaseTable("SELECT classes.clsscode,classes.stffcode,classes.subject from timetable inner join classes on timetable.clsscode=classes.clsscode where room = " & ToSqLTextOLE(r, "String") & " AND [day] = " & LookUpInfo("Select distinct dayid from timetabledates where schooldate= " & ToSqLTextOLE(d, "Date"), 0, 0, dcSchool) & " AND period = " & l, dcSchool)
            Dim tn As DataTable = GetDatabaseTable("SELECT * from booking where room = " & ToSqLTextOLE(r, "String") & " AND [date] = " & ToSqLTextOLE(d, "Date") & " AND period = " & l, dcSchool)
            Select Case tn.Rows.Count
                Case 0
                    Select Case t.Rows.Count
                        Case 0 'nothing booked or timetabled
                            ' Booking is allowed when the count of school dates from dServerDate
                            ' up to d, inclusive, is no more than MaxBookingDays, or when the user
                            ' has override rights. For example, with MaxBookingDays at 10 and 11
                            ' school dates in that range, only override users can book.
                            If FindRecords("Select distinct schooldate from timetabledates where schooldate >= " & ToSqLTextOLE(dServerDate, "Date") & " AND  schooldate <= " & ToSqLTextOLE(d, "Date") & "", dcSchool) <= MaxBookingDays Or (Not IsDBNull(LookUpInfo("Select BookingOverride from staff where [Login] = " & ToSqLTextOLE(Environment.UserName, "String") & " AND [Domain] = " & ToSqLTextOLE(Environment.UserDomainName, "String"), 0, 0, dcSchool)) AndAlso LookUpInfo("Select BookingOverride from staff where [Login] = " & ToSqLTextOLE(Environment.UserName, "String") & " AND [Domain] = " & ToSqLTextOLE(Environment.UserDomainName, "String"), 0, 0, dcSchool)) Then
                                ' The booking description is set to stffcode. This is why the
                                ' one-booking branch compares the description with stffcode, and
                                ' why the double-booking branch reads the staff code from it.
                                ExecuteQuery("INSERT INTO Booking ([Date],Period,Description,Room) Values (" & ToSqLTextOLE(d, "DateTime") & "," & ToSqLTextOLE(l, "Number") & ",'" & Replace(stffcode & "", "'", "''") & "'," & ToSqLTextOLE(r, "String") & ")", dcSchool, False)
                                sChangesm = "You have made this booking"
                            Else
                                MsgBox("Booking not permitted that far ahead")
                            End If
                        ' When a class is timetabled in the room and nothing is booked, no action
                        ' is taken and no message is set.
                        Case 1 'room has been allocated, no booking.
                        Case 2
                    End Select
                Case 1
                    ' With one booking, the method goes on only if the user has override rights or
                    ' made the booking; "Made the booking" means the description equals stffcode,
                    ' compared case-insensitively. Any other user leaves silently.
                    If Not ((Not IsDBNull(LookUpInfo("Select BookingOverride from staff where [Login] = " & ToSqLTextOLE(Environment.UserName, "String") & " AND [Domain] = " & ToSqLTextOLE(Environment.UserDomainName, "String"), 0, 0, dcSchool)) AndAlso LookUpInfo("Select BookingOverride from staff where [Login] = " & ToSqLTextOLE(Environment.UserName, "String") & " AND [Domain] = " & ToSqLTextOLE(Environment.UserDomainName, "String"), 0, 0, dcSchool)) Or (StrConv(tn.Rows(0).Item("description"), VbStrConv.Uppercase) = StrConv(stffcode & "", VbStrConv.Uppercase))) Then Exit Sub
                    Select Case t.Rows.Count
                        Case 0
                            ExecuteQuery("DELETE  from Booking where [Date] =" & ToSqLTextOLE(d, "DateTime") & " AND period = " & ToSqLTextOLE(l, "Number") & " AND Room = " & ToSqLTextOLE(r, "String"), Database.dcSchool, False)
                            sChangesm = "You have cleared your booking!"
                        ' A booking placed over a timetabled class can be removed only by an
                        ' override user; deleting it gives the room back to that class.
                        Case 1
                            If IsDBNull(LookUpInfo("Select BookingOverride from staff where [Login] = " & ToSqLTextOLE(Environment.UserName, "String") & " AND [Domain] = " & ToSqLTextOLE(Environment.UserDomainName, "String"), 0, 0, dcSchool)) OrElse Not CBool(LookUpInfo("Select BookingOverride from staff where [Login] = " & ToSqLTextOLE(Environment.UserName, "String") & " AND [Domain] = " & ToSqLTextOLE(Environment.UserDomainName, "String"), 0, 0, dcSchool)) Then Exit Sub
                            ExecuteQuery("DELETE  from Booking where [Date] =" & ToSqLTextOLE(d, "DateTime") & " AND period = " & ToSqLTextOLE(l, "Number") & " AND Room = " & ToSqLTextOLE(r, "String"), Database.dcSchool, False)
                            sChangesm = "You have restored the lesson"
                        ' With two timetabled classes, the booking is removed only for override
                        ' users; other users get no action and no message.
                        Case 2
                            If Not IsDBNull(LookUpInfo("Select BookingOverride from staff where [Login] = " & ToSqLTextOLE(Environment.UserName, "String") & " AND [Domain] = " & ToSqLTextOLE(Environment.UserDomainName, "String"), 0, 0, dcSchool)) AndAlso LookUpInfo("Select BookingOverride from staff where [Login] = " & ToSqLTextOLE(Environment.UserName, "String") & " AND [Domain] = " & ToSqLTextOLE(Environment.UserDomainName, "String"), 0, 0, dcSchool) Then
                                ExecuteQuery("DELETE  from Booking where [Date] =" & ToSqLTextOLE(d, "DateTime") & " AND period = " & ToSqLTextOLE(l, "Number") & " AND Room = " & ToSqLTextOLE(r, "String"), Database.dcSchool, False)
                                sChangesm = "You have restored these lessons"
                            End If
                    End Select
                Case 2 'Room double booked
                    If IsDBNull(LookUpInfo("Select BookingOverride from staff where [Login] = " & ToSqLTextOLE(Environment.UserName, "String") & " AND [Domain] = " & ToSqLTextOLE(Environment.UserDomainName, "String"), 0, 0, dcSchool)) OrElse Not CBool(LookUpInfo("Select BookingOverride from staff where [Login] = " & ToSqLTextOLE(Environment.UserName, "String") & " AND [Domain] = " & ToSqLTextOLE(Environment.UserDomainName, "String"), 0, 0, dcSchool)) Then Exit Sub

                    ' Each booking becomes one entry in the dialog's checklist, described by the
                    ' booker's own timetabled class for the same day and period.
                    Dim dlg As New dlgBooking
                    Dim dr As DataRow
                    Dim Mn As Object
                    Mn = GetDatabaseTable("SELECT * from booking where room = " & ToSqLTextOLE(r, "String") & " AND [date] = " & ToSqLTextOLE(d, "Date") & " AND period = " & l, dcSchool)
                    For Each dr In Mn.Rows
                        ' The staff code is the whole booking description.
                        stff = Mid(dr.Item("Description"), 1)
                        sClass = LookUpInfo("Select classes.clsscode from timetable inner join classes on timetable.clsscode = classes.clsscode where classes.stffcode = " & ToSqLTextOLE(stff, "String") & " AND   period = " & l & " AND  [day] = " & LookUpInfo("Select distinct dayid from timetabledates where schooldate = " & ToSqLTextOLE(d, "Date"), 0, 0, dcSchool), 0, 0, dcSchool)
                        sSubject = LookUpInfo("Select classes.subject from timetable inner join classes on timetable.clsscode = classes.clsscode where classes.stffcode = " & ToSqLTextOLE(stff, "String") & " AND   period = " & l & " AND  [day] = " & LookUpInfo("Select distinct dayid from timetabledates where schooldate = " & ToSqLTextOLE(d, "Date"), 0, 0, dcSchool), 0, 0, dcSchool)
                        sRoom = LookUpInfo("Select room from timetable inner join classes on timetable.clsscode = classes.clsscode where classes.stffcode = " & ToSqLTextOLE(stff, "String") & " AND   period = " & l & " AND  [day] = " & LookUpInfo("Select distinct dayid from timetabledates where schooldate = " & ToSqLTextOLE(d, "Date"), 0, 0, dcSchool), 0, 0, dcSchool)
                        ' The leading digits of the class code give the year: "10X" shows "Year 10
                        ' " and "7A" shows "Year 7 ", while a code that starts with letters shows
                        ' no year. The teacher shows as first initial and surname.
                        dlg.chkBookings.Items.Add("Booking: " & IIf(Val(Mid(sClass, 1, 2)) > 0, "Year " & Val(Mid(sClass, 1, 2)) & " ", "") & sSubject & IIf(stff > "", " with " & LookUpInfo("Select left(forename,1) & ' ' & surname from staff where stffcode = " & ToSqLTextOLE(stff, "String"), 0, 0, dcSchool), "") & IIf(sClass > "", " (" & sClass & ")", ""))
                    Next
                    ' The dialog receives the booking table. Here, its result only sets the
                    ' message text.
                    dlg.t = Mn
                    dlg.ShowDialog()
                    If dlg.DialogResult = Windows.Forms.DialogResult.OK Then
                        If dlg.chkBookings.SelectedItems.Count > 0 Then
                            sChangesm = "Selected bookings removed"
                        Else
                            sChangesm = "No bookings selected"
                        End If
                    Else
                        sChangesm = "Action cancelled"
                    End If
            End Select
        End If
    End Sub


    Private Sub dgvLessons_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvLessons.CellContentClick

    End Sub
End Class
