Imports System.Data.OleDb

''' <summary>
''' The register itself. Views (displaycode): d one row per pupil of the chosen group with the AM
''' and PM marks and notes of CurDate; w, h, y one column per TimetableDates session of CurDate's
''' week, half term (the Terms row holding it) or school year (from 1 September), after the
''' counts; s the pupil CurStud's school days with a late or an absence. L/A/U count this half
''' term's lates, authorised and unauthorised absences (Database.Absence of each code), L-T/A-T/U-T
''' the year's.
''' A mark must be an AbsenceReasonsList code; marks and notes are kept in Attendance.
''' </summary>
Partial Public Class frmStaffFormRegistration
    ''' <summary>
    ''' Maps each code in Regcodes to the category Absence gives it. FillAttend builds it once. Its
    ''' keys are the only marks accepted, and only codes with a non-empty category are counted, by
    ''' their place in "LAU".
    ''' </summary>
    Private codes As Dictionary(Of String, String)
    ''' <summary>
    ''' Stays True while FillAttend rebuilds the grid, so CellEnter and CellValidated ignore the
    ''' events that clearing and adding rows raise.
    ''' </summary>
    Private filling As Boolean
    ''' <summary>
    ''' FillAttend sets these from CurDate. ShowMarks counts the half term with HalfStart and
    ''' HalfEnd, and the year's rows are read between YearFrom and YearTo.
    ''' </summary>
    Private HalfStart, HalfEnd, YearFrom, YearTo As Date
    ''' <summary>
    ''' Holds keys of the form "yyyy-MM-dd|session" for the sessions TimetableDates holds in the
    ''' view's range. ShowMarks makes the cells of any other session read-only.
    ''' </summary>
    Private open As New HashSet(Of String)
    ''' <summary>
    ''' A blank 1×1 image shared by pupils without a picture and by the rows of view s.
    ''' </summary>
    Private Shared ReadOnly NoPhoto As New Bitmap(1, 1)

    Private Sub Register_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The designer's 20-pixel rows leave Mono no room to draw the 10-point text with its padding.
        dgvAttend.RowTemplate.Height = 26
        ' The view box grows to show all four views; the return button takes its place in view s.
        lstRegGroups.Height -= 70
        ' Moves these up into the 70 pixels taken from the group list.
        For Each c As Control In New Control() {butHome, chkLock, butFillAll, GroupBox1}
            c.Top -= 70
        Next
        ' The group box grows by the same 70 pixels, so its bottom edge stays where it was.
        GroupBox1.Height += 70
        rbHalfTerm.Visible = True
        rbYear.Visible = True
        Controls.Add(butRegReturn)
        ' The return button takes the group box's exact bounds; FillAttend shows one of the two at
        ' a time.
        butRegReturn.Bounds = GroupBox1.Bounds
    End Sub

    ''' <summary>
    ''' Rebuilds the grid for view code "d", "w", "h", "y" or "s": it sets the date ranges, adds a
    ''' column per held session where needed, then fills rows through ShowMarks.
    ''' </summary>
    Public Sub FillAttend(ByVal code As String)
        ' The edit is ended before filling is set, so CellValidated still saves the pending value.
        If dgvAttend.IsCurrentCellInEditMode Then dgvAttend.EndEdit()
        filling = True
        dgvAttend.Rows.Clear()
        ' Columns are removed from the end so that RemoveAt doesn't shift those still to be
        ' checked.
        For i As Integer = dgvAttend.Columns.Count - 1 To 0 Step -1
            If dgvAttend.Columns(i).Name.StartsWith("S|") Then dgvAttend.Columns.RemoveAt(i)
        Next
        For Each c As DataGridViewColumn In New DataGridViewColumn() {Column3, AMComment, Column4, PMComment}
            c.Visible = (code = "d" Or code = "s")
        Next
        For Each c As DataGridViewColumn In New DataGridViewColumn() {Column5, Column6, Column7, Column8, Column9, Column10}
            c.Visible = (code <> "s")
        Next
        GroupBox1.Visible = (code <> "s")
        butRegReturn.Visible = (code = "s")
        butFillAll.Enabled = (code <> "s")
        ' In view s the header carries the pupil's name, because every row there is a date.
        Column2.HeaderText = If(code = "s", LookUpInfo("Select forename & ' ' & surname from students where studcode = " & ToSqLTextOLE(CurStud, "String"), 0, 0, dcSchool) & "", "Student")
        If codes Is Nothing Then
            codes = New Dictionary(Of String, String)
            For Each r As DataRow In Regcodes.Rows
                codes(r(0) & "") = Absence(r(0) & "")
            Next
        End If
        ' A CurDate left at the default Date value means no date is chosen, so the grid stays
        ' empty.
        If CurDate.Year < 2 Then
            filling = False
            Exit Sub
        End If
        ' A month before September belongs to the school year that began the previous September.
        ' For example, a date in March gives the September before it, and one in October gives the
        ' September of its own year.
        YearFrom = New Date(CurDate.Year - IIf(CurDate.Month < 9, 1, 0), 9, 1)
        YearTo = YearFrom.AddYears(1).AddDays(-1)
        ' If several terms hold CurDate, the latest-starting one is used. If none does, the half
        ' term falls back to the whole school year.
        Dim term As DataTable = Query("Select StartDate, FinishDate from Terms where StartDate <= ? AND FinishDate >= ? order by StartDate desc", CurDate, CurDate)
        HalfStart = If(term.Rows.Count > 0, CDate(term.Rows(0)(0)), YearFrom)
        HalfEnd = If(term.Rows.Count > 0, CDate(term.Rows(0)(1)), YearTo)
        Dim d1 As Date = CurDate, d2 As Date = CurDate
        Select Case code
            Case "w"
                ' This steps back to Monday. Sunday (0) goes back (0+6) Mod 7 = 6 days, and
                ' Wednesday (3) goes back 9 Mod 7 = 2 days. d2 is then the Sunday after.
                d1 = CurDate.AddDays(-((CurDate.DayOfWeek + 6) Mod 7))
                d2 = d1.AddDays(6)
            Case "h"
                d1 = HalfStart
                d2 = HalfEnd
            Case "y", "s"
                d1 = YearFrom
                d2 = YearTo
        End Select
        ' Every view fills open, but only w, h and y get a column per session. The column name
        ' "S|date|session" is what CellField parses back.
        Dim sessions As DataTable = Query("Select distinct SchoolDate, Sessions from TimetableDates where SchoolDate >= ? AND SchoolDate <= ? order by SchoolDate, Sessions", d1, d2)
        open.Clear()
        For Each r As DataRow In sessions.Rows
            open.Add(Format(r(0), "yyyy-MM-dd") & "|" & r(1))
            If code = "w" Or code = "h" Or code = "y" Then
                Dim c As New DataGridViewTextBoxColumn With {.Name = "S|" & Format(r(0), "yyyy-MM-dd") & "|" & r(1), .HeaderText = Format(r(0), "d/M") & " " & r(1), .ToolTipText = Format(r(0), "dddd d MMMM"), .Width = 64, .MaxInputLength = 1, .SortMode = DataGridViewColumnSortMode.NotSortable}
                c.DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopCenter
                dgvAttend.Columns.Add(c)
            End If
        Next

        ' In view s there is one row per day with a counted mark. Codes whose category is empty
        ' don't make a row.
        If code = "s" Then
            Dim t As DataTable = Query("Select AttDate, Sessionname, Attendance, AttendanceNote from Attendance where STUDCODE = ? AND AttDate >= ? AND AttDate <= ? order by AttDate", CurStud, YearFrom, YearTo)
            For Each r As DataRow In t.Rows
                Dim k As String = ""
                If Not codes.TryGetValue(r("Attendance") & "", k) OrElse k = "" Then Continue For
                Dim d As Date = r("AttDate")
                ' t is ordered by date, so a second session on a day already shown is skipped.
                ' ShowMarks fills both sessions of that day from t.
                If dgvAttend.Rows.Count > 0 AndAlso dgvAttend.Rows(dgvAttend.Rows.Count - 1).Tag = d Then Continue For
                Dim row As DataGridViewRow = dgvAttend.Rows(dgvAttend.Rows.Add())
                ' The row's Tag gives CellField the date for the AM and PM cells.
                row.Tag = d
                row.Cells(Column2.Index).Value = Format(d, "ddd d MMM yyyy")
                row.Cells(STUDCODE.Index).Value = CurStud
                row.Cells(Column1.Index).Value = NoPhoto
                ShowMarks(row, t)
            Next
        Else
            Dim pupils As DataTable = GetDatabaseTable("Select studcode, surname, forename, photo from students where registrationgroup = " & ToSqLTextOLE(lstRegGroups.Text, "String") & " AND currentstudent = true order by surname, forename", dcSchool)
            ' The whole group's marks for the year are read once; ShowMarks keeps each pupil's own
            ' rows by STUDCODE.
            Dim t As DataTable = Query("Select Attendance.STUDCODE, AttDate, Sessionname, Attendance, AttendanceNote from Attendance inner join students on Attendance.STUDCODE = students.studcode where students.registrationgroup = ? AND AttDate >= ? AND AttDate <= ?", lstRegGroups.Text, YearFrom, YearTo)
            For Each p As DataRow In pupils.Rows
                Dim row As DataGridViewRow = dgvAttend.Rows(dgvAttend.Rows.Add())
                ' In the pupil views every AM/PM cell refers to CurDate.
                row.Tag = CurDate
                row.Cells(Column2.Index).Value = p("surname") & ", " & p("forename")
                row.Cells(STUDCODE.Index).Value = p("studcode") & ""
                Dim photo As String = IO.Path.Combine(ProgramLocation, "pictures", p("photo") & "")
                row.Cells(Column1.Index).Value = If(p("photo") & "" > "" AndAlso IO.File.Exists(photo), Image.FromFile(photo), NoPhoto)
                ShowMarks(row, t)
            Next
        End If
        filling = False
    End Sub

    ''' <summary>
    ''' Puts the row's marks and notes from t (Attendance rows) into its cells, locks cells of
    ''' sessions the school doesn't hold (and of past dates while chkLock is ticked), and counts.
    ''' </summary>
    Private Sub ShowMarks(ByVal row As DataGridViewRow, ByVal t As DataTable)
        Dim stud As String = row.Cells(STUDCODE.Index).Value & ""
        Dim n(5) As Integer
        For Each cell As DataGridViewCell In row.Cells
            Dim d As Date, s As String = ""
            If CellField(cell.ColumnIndex, row.Index, d, s) = "" Then Continue For
            ' A cell is locked when its session isn't held, or when chkLock is ticked and its date
            ' is before today.
            cell.ReadOnly = Not open.Contains(Format(d, "yyyy-MM-dd") & "|" & s) Or (chkLock.Checked And d < Today)
        Next
        For Each r As DataRow In t.Rows
            ' The table from view s has no STUDCODE column, so all its rows belong to the pupil.
            If t.Columns.Contains("STUDCODE") AndAlso r("STUDCODE") & "" <> stud Then Continue For
            Dim d As Date = r("AttDate")
            For Each cell As DataGridViewCell In row.Cells
                Dim cd As Date, s As String = ""
                Dim f As String = CellField(cell.ColumnIndex, row.Index, cd, s)
                ' The cell showing this row's date and session takes field f of the row, either
                ' Attendance or AttendanceNote.
                If f > "" AndAlso cd = d AndAlso s = r("Sessionname") & "" Then cell.Value = r(f) & ""
            Next
            Dim k As String = ""
            If codes.TryGetValue(r("Attendance") & "", k) AndAlso k > "" Then
                ' n(0..2) are the half term's L, A and U, and n(3..5) are the year's. For example,
                ' category "A" dated inside the half term adds 1 to n(1) and to n(4).
                Dim i As Integer = "LAU".IndexOf(k)
                If d >= HalfStart And d <= HalfEnd Then n(i) += 1
                n(i + 3) += 1
            End If
        Next
        ' The counts are written only while the count columns show, so view s skips them.
        If Column5.Visible Then
            For i As Integer = 0 To 5
                ' Choose is 1-based, hence i + 1.
                row.Cells(Choose(i + 1, Column5, Column6, Column7, Column8, Column9, Column10).Index).Value = n(i)
            Next
        End If
    End Sub

    ''' <summary>
    ''' The Attendance field a cell shows ("" for none), with its date and session in d and s.
    ''' </summary>
    Private Function CellField(ByVal c As Integer, ByVal r As Integer, ByRef d As Date, ByRef s As String) As String
        Dim col As DataGridViewColumn = dgvAttend.Columns(c)
        If col.Name.StartsWith("S|") Then
            d = Date.ParseExact(col.Name.Split("|"c)(1), "yyyy-MM-dd", Globalization.CultureInfo.InvariantCulture)
            s = col.Name.Split("|"c)(2)
            Return "Attendance"
        End If
        ' Header rows and non-register columns map to no field.
        If r < 0 OrElse Not (col Is Column3 Or col Is AMComment Or col Is Column4 Or col Is PMComment) Then Return ""
        d = dgvAttend.Rows(r).Tag
        s = IIf(col Is Column3 Or col Is AMComment, "AM", "PM")
        Return IIf(col Is Column3 Or col Is Column4, "Attendance", "AttendanceNote")
    End Function

    ''' <summary>
    ''' OleDb parameters are positional, so the values in v must follow the order of the ? marks in
    ''' sql.
    ''' </summary>
    Private Function Query(ByVal sql As String, ByVal ParamArray v() As Object) As DataTable
        Dim cmd As New OleDbCommand(sql, dcSchool)
        For Each x As Object In v
            cmd.Parameters.AddWithValue("p", x)
        Next
        Dim t As New DataTable
        Dim a As New OleDbDataAdapter
        a.SelectCommand = cmd
        a.Fill(t)
        Return t
    End Function

    Public Sub dgvAttend_CellEnter(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvAttend.CellEnter
        Dim d As Date, s As String = ""
        If filling OrElse e.RowIndex < 0 OrElse CellField(e.ColumnIndex, e.RowIndex, d, s) = "" Then Exit Sub
        ' Editing starts on entry to an open mark or note cell. BeginInvoke defers it until the
        ' grid has finished moving the current cell, and it needs the window handle to exist.
        If Not dgvAttend(e.ColumnIndex, e.RowIndex).ReadOnly And IsHandleCreated Then BeginInvoke(New Action(Sub() dgvAttend.BeginEdit(True)))
    End Sub

    ''' <summary>
    ''' Saves the cell's mark or note: a mark is taken in the code list's own spelling or put back;
    ''' a row left with neither mark nor note is removed.
    ''' </summary>
    Public Sub dgvAttend_CellValidated(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvAttend.CellValidated, dgvAttend.CellEndEdit
        ' Runs on both CellValidated and CellEndEdit and also from code, so it reads the stored
        ' row each time and writes only when something differs.
        Dim d As Date, s As String = ""
        If filling OrElse e.RowIndex < 0 OrElse e.RowIndex >= dgvAttend.Rows.Count Then Exit Sub
        Dim f As String = CellField(e.ColumnIndex, e.RowIndex, d, s)
        If f = "" Then Exit Sub
        Dim cell As DataGridViewCell = dgvAttend(e.ColumnIndex, e.RowIndex)
        Dim stud As String = dgvAttend(STUDCODE.Index, e.RowIndex).Value & ""
        Dim v As String = Trim(cell.Value & "")
        Dim key As String = " where STUDCODE = ? AND AttDate = ? AND Sessionname = ?"
        Dim old As DataTable = Query("Select Attendance, AttendanceNote from Attendance" & key, stud, d, s)
        If f = "Attendance" And v > "" Then
            ' A code typed in any case is saved in the list's own spelling. An unknown code puts
            ' the stored mark back and writes nothing.
            v = codes.Keys.FirstOrDefault(Function(k) String.Equals(k, v, StringComparison.OrdinalIgnoreCase))
            If v Is Nothing Then
                cell.Value = If(old.Rows.Count > 0, old.Rows(0)(0) & "", "")
                Exit Sub
            End If
            cell.Value = v
        End If
        ' With no stored row, an insert carries only the edited field, and only if it isn't empty.
        If old.Rows.Count = 0 Then
            If v > "" Then ExecuteQueryWith("Insert into Attendance (" & f & ", STUDCODE, AttDate, Sessionname) values (?, ?, ?, ?)", dcSchool, True, v, stud, d, s)
        ElseIf v = "" And old.Rows(0)(IIf(f = "Attendance", 1, 0)) & "" = "" Then
            ExecuteQueryWith("Delete from Attendance" & key, dcSchool, True, stud, d, s)
        ElseIf v <> old.Rows(0)(f) & "" Then
            ' An emptied field is stored as DBNull.
            ExecuteQueryWith("Update Attendance set " & f & " = ?" & key, dcSchool, True, IIf(v = "", DBNull.Value, v), stud, d, s)
        End If
        If f = "Attendance" And displaycode <> "s" Then
            ' After a mark changes, the pupil's year is re-read so the counts and locks are shown
            ' again.
            ShowMarks(dgvAttend.Rows(e.RowIndex), Query("Select AttDate, Sessionname, Attendance, AttendanceNote from Attendance where STUDCODE = ? AND AttDate >= ? AND AttDate <= ?", stud, YearFrom, YearTo))
        End If
    End Sub

    ''' <summary>
    ''' A click on an empty open mark cell marks the pupil present (/ in the morning, \ in the afternoon).
    ''' </summary>
    Private Sub dgvAttend_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvAttend.CellClick
        Dim d As Date, s As String = ""
        ' Only mark cells react; note cells and header rows are left alone.
        If e.RowIndex < 0 OrElse CellField(e.ColumnIndex, e.RowIndex, d, s) <> "Attendance" Then Exit Sub
        Dim cell As DataGridViewCell = dgvAttend(e.ColumnIndex, e.RowIndex)
        If cell.ReadOnly Or cell.Value & "" > "" Then Exit Sub
        If dgvAttend.IsCurrentCellInEditMode Then dgvAttend.EndEdit()
        cell.Value = IIf(s = "PM", "\", "/")
        ' The value is set in code, so it is saved here straight away.
        dgvAttend_CellValidated(sender, e)
        ' The clicked cell reopens for typing if it is still current.
        If dgvAttend.CurrentCell Is cell Then dgvAttend.BeginEdit(True)
    End Sub

    ''' <summary>
    ''' A click on a pupil's photo opens that pupil's lates and absences.
    ''' </summary>
    Private Sub dgvAttend_CellContentClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvAttend.CellContentClick
        ' Column1 is the photo column. Inside view s itself the click does nothing.
        If e.RowIndex >= 0 And e.ColumnIndex = Column1.Index And displaycode <> "s" Then mnuLAs_Click(sender, e)
    End Sub

    Private Sub dgvAttend_CellLeave(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvAttend.CellLeave
        ' Ending the edit on leaving saves the value before the current cell moves.
        If dgvAttend.IsCurrentCellInEditMode Then dgvAttend.EndEdit()
    End Sub

    Private Sub dgvAttend_CellMouseDown(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs) Handles dgvAttend.CellMouseDown
        If e.Button <> MouseButtons.Right Or e.RowIndex < 0 Or e.ColumnIndex < 0 Then Exit Sub
        ' A hidden column can't be made the current cell, so the move is skipped there.
        If dgvAttend.Columns(e.ColumnIndex).Visible Then dgvAttend.CurrentCell = dgvAttend(e.ColumnIndex, e.RowIndex)
        Dim d As Date, s As String = ""
        mnuLAs.Visible = (displaycode <> "s")
        mnuCodes.Visible = (CellField(e.ColumnIndex, e.RowIndex, d, s) > "")
        ' The separator shows only when both items are visible.
        ToolStripSeparator1.Visible = mnuLAs.Visible And mnuCodes.Visible
        If mnuLAs.Visible Or mnuCodes.Visible Then cmsAbsences.Show(Cursor.Position)
    End Sub

    Private Sub mnuLAs_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuLAs.Click
        If dgvAttend.CurrentRow Is Nothing Then Exit Sub
        CurStud = dgvAttend.CurrentRow.Cells(STUDCODE.Index).Value & ""
        ' The view being left is kept in olddisplaycode.
        olddisplaycode = displaycode
        displaycode = "s"
        FillAttend(displaycode)
    End Sub

    ''' <summary>
    ''' Marks present every pupil without a mark in the current cell's session (the morning when
    ''' the current cell is no mark).
    ''' </summary>
    Private Sub butFillAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butFillAll.Click
        Dim d As Date, s As String = ""
        ' Defaults to the AM mark column. A current session column or mark column is used as it
        ' is, and a note cell maps to its session's mark column.
        Dim c As Integer = Column3.Index
        If dgvAttend.CurrentCell IsNot Nothing Then
            Dim f As String = CellField(dgvAttend.CurrentCell.ColumnIndex, dgvAttend.CurrentCell.RowIndex, d, s)
            If f = "Attendance" Then c = dgvAttend.CurrentCell.ColumnIndex
            If f = "AttendanceNote" Then c = IIf(s = "AM", Column3.Index, Column4.Index)
        End If
        ' In w, h and y views the AM column is hidden, so without a current session cell nothing
        ' is filled.
        If Not dgvAttend.Columns(c).Visible Then Exit Sub
        If dgvAttend.IsCurrentCellInEditMode Then dgvAttend.EndEdit()
        For Each row As DataGridViewRow In dgvAttend.Rows
            If row.Cells(c).ReadOnly Or row.Cells(c).Value & "" > "" Then Continue For
            ' CellField is called only for s, the session of column c, which picks "/" or "\".
            CellField(c, row.Index, d, s)
            row.Cells(c).Value = IIf(s = "PM", "\", "/")
            ' Each filled cell is saved on its own, just as a click would save it.
            dgvAttend_CellValidated(sender, New DataGridViewCellEventArgs(c, row.Index))
        Next
    End Sub

    Private Sub chkLock_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkLock.CheckedChanged
        ' Refilling applies the lock again. It waits for Regcodes, from which FillAttend builds
        ' codes.
        If Regcodes IsNot Nothing Then FillAttend(displaycode)
    End Sub
End Class
