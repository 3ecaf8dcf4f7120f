' Builds a student's attendance calendar and handles edits to the student's contacts and flags.
' FillStudentAttendance lays out the same columns in both attendance grids: date, AM register, AM
' lessons, PM register, PM lessons. It then adds one row per school date and overlays colour-coded
' register and lesson marks. The contact handlers write to the Contacts table, rebuild
' currentstudent from its own student code and refill the contacts grid. Contact selection is
' restored afterwards through dgvContacts_CellClick. The state they share is Studcode,
' currentstudent, contactrow, lastcontacttag and the dcSchool connection.
Imports System.Data.OleDb
Imports System.Windows.Forms.DataVisualization.Charting
Partial Public Class frmStudentsShow
    Inherits SAForm

    ''' <summary>
    ''' Both dgvAttendance and dgvDisAtt are rebuilt identically from the value in S, which every
    ''' query matches against a STUDCODE column. Each grid is cleared of columns first, so marks and
    ''' colours from a previous student never carry over.
    ''' </summary>
    Private Sub FillStudentAttendance(ByRef d As DataGridView, ByVal S As String, ByVal e As EventArgs)
        Dim Row As Integer
        Dim Tbl As New DataTable
        Dim last As Integer
        ' When S is Nothing or empty, no grid is touched and both keep whatever they last showed.
        If S > "" Then
            ' Doubling apostrophes keeps a code such as O'Neil inside the quoted SQL literal used
            ' by every query below.
            S = Replace(S, "'", "''")
            For Each dgv As DataGridView In {dgvAttendance, dgvDisAtt}
                With dgv
                    ' The grid stays hidden while its columns and rows are rebuilt and is shown
                    ' again only at the end of the pass.
                    .Visible = False
                    .RowHeadersVisible = 0
                    .BackgroundColor = Color.FromArgb(130, 130, 130)
                    .Columns.Clear()
                    .Columns.Add("Date", "School Date")
                    .Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.ColumnHeader
                    .Columns(0).Frozen = True
                    .Columns(0).SortMode = DataGridViewColumnSortMode.Programmatic
                    .Columns(0).DefaultCellStyle.BackColor = Color.FromArgb(130, 130, 130)
                    ' This hidden column holds the date as yyyy-MM-dd; the mark-placing loops
                    ' compare against it rather than the display text.
                    .Columns.Add("FullDate", "")
                    .Columns(1).Visible = False
                    .Columns.Add("RegAM", "AM")
                    .Columns(.Columns.Count - 1).Width = 30
                    .Columns(2).SortMode = DataGridViewColumnSortMode.Programmatic
                    ' Distinct AM lessons from every timetable day of the student's classes,
                    ' sorted by lesson number then pattern, so equal lesson numbers arrive next to
                    ' each other.
                    Tbl = GetDatabaseTable(" SELECT DISTINCT LESSONS.Lesson, LESSONS.Code, LessonPattern.LessonPatternID FROM Reps INNER JOIN (Timetable INNER JOIN (LESSONS INNER JOIN (DAYS INNER JOIN LessonPattern ON DAYS.LessonPatternID = LessonPattern.LessonPatternID) ON LESSONS.PatternID = LessonPattern.LessonPatternID) ON (Timetable.DAY = DAYS.DAYID) AND (Timetable.PERIOD = LESSONS.Lesson)) ON Reps.CLSSCODE = Timetable.CLSSCODE WHERE(((Reps.STUDCODE) = '" & S & "')) AND lessons.[DaySession]='AM' ORDER BY LESSONS.Lesson, LessonPattern.LessonPatternID", dcSchool)
                    If Tbl IsNot Nothing Then
                        For n = 1 To Tbl.Rows.Count
                            ' Only the newest column is checked, which is why the sort order
                            ' matters. Rows (3,"MA"),(3,"EN") give one column L3 headed "MA/EN"
                            ' and 60 wide. Two rows with the same lesson and code give a single
                            ' "MA" column.
                            If .Columns(.Columns.Count - 1).Name = "L" & Tbl.Rows(n - 1).Item("Lesson") Then
                                If .Columns(.Columns.Count - 1).HeaderText <> Tbl.Rows(n - 1).Item("code") Then
                                    With .Columns(.Columns.Count - 1)
                                        .HeaderText &= "/" & Tbl.Rows(n - 1).Item("code")
                                        .Width += 30
                                    End With
                                End If
                            Else
                                .Columns.Add("L" & Tbl.Rows(n - 1).Item("Lesson"), Tbl.Rows(n - 1).Item("code"))
                                .Columns(.Columns.Count - 1).Width = 30
                            End If
                            .Columns(.Columns.Count - 1).SortMode = DataGridViewColumnSortMode.Programmatic
                        Next
                    End If
                    ' The PM register column sits between the AM and PM lesson columns. The PM
                    ' loop therefore compares against RegPM on its first row.
                    .Columns.Add("RegPM", "PM")
                    .Columns(.Columns.Count - 1).Width = 30
                    .Columns(.Columns.Count - 1).SortMode = DataGridViewColumnSortMode.Programmatic
                    Tbl = GetDatabaseTable(" SELECT DISTINCT LESSONS.Lesson, LESSONS.code, LessonPattern.LessonPatternID FROM Reps INNER JOIN (Timetable INNER JOIN (LESSONS INNER JOIN (DAYS INNER JOIN LessonPattern ON DAYS.LessonPatternID = LessonPattern.LessonPatternID) ON LESSONS.PatternID = LessonPattern.LessonPatternID) ON (Timetable.DAY = DAYS.DAYID) AND (Timetable.PERIOD = LESSONS.Lesson)) ON Reps.CLSSCODE = Timetable.CLSSCODE WHERE(((Reps.STUDCODE) = '" & S & "')) AND lessons.[DaySession]='PM' ORDER BY LESSONS.Lesson, LessonPattern.LessonPatternID", dcSchool)
                    If Tbl IsNot Nothing Then
                        For n = 1 To Tbl.Rows.Count
                            If .Columns(.Columns.Count - 1).Name = "L" & Tbl.Rows(n - 1).Item("Lesson") Then
                                If .Columns(.Columns.Count - 1).HeaderText <> Tbl.Rows(n - 1).Item("code") Then
                                    With .Columns(.Columns.Count - 1)
                                        .HeaderText &= "/" & Tbl.Rows(n - 1).Item("code")
                                        .Width += 30
                                    End With
                                End If
                            Else
                                .Columns.Add("L" & Tbl.Rows(n - 1).Item("Lesson"), Tbl.Rows(n - 1).Item("code"))
                                .Columns(.Columns.Count - 1).Width = 30
                            End If
                            .Columns(.Columns.Count - 1).SortMode = DataGridViewColumnSortMode.Programmatic
                        Next
                    End If
                    ' One row is made for every school date in TimetableDates, not only dates with
                    ' marks for this student.
                    Tbl = GetDatabaseTable("Select distinct schooldate from TimetableDates  order by schooldate", dcSchool)
                    If Tbl Is Nothing Then
                        Exit Sub
                    End If
                    last = 0
                    For n = 0 To Tbl.Rows.Count - 1
                        ' Blank dates are skipped, so row indexes need not match table indexes.
                        If Tbl.Rows(n).Item("SchoolDate") & "" > "" Then
                            .Rows.Add()
                            .Rows(.Rows.Count - 1).Cells(0).Value = Format(Tbl.Rows(n).Item("SchoolDate"), "ddd d MMM")
                            .Rows(.Rows.Count - 1).Cells(1).Value = Format(Tbl.Rows(n).Item("SchoolDate"), "yyyy-MM-dd")
                            ' last remembers the row matching the main menu's calendar date; it
                            ' stays 0 when no date matches and picks the current cell at the end.
                            If Tbl.Rows(n).Item("SchoolDate") = frmMenu.calDate.Value Then last = .Rows.Count - 1
                        End If
                    Next
                    ' The join adds each mark's Counted, Absent, Authorised and Lates flags;
                    ' sorting by date lets a single forward-moving row cursor place every mark.
                    Tbl = GetDatabaseTable("Select attendance.*,absencereasonslist.* from Attendance inner join absencereasonslist on attendance.attendance = absencereasonslist.code where studcode='" & S & "' order by AttDate, Sessionname ", dcSchool)
                    Row = 0
                    For n = 0 To Tbl.Rows.Count - 1
                        ' Row only moves forward until its hidden date equals the mark's date.
                        ' With rows Mon, Tue, Wed and marks Tue AM, Tue PM, Wed AM, Row goes 0→1,
                        ' stays 1, then 2. Reaching the last row without a match ends the whole
                        ' mark loop.
                        Do While .Rows(Row).Cells(1).Value & "" = "" OrElse (DateValue(.Rows(Row).Cells(1).Value & "") <> DateValue(Tbl.Rows(n).Item("AttDate")))
                            If Row = .Rows.Count - 1 Then Exit For
                            Row += 1
                        Loop

                        ' Any session name other than AM is written to the PM column.
                        If Tbl.Rows(n).Item("Sessionname") = "AM" Then
                            .Rows(Row).Cells("RegAM").Value = Tbl.Rows(n).Item("Attendance") & ""
                            ' Only counted codes get colour: authorised absence green,
                            ' unauthorised absence red, late yellow; uncounted codes keep the
                            ' default background.
                            If Tbl.Rows(n).Item("Counted") Then
                                If Tbl.Rows(n).Item("Absent") Then
                                    If Tbl.Rows(n).Item("Authorised") Then
                                        .Rows(Row).Cells("RegAM").Style.BackColor = Color.Green
                                    Else
                                        .Rows(Row).Cells("RegAM").Style.BackColor = Color.Red
                                    End If
                                ElseIf Tbl.Rows(n).Item("Lates") Then
                                    .Rows(Row).Cells("RegAM").Style.BackColor = Color.Yellow
                                End If
                            End If
                        Else
                            .Rows(Row).Cells("RegPM").Value = Tbl.Rows(n).Item("Attendance") & ""
                            If Tbl.Rows(n).Item("Counted") Then
                                If Tbl.Rows(n).Item("Absent") Then
                                    If Tbl.Rows(n).Item("Authorised") Then
                                        .Rows(Row).Cells("RegPM").Style.BackColor = Color.Green
                                    Else
                                        .Rows(Row).Cells("RegPM").Style.BackColor = Color.Red
                                    End If
                                ElseIf Tbl.Rows(n).Item("Lates") Then
                                    .Rows(Row).Cells("RegPM").Style.BackColor = Color.Yellow
                                End If
                            End If
                        End If
                    Next
                    ' The subject key is filled only on the dgvAttendance pass, so it is built
                    ' once per call.
                    If dgv Is dgvAttendance Then
                        Dim Tbl2 = GetDatabaseTable("Select distinct subjects.subject,subjects.fontcolour,subjects.backcolour from  ((((Classes INNER JOIN Reps ON Classes.CLSSCODE = Reps.CLSSCODE) INNER JOIN Timetable ON Reps.CLSSCODE = Timetable.CLSSCODE) INNER JOIN Subjects ON Classes.SUBJECT = Subjects.Subject) INNER JOIN TimetableDates ON Timetable.DAY = TimetableDates.DAYID )  where reps.studcode='" & S & "' order by subjects.subject ", dcSchool)
                        With dgvSubjects
                            .Rows.Clear()
                            For n = 0 To Tbl2.Rows.Count - 1
                                .Rows.Add()
                                .Rows(n).Cells(0).Value = Tbl2.Rows(n).Item("Subject")
                                ' Backcolour is used as a packed ARGB integer.
                                .Rows(n).Cells(0).Style.BackColor = Color.FromArgb(Tbl2.Rows(n).Item("Backcolour"))

                            Next
                            dgvSubjects.ClearSelection()
                        End With
                    End If
                    ' The join picks each lesson mark's subject colours from the class the student
                    ' had in that period on that date.
                    Tbl = GetDatabaseTable("Select distinct ClassAttendance.*,subjects.fontcolour,subjects.backcolour from ClassAttendance inner join ((((Classes INNER JOIN Reps ON Classes.CLSSCODE = Reps.CLSSCODE) INNER JOIN Timetable ON Reps.CLSSCODE = Timetable.CLSSCODE) INNER JOIN Subjects ON Classes.SUBJECT = Subjects.Subject) INNER JOIN TimetableDates ON Timetable.DAY = TimetableDates.DAYID ) on classattendance.attdate=timetabledates.schooldate and classattendance.period=timetable.period and  ClassAttendance.studcode=reps.studcode where ClassAttendance.studcode='" & S & "' order by ClassAttendance.AttDate, ClassAttendance.period ", dcSchool)
                    ' The cursor restarts because this is a second forward pass over the same date
                    ' rows.
                    Row = 0
                    If Tbl IsNot Nothing Then
                        For n = 0 To Tbl.Rows.Count - 1
                            Do While .Rows(Row).Cells(1).Value & "" = "" OrElse (DateValue(.Rows(Row).Cells(1).Value & "") <> DateValue(Tbl.Rows(n).Item("AttDate")))
                                If Row = .Rows.Count - 1 Then Exit For
                                Row += 1
                            Loop
                            ' This relies on a column named L plus the period having been built
                            ' above for this student.
                            .Rows(Row).Cells("L" & Tbl.Rows(n).Item("period")).Value = Tbl.Rows(n).Item("Attendance") & ""

                            ' Codes A, M and L get white text and every other code black.
                            Select Case Tbl.Rows(n).Item("Attendance") & ""
                                Case "A", "M", "L"
                                    .Rows(Row).Cells("L" & Tbl.Rows(n).Item("period")).style.forecolor = Color.White
                                Case Else
                                    .Rows(Row).Cells("L" & Tbl.Rows(n).Item("period")).style.forecolor = Color.Black
                            End Select

                            ' The cell keeps its default background when the subject colour
                            ' compares equal to Nothing.
                            If Not Tbl.Rows(n).Item("BackColour") = Nothing Then .Rows(Row).Cells("L" & Tbl.Rows(n).Item("period")).style.backcolor = Color.FromArgb(Tbl.Rows(n).Item("BackColour"))


                        Next
                    End If
                    ' Sets the current cell to the remembered row so the grid opens on the menu's
                    ' date.
                    .CurrentCell = dgv(0, last)
                    .Visible = True
                End With
            Next

        End If

    End Sub

    ''' <summary>
    ''' Adds a placeholder contact named New Contact. Its priority is the current row count plus
    ''' one, so with priorities 1..n it sorts after every existing contact.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        If (Studcode > "") Then
            ExecuteQuery("INSERT INTO Contacts (Studcode,forename,surname,priority,parental,middlenames,Relationship) VALUES ('" & Replace(Studcode, "'", "''") & "','New','Contact'," & dgvContacts.RowCount + 1 & ",0,'','OTHER')", dcSchool, False)
            ' The code is read before currentstudent is discarded, because the rebuilt Student
            ' needs it.
            Dim sc As String = currentstudent.maintable.Rows(0)("studcode")
            currentstudent = Nothing
            currentstudent = New Student(sc)
            FillStudentContacts(currentstudent)
            ' The new contact is expected to be the last row; selecting it and raising CellClick
            ' loads it into the detail fields.
            dgvContacts.CurrentCell = dgvContacts.Rows(dgvContacts.Rows.Count - 1).Cells(1)
            Dim eClick As New DataGridViewCellEventArgs(dgvContacts.CurrentCell.ColumnIndex, dgvContacts.CurrentCell.RowIndex)
            dgvContacts_CellClick(sender, eClick)
        Else
            MsgBox("Student code is missing or empty")
        End If

    End Sub

    ''' <summary>
    ''' Deletes the contact whose id is held in contactrow, then reloads contacts and tries to keep
    ''' the same row position selected.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim cmd As New OleDbCommand
        Dim rw As Integer = 0
        If dgvContacts.Rows.Count = 0 Then Exit Sub
        ' The row index is saved before the grid is refilled, since refilling replaces the rows.
        rw = dgvContacts.CurrentCell.RowIndex
        cmd.CommandType = CommandType.Text
        cmd.Connection = dcSchool
        cmd.CommandText = "DELETE  FROM CONTACTS where  contactsid = " & contactrow

        ' The reload sits inside the Try, so a failed delete shows its message and skips the
        ' refresh.
        Try
            cmd.ExecuteNonQuery()
            Dim sc As String = currentstudent.maintable.Rows(0)("studcode")
            currentstudent = Nothing
            currentstudent = New Student(sc)
            FillStudentContacts(currentstudent)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        ' An empty list after the delete leaves nothing selected and no detail click raised.
        If dgvContacts.Rows.Count > 0 Then
            ' If the deleted row was last, the new last row is chosen. With three rows and index 2
            ' deleted, two rows remain and index 1 is selected.
            If rw <= dgvContacts.Rows.Count - 1 Then
                dgvContacts.CurrentCell = dgvContacts.Rows(rw).Cells(1)
            Else
                dgvContacts.CurrentCell = dgvContacts.Rows(dgvContacts.Rows.Count - 1).Cells(1)
            End If
            Dim eClick As New DataGridViewCellEventArgs(dgvContacts.CurrentCell.ColumnIndex, dgvContacts.CurrentCell.RowIndex)
            Call dgvContacts_CellClick(sender, eClick)
        End If
    End Sub

    ''' <summary>
    ''' Moves a contact up or down by swapping its priority with its neighbour, using the scroll
    ''' values as row positions in priority order.
    ''' </summary>
    Private Sub VScrollBar1_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles VScrollBar1.Scroll
        Dim tbl As New DataTable, newrow As Integer, oldrow As Integer
        ' Any pending edit in the last-touched contact field is saved before contacts are re-read.
        UpdateContacts(lastcontacttag, e)

        tbl = GetDatabaseTable("Select * from contacts where studcode='" & Replace(Studcode, "'", "''") & "' ORDER BY Priority, Surname, Forename, contactsid", dcSchool)
        If tbl.Rows.Count = 0 Then Exit Sub
        ' Scroll values index the rows directly, so the scroll bar's range must stay within 0 to
        ' Rows.Count - 1.
        oldrow = tbl.Rows(e.OldValue).Item("contactsid")
        newrow = tbl.Rows(e.NewValue).Item("contactsid")
        If e.OldValue <> e.NewValue Then
            Dim cmd As New OleDbCommand
            cmd.CommandType = CommandType.Text
            cmd.Connection = dcSchool
            ' The swap works as follows: scrolling from 1 to 2 gives the contact at row 2 priority
            ' 1 and the contact at row 1 priority 2. The two updates run separately, each
            ' reporting its own error.
            cmd.CommandText = "Update contacts set priority = " & e.OldValue & " where contactsid = " & newrow
            Try
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
            cmd.CommandText = "Update contacts set priority = " & e.NewValue & " where contactsid = " & oldrow
            Try
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
            Dim sc As String = currentstudent.maintable.Rows(0)("studcode")
            currentstudent = Nothing
            currentstudent = New Student(sc)
            FillStudentContacts(currentstudent)
            ' After the reload, the moved contact sits at the new position; it is selected there
            ' and its details are refilled.
            dgvContacts.CurrentCell = dgvContacts(1, e.NewValue)
            FillContactDetails(currentstudent, e.NewValue)

        End If
    End Sub

    Private Sub txtContact2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtContact2.TextChanged

    End Sub

    ''' <summary>
    ''' Records which contact control was last used so the scroll handler can save it. The
    ''' lstContact5 list is mapped to txtContact5, so UpdateContacts receives that text box instead.
    ''' </summary>
    Private Sub LastContact(ByVal sender As Object, ByVal e As System.EventArgs)
        If sender Is lstContact5 Then
            lastcontacttag = txtContact5
        Else
            lastcontacttag = sender
        End If
    End Sub

    Private Sub lstContact5_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstContact5.SelectionChangeCommitted
        ' Cleared before saving, so later UpdateContacts(lastcontacttag, ...) calls receive
        ' Nothing until another contact control is recorded.
        lastcontacttag = Nothing
        UpdateContacts(lstContact5, e)

    End Sub

    Private Sub dgvTT_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvTT.CellContentClick

    End Sub

    ''' <summary>
    ''' One handler serves all three buttons and stores the first character of the button's text as
    ''' the gender. CheckedChanged also fires on the button being unchecked, and that button writes
    ''' its letter too.
    ''' </summary>
    Private Sub optFemale_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optMale.CheckedChanged, optFemale.CheckedChanged, optNone.CheckedChanged
        Dim cmd As New OleDbCommand
        cmd.CommandType = CommandType.Text
        cmd.Connection = dcSchool
        ' OleDb binds ? placeholders by position, so the parameters must be added in this order;
        ' their names are ignored.
        cmd.CommandText = "update Students set [Gender] = ? where studcode=  ?"
        cmd.Parameters.AddWithValue("@Gender", CStr(CType(sender, RadioButton).Text(0)))
        cmd.Parameters.AddWithValue("@Studcode", Studcode & "")
        cmd.ExecuteNonQuery()
    End Sub

    Private Sub frmStudentsShow_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
    End Sub

    ''' <summary>
    ''' Swaps the tick or cross image to match the Checked state, then passes the event on to
    ''' UcStudents.cmbSurname_TextChanged.
    ''' </summary>
    Private Sub chkCurrent_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If DirectCast(sender, CheckBox).Checked Then
            DirectCast(sender, CheckBox).Image = My.Resources.tick
        Else
            DirectCast(sender, CheckBox).Image = My.Resources.cross
        End If
        UcStudents.cmbSurname_TextChanged(sender, e)
    End Sub

    Private Sub chkLock_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The label and image follow the box, and the Checked state is passed as the second
        ' argument of UnlockControls for tabStudents.
        If chkLock.Checked = True Then
            chkLock.Text = "Records Locked"
            chkLock.Image = My.Resources.lock
            UnlockControls(tabStudents, True)
        Else
            chkLock.Text = "Records Unlocked"
            chkLock.Image = My.Resources.unlock
            UnlockControls(tabStudents, False)
        End If
    End Sub
End Class
