''' <summary>
''' Shows a chosen room's weekly timetable in a grid and lets the user inspect or open the bookings
''' in it. Choosing a room in the combo takes the room code from the last parentheses of its text,
''' stores it in roomcode, and passes it to FillTimetable. The cell click handler and the
''' context-menu handler both reuse that stored code to query the bookings. Resizing the grid or
''' toggling the hide-breaks box re-runs the selection handler, which rebuilds the grid. The
''' context-menu handler turns a grid row into a lesson number and opens either the class form or
''' the staff timetable form for the booking in that slot.
''' </summary>
Public Class frmRoomTimetable
    ''' <summary>
    ''' Reloaded on every activation from the school's booking period.
    ''' </summary>
    Private MaxDays As Integer
    Private Daydates(,) As Object

    Private LessonNames() As Integer
    Private OneLessonPattern As Boolean
    Private roomcode As String

    ''' <summary>
    ''' Set True only after the first room is auto-selected on activation, and passed on to
    ''' FillTimetable.
    ''' </summary>
    Public NowOpened As Boolean


    Private ColumnCount As Integer 'how many days are displayed in grid?

    ''' <summary>
    ''' Its item texts are matched literally in ProcessCommands, so renaming an item means changing
    ''' the Select Case there too.
    ''' </summary>
    Private mnuBook As New ContextMenu


#Disable Warning IDE0044 ' Add readonly modifier
    Private colourshade As Single = 1
#Enable Warning IDE0044 ' Add readonly modifier


    Private Sub frmRoomTimetable_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated

        Dim B As String
        MaxDays = Database.LookUpInfo("Select bookingperiod from currentschool", 0, 0, Database.dcSchool)
        B = Me.cmbRooms.Text

        ' Setting SelectedIndex raises SelectedIndexChanged at once, which fills the grid.
        ' NowOpened is set only afterwards, so that first fill still sees its earlier value.
        If Me.cmbRooms.Items.Count > 0 And B = "" Then
            Me.cmbRooms.SelectedIndex = 0
            NowOpened = True
        End If
    End Sub
    Private Sub frmRoomsBooking_HandleDestroyed(sender As Object, e As EventArgs) Handles Me.HandleDestroyed
    End Sub

    Private Sub frmRoomTimetable_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Database.DefineCellStyles()
        dgvBookings.DefaultCellStyle = stLessons
        ' True when the days table uses at most one distinct lesson pattern.
        OneLessonPattern = Database.FindRecords("Select distinct lessonpatternid from days", Database.dcSchool) <= 1
        ' Rows whose description gives SQLVal greater than zero sort first ('A' before 'B'), then
        ' by that value, then by text. Here sender is the form, never rbDesc, so the room-code
        ' ordering is used on load.
        FillListControl(cmbRooms, "Select [roomdescription] + ' (' + roomcode + ')' from rooms  order by iif( " & SQLVal("roomdescription", 0) & " >0   , 'A' , 'B'   ), " & IIf(sender Is rbDesc, SQLVal("roomdescription", 0) & ",roomdescription", SQLVal("roomcode", 0) & ", roomcode"), Database.dcSchool, 0)

        mnuBook.MenuItems.Add("Class Details")
        mnuBook.MenuItems.Add("Staff Timetable")
        dgvBookings.ContextMenu = mnuBook

        ' Both items share one handler, which tells them apart by their text.
        AddHandler mnuBook.MenuItems(0).Click, AddressOf ProcessCommands
        AddHandler mnuBook.MenuItems(1).Click, AddressOf ProcessCommands


    End Sub

    Private Sub cmbRooms_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbRooms.SelectedIndexChanged

        If cmbRooms.SelectedIndex < 0 Then Exit Sub

        ' Takes the text between the last "(" and the final character. For "Science Lab (S12)",
        ' InStrRev gives 13 and Len gives 17, so Mid starts at 14 with length 3, giving "S12".
        ' Parentheses earlier in a description do not upset this.
        roomcode = Mid(cmbRooms.Text, InStrRev(cmbRooms.Text, "(") + 1, Len(cmbRooms.Text) - InStrRev(cmbRooms.Text, "(") - 1)

        FillTimetable(cmbRooms.Text, NowOpened, dgvBookings, Mid(cmbRooms.Text, InStrRev(cmbRooms.Text, "(") + 1, Len(cmbRooms.Text) - InStrRev(cmbRooms.Text, "(") - 1), "R"c, Now.Date, chkHideBreaks.Checked)

    End Sub

    Private Sub dgvBookings_CellMouseClick(sender As Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvBookings.CellMouseClick


        lstDetails.Items.Clear()

        ' Only non-empty cells in columns whose name starts with "P" are looked up. The rest of
        ' the column name is used as the day id.
        If e.RowIndex >= 0 And e.ColumnIndex >= 0 AndAlso (dgvBookings.Rows(e.RowIndex).Cells(e.ColumnIndex).Value > "" And Mid(dgvBookings.Columns(e.ColumnIndex).Name, 1, 1) = "P") Then

            Dim rr As DataTable = GetDatabaseTable("SELECT classes.clsscode,classes.stffcode,classes.subject from timetable inner join classes on timetable.clsscode=classes.clsscode where room = " & ToSqLTextOLE(roomcode, "String") & " AND [day] = " & Mid(dgvBookings.Columns(e.ColumnIndex).Name, 2) & " AND period = " & AdjustForBreaks(e.RowIndex, Me.chkHideBreaks.Checked, CInt(Mid(dgvBookings.Columns(e.ColumnIndex).Name, 2))), Database.dcSchool)
            For Each dr As DataRow In rr.Rows
                ' A class code such as "10..." gives the prefix "Year 10 ", and a code whose first
                ' two characters have Val 0 gives no prefix. The teacher's first initial and
                ' surname are added only when stffcode is non-empty.
                lstDetails.Items.Add(IIf(Val(Mid(dr("clsscode"), 1, 2)) > 0, "Year " & Val(Mid(dr("clsscode"), 1, 2)) & " ", "") & dr("subject") & IIf(dr("stffcode") > "", " with " & LookUpInfo("Select left(forename + '',1) + ' ' + surname from staff where stffcode = " & ToSqLTextOLE(dr("stffcode"), "String"), 0, 0, Database.dcSchool), ""))
            Next

        End If


    End Sub

    Private Sub rbCode_Click(sender As System.Object, e As System.EventArgs) Handles rbDesc.Click, rbCode.Click

        Dim curtext As String
        curtext = Me.cmbRooms.Text
        Database.FillListControl(Me.cmbRooms, "Select [roomdescription] + ' (' + roomcode + ')' from rooms  order by iif( " & SQLVal("roomdescription", 0) & " >0   , 'A' , 'B'   ), " & IIf(sender Is Me.rbDesc, SQLVal("roomdescription", 0) & ",roomdescription", SQLVal("roomcode", 0) & ", roomcode"), Database.dcSchool, 0)
        ' Puts back the earlier text so the current room stays shown after the list is re-sorted.
        cmbRooms.Text = curtext
    End Sub

    ''' <summary>
    ''' Handles both menu items for every selected cell, opening one form per cell from the first
    ''' booking found. A cell that fails any check ends the whole loop rather than being skipped.
    ''' </summary>
    Private Sub ProcessCommands(sender As Object, e As System.EventArgs)
        Dim I As Integer
        Dim R As Integer
        Dim C As Integer
        Dim dt As DataTable
        Dim dv As DataTable

        Dim myCell As DataGridViewCell
        For Each myCell In dgvBookings.SelectedCells
            dgvBookings.CurrentCell = myCell
            R = myCell.RowIndex
            C = myCell.ColumnIndex


            If Not (IsNumeric(Mid(dgvBookings.Columns(C).Name, 2))) Then
                Exit Sub
            End If
            ' Row R maps to the R-th lesson of that day's pattern, in lesson order. When breaks
            ' are hidden only teaching periods are counted, so rows keep lining up with the grid.
            dt = GetDatabaseTable("Select lessons.* from lessons inner join days on lessons.patternid=days.lessonpatternid where days.dayid=" & Mid(dgvBookings.Columns(C).Name, 2) & IIf(chkHideBreaks.Checked, " AND teachingperiod  = true ", "") & " order by lessons.lesson", Database.dcSchool)
            If dt Is Nothing OrElse R >= dt.Rows.Count Then
                Exit Sub
            End If
            dv = GetDatabaseTable("SELECT classes.clsscode,classes.stffcode,classes.subject from timetable inner join classes on timetable.clsscode=classes.clsscode where room = " & ToSqLTextOLE(roomcode, "String") & " AND [day] = " & Mid(dgvBookings.Columns(C).Name, 2) & " AND period = " & dt.Rows(R)("lesson"), Database.dcSchool)

            If dv Is Nothing OrElse dv.Rows.Count = 0 Then
                Exit Sub
            End If
            I = R + 1

            ' These texts must match the items added in the Load handler.
            Select Case CType(sender, System.Windows.Forms.MenuItem).Text
                Case "Class Details"
                    Dim frm As New frmClassesStudents
                    frm.MdiParent = frmMenu
                    frm.currentclass = dv.Rows(0)("clsscode")
                    frm.Show()
                    frm.Activate()
                    Database.AddChildWindow(frm, frmMenu.imlButtons.Images(50))
                    ' Builds the text in the classes combo's own format, code, optional "Y" year
                    ' and subject with staff code, so the new form can find the class.
                    frm.cmbClass.Text = LookUpInfo("Select  clsscode & ':  ' & iif( " & SQLVal("clsscode", 2) & "=0 ,  '' , 'Y' & " & SQLVal("clsscode", 2) & " & ' '   ) & subject & ' (' & stffcode & ')'  from classes  where clsscode = " & ToSqLTextOLE(dv.Rows(0)("clsscode"), "String"), 0, 0, Database.dcSchool)

                Case "Staff Timetable"
                    Dim frm As New frmStaffTimetable
                    frm.MdiParent = frmMenu
                    frm.Show()
                    frm.Activate()
                    ' Uses the "code: surname, forename" form expected by the staff combo.
                    frm.cmbStaff.Text = LookUpInfo("Select  staff.stffcode + ': ' +surname + ', ' + forename   ,surname,forename,staff.stffcode from Staff inner join classes on staff.stffcode=classes.stffcode  where staff.stffcode = " & ToSqLTextOLE(dv.Rows(0)("stffcode"), "String") & " order by SURNAME ,FORENAME ", 0, 0, Database.dcSchool)
                    Database.AddChildWindow(frm, frmMenu.imlButtons.Images(21))

            End Select
        Next
    End Sub

    Private Sub dgvBookings_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles dgvBookings.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            mnuBook.Show(Me.dgvBookings, New Point(e.X, e.Y))
        End If
    End Sub

    Private Sub dgvBookings_Resize(sender As Object, e As System.EventArgs) Handles dgvBookings.Resize
        cmbRooms_SelectedIndexChanged(sender, e)
    End Sub

    Private Sub dgvBookings_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvBookings.CellContentClick

    End Sub


    ''' <summary>
    ''' Unlike rbCode_Click, this reload does not restore the combo text. Both handlers run when a
    ''' radio button is clicked.
    ''' </summary>
    Private Sub rbCode_CheckedChanged(sender As Object, e As EventArgs) Handles rbDesc.CheckedChanged, rbCode.CheckedChanged
        FillListControl(Me.cmbRooms, "Select [roomdescription] +  ' (' + roomcode + ')' from rooms  order by iif( " & SQLVal("roomdescription", 0) & " >0 , 'A' , 'B'  ), " & IIf(sender Is Me.rbDesc, SQLVal("roomdescription", 0) & ",roomdescription", SQLVal("roomcode", 0) & ", roomcode"), Database.dcSchool, 0)

    End Sub

    ''' <summary>
    ''' Re-runs the selection handler so rows are rebuilt with or without break periods.
    ''' </summary>
    Private Sub chkHideBreaks_CheckedChanged(sender As Object, e As EventArgs) Handles chkHideBreaks.CheckedChanged
        cmbRooms_SelectedIndexChanged(sender, e)
    End Sub

    ''' <summary>
    ''' Any button press makes the pressed cell current and selected, so a right-click picks the
    ''' cell that ProcessCommands will then read from SelectedCells.
    ''' </summary>
    Private Sub dgvBookings_CellMouseDown(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgvBookings.CellMouseDown
        If e.RowIndex < 0 Or e.ColumnIndex < 0 Then Exit Sub
        Me.dgvBookings.CurrentCell = dgvBookings.Item(e.ColumnIndex, e.RowIndex)
        Me.dgvBookings.CurrentCell.Selected = True

    End Sub
End Class
