' Handles events on the student screen: locking and unlocking its tab controls, loading data for
' the selected tab when the student changes, and describing timetable cells. It also opens a class
' window from the location map and lists the student's pastoral folder. UcStudents_StudentChanged
' sets the shared Studcode and currentstudent, and the timetable, map and directory handlers build
' their queries from Studcode, so they reflect whichever student was picked last. When the student
' changes, only the tab that is selected at that moment is filled.
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class frmStudentsShow
    Inherits SAForm

    ''' <summary>
    ''' Walks the direct children of x, where s = True means locked. Controls are matched by exact
    ''' type name, so only TextBox, CheckBox, RadioButton, ComboBox, VScrollBar, GroupBox and
    ''' TabPage are changed. Recursion happens only through TabPage children.
    ''' </summary>
    Private Sub UnlockControls(ByVal x As Control, ByVal s As Boolean)
        For Each a As Control In x.Controls
            Select Case a.GetType.Name.ToString
                Case "TextBox"
                    CType(a, TextBox).ReadOnly = s
                Case "CheckBox"
                    ' A CheckBox with an empty Tag keeps its Enabled state whatever the lock state
                    ' is.
                    If Not a.Tag = "" Then
                        CType(a, CheckBox).Enabled = Not s
                    End If
                Case "RadioButton", "ComboBox", "VScrollBar"
                    a.Enabled = Not s
                Case "GroupBox"
                    ' A GroupBox whose parent is tagged "R" is always disabled, even when the form
                    ' is unlocked.
                    If a.Parent.Tag = "R" Then
                        CType(a, GroupBox).Enabled = False
                    Else
                        CType(a, GroupBox).Enabled = Not s
                    End If
                Case "TabPage"
                    If a.HasChildren Then
                        ' Pages tagged "R" are locked on every call whatever s is, and they get
                        ' the read-only background image.
                        If a.Tag = "R" Then
                            UnlockControls(a, True)
                            CType(a, TabPage).BackgroundImage = My.Resources.readonly2
                        Else
                            UnlockControls(a, s)
                        End If
                    End If
            End Select
        Next
    End Sub

    ''' <summary>
    ''' Finds the class the student attends at the lesson chosen in lstLocationLessons on the menu
    ''' calendar's date. It then opens frmClassesStudents maximized with that class picked.
    ''' </summary>
    Private Sub llblMap_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llblMap.LinkClicked
        Dim cname As String
        Dim newtab As frmClassesStudents
        Dim cc As String
        ' clsscode is the first selected column, so it is the value read back. The four joins tie
        ' the student's classes to the periods of that school date whose lesson description
        ' matches the list text.
        cc = CStr(LookUpInfo("SELECT  Timetable.clsscode,Reps.STUDCODE, Timetable.DAY, Timetable.PERIOD, TimetableDates.SchoolDate " _
                   & " FROM (((Reps INNER JOIN Timetable ON Reps.CLSSCODE = Timetable.CLSSCODE) INNER JOIN TimetableDates ON Timetable.DAY = " _
                   & "TimetableDates.DAYID) INNER JOIN DAYS ON TimetableDates.DAYID = DAYS.DAYID) INNER JOIN Lessons ON (Lessons.Lesson = Timetable.PERIOD) " _
                   & "AND (DAYS.LessonPatternID = Lessons.PatternID) WHERE (((TimetableDates.SchoolDate)=" & ToSqLTextOLE(frmMenu.calDate.Value, "Date") & ")) " _
                   & "AND REPS.STUDCODE = " & ToSqLTextOLE(Studcode, "String") & " AND lessons.description=" & ToSqLTextOLE(Me.lstLocationLessons.Text, "String"), 0, 0, dcSchool))
        ' Builds the display text "clsscode:  " plus an optional "Y<value> " prefix, then the
        ' subject and the staff code in brackets. The prefix is left out when SQLVal of clsscode
        ' is 0.
        cname = CStr(LookUpInfo("Select  clsscode &  ':  ' &  iif(" & SQLVal("clsscode", 2) & " =0 ,  '' , 'Y' & " & SQLVal("clsscode", 2) & " & ' ' ) &  subject &  ' (' &  stffcode &  ')'  from classes  where clsscode = " & ToSqLTextOLE(cc, "String"), 0, 0, dcSchool))
        newtab = New frmClassesStudents
        newtab.MdiParent = frmMenu
        newtab.Show()
        newtab.WindowState = FormWindowState.Maximized
        AddChildWindow(newtab, frmMenu.imlButtons.Images(11))
        ' The class is picked by setting the combo text, which is done after the form is shown and
        ' registered as a child window.
        newtab.cmbClass.Text = cname

    End Sub

    ''' <summary>
    ''' Shows every class of the student in the entered cell, separated by "/". Columns whose names
    ''' start with "Lesson" hold labels and are skipped. For the other columns, the name minus its
    ''' first character is the day number; for example, column "P3" gives day 3.
    ''' </summary>
    Private Sub dgvTT_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvTT.CellEnter
        Dim dt As DataTable
        Dim dr As DataRow
        lblClasses.Text = ""
        If dgvTT.Columns(e.ColumnIndex).Name.StartsWith("Lesson") Then
            Exit Sub
        End If
        ' The row index is turned into a period by AdjustForBreaks, which is given the hide-breaks
        ' setting and the day.
        dt = GetDatabaseTable("SELECT classes.clsscode,timetable.room,classes.subject from (timetable inner join classes on timetable.clsscode=classes.clsscode) inner join reps on classes.clsscode=reps.clsscode where reps.studcode = " & ToSqLTextOLE(Studcode, "String") & " AND [day] = " & Mid(dgvTT.Columns(e.ColumnIndex).Name, 2) & " AND period = " & AdjustForBreaks(e.RowIndex, chkHideBreaks.Checked, Mid(dgvTT.Columns(e.ColumnIndex).Name, 2)), dcSchool)
        For Each dr In dt.Rows
            ' The "Year N " prefix comes from the first two characters of clsscode, for example
            ' "10" gives "Year 10 ", and is added only when they read as a number above 0. The
            ' room description is looked up per row and added after " in ".
            lblClasses.Text = lblClasses.Text & IIf(Val(Mid(dr("clsscode"), 1, 2)) > 0, "Year " & Val(Mid(dr("clsscode"), 1, 2)) & " ", "") & dr("subject") & IIf((dr("room") & "") > "", " in " & LookUpInfo("Select roomdescription from rooms where roomcode = " & ToSqLTextOLE(CStr(dr("room") & ""), "String"), 0, 0, dcSchool), "") & "/"
        Next
        ' Removes the trailing "/" left by the loop.
        If lblClasses.Text > "" Then
            lblClasses.Text = lblClasses.Text.Remove(lblClasses.Text.Length - 1)
        End If
    End Sub

    ''' <summary>
    ''' A right click opens mnuBook at the cursor, in grid coordinates.
    ''' </summary>
    Private Sub dgvTT_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgvTT.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            mnuBook.Show(dgvTT, New Point(e.X, e.Y))
        End If
    End Sub

    ''' <summary>
    ''' Each row gets an equal share of the grid height, with one extra share kept for the header;
    ''' for example, a height of 600 with 9 rows gives 60 each.
    ''' </summary>
    Private Sub dgvTT_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvTT.Resize
        With dgvTT
            For Each r As DataGridViewRow In .Rows
                r.Height = .Height \ (.Rows.Count + 1)
            Next
            Dim days As Integer
            days = FindRecords("Select * from days", dcSchool)
            For Each c As DataGridViewColumn In .Columns
                If c.Name.StartsWith("P") Then
                    ' Each non-"P" column is counted as 35 px, and the "P" day columns split 95%
                    ' of the remaining width. Example: width 1000, 6 columns, 5 days gives
                    ' 0.95*965 = 916.75, which rounds to 917, and 917 \ 5 = 183. If days is 0, the
                    ' integer division throws.
                    c.Width = 0.95 * (.Width - 35 * (.Columns.Count - days)) \ days
                End If
            Next
        End With
    End Sub

    Private Sub lstLocationLessons_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstLocationLessons.SelectedIndexChanged
        ' Changing the chosen lesson redraws the map for the current student.
        FillStudentMap(Studcode)
    End Sub

    Private Sub cmbSurname_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub UcStudents_LockStateChanged(ByVal s As Boolean) Handles UcStudents.LockStateChanged
        UnlockControls(Me.tabStudents, s)
        ' gbHP is re-enabled after every lock change, so it stays usable even when the form is
        ' locked.
        gbHP.Enabled = True
    End Sub

    ''' <summary>
    ''' Studcode must be set before currentstudent is built, because later fills read Studcode
    ''' rather than the object.
    ''' </summary>
    Private Sub UcStudents_StudentChanged(ByVal s As String, ByVal sender As Object) Handles UcStudents.StudentChanged
        Studcode = s
        currentstudent = New Student(Studcode)
        lvFlags.Items.Clear()

        If currentstudent.maintable.Rows.Count > 0 Then
            ' Middle names are inserted with a trailing space only when they are non-empty, which
            ' avoids a double space.
            lblName.Text = currentstudent.maintable.Rows(0)("Forename") & " " & IIf(currentstudent.maintable.Rows(0)("MiddleNames") & "" = "", "", currentstudent.maintable.Rows(0)("MiddleNames") & " ") & currentstudent.maintable.Rows(0)("Surname")
            If Not tabStudents.SelectedTab Is Nothing Then
                Select Case tabStudents.SelectedTab.Name

                    Case "tabAddress"
                        ' The page lookup guards against a tab page that is no longer among
                        ' tabStudents' controls, in which case nothing is filled.
                        If tabStudents.Controls("tabAddress") IsNot Nothing Then
                            FillStudentDetails(currentstudent)
                            FillSiblings(currentstudent)
                            ' The statistics run from the first start date returned by the ordered
                            ' terms query up to the menu calendar's date.
                            Dim sd As Date = CDate(LookUpInfo("Select startdate from terms order by startdate", 0, 0, dcSchool))
                            Dim ed As Date = frmMenu.calDate.Value
                            Dim st As Student.AttendanceStructure
                            st = currentstudent.AttendanceStats(sd, ed)
                            lvFlags.Items.Clear()
                            ' Icon 0 is added when unauthorised absences exceed 10% of all
                            ' recorded sessions; for example, 12 out of 100 gives 0.12, which
                            ' raises the flag.
                            If st.UnauthorisedAbsences / (st.UnauthorisedAbsences + st.AuthorisedAbsences + st.Present + st.Lates) > 0.1 Then
                                lvFlags.Items.Add("", 0)
                            End If
                            ' Icon 1 needs Medicalflag to be non-null and true.
                            If Not IsDBNull(currentstudent.maintable.Rows(0)("Medicalflag")) AndAlso CBool(currentstudent.maintable.Rows(0)("Medicalflag")) Then lvFlags.Items.Add("", 1)

                        End If
                    Case "tabAdmin", "tabMedical", "tabSensitive", "tabSEN"

                        FillStudentDetails(currentstudent)
                        If tabStudents.Controls("tabSensitive") IsNot Nothing Then FillFSM(currentstudent)
                    Case "tabAttend"
                        FillStudentDetails(currentstudent)

                    Case "tabAttendance"
                        If tabStudents.Controls("tabAttendance") IsNot Nothing Then
                            ' clr_col is the fixed colour table indexed by GraphData.Colour. sx is
                            ' rebuilt so that its colours line up with the points actually added.
                            Dim clr_col(3) As Drawing.Color
                            clr_col(0) = Drawing.Color.FromArgb(220, 220, 240)
                            clr_col(1) = Drawing.Color.DarkGreen
                            clr_col(2) = Drawing.Color.Yellow
                            clr_col(3) = Drawing.Color.DarkRed
                            FillStudentAttendance(dgvAttendance, Studcode, New System.EventArgs)

                            Dim sd As Date = CDate(LookUpInfo("Select startdate from terms order by startdate", 0, 0, dcSchool))
                            Dim ed As Date = frmMenu.calDate.Value
                            Dim st As Student.AttendanceStructure
                            st = currentstudent.AttendanceStats(sd, ed)

                            Dim sx(3) As Drawing.Color
                            sx(0) = Drawing.Color.FromArgb(220, 220, 240)
                            sx(1) = Drawing.Color.DarkGreen
                            sx(2) = Drawing.Color.Yellow
                            sx(3) = Drawing.Color.DarkRed
                            Dim srs As Series
                            With chtAttendance
                                srs = .Series(0)
                                srs.Points.Clear()
                                Dim bd(3) As GraphData
                                bd(0).Value = st.Present
                                bd(0).Label = "Present"
                                bd(0).Colour = 0

                                bd(1).Value = st.AuthorisedAbsences
                                bd(1).Label = "Authorised"
                                bd(1).Colour = 1
                                bd(2).Value = st.Lates
                                bd(2).Label = "Late"
                                bd(2).Colour = 2

                                bd(3).Value = st.UnauthorisedAbsences
                                bd(3).Label = "Unauthorised"
                                bd(3).Colour = 3
                                Dim i As Integer = 0
                                ' Categories with a value of 0 get no point, so points and colours
                                ' are packed together. Example: Present 150, Authorised 0, Late 4,
                                ' Unauthorised 2 gives sx = lavender, yellow, dark red, with the
                                ' unused sx(3) keeping its initial dark red.
                                For ii As Integer = 0 To 3
                                    If bd(ii).Value > 0 Then
                                        srs.Points.AddXY(0, bd(ii).Value)
                                        sx(i) = clr_col(bd(ii).Colour)
                                        ' The label holds both the name and the count, and the
                                        ' summary grid below parses it back out.
                                        srs.Points(i).Label = bd(ii).Label & ControlChars.CrLf & " (" & bd(ii).Value & ")"
                                        i += 1
                                    End If
                                Next
                                If Not sx Is Nothing Then chtAttendance.PaletteCustomColors = sx
                                srs = Nothing
                            End With
                            ' The summary rows are rebuilt from the chart labels. Text before the
                            ' last "(" becomes the type, and the text between the brackets becomes
                            ' the count. Example: "Late" & CrLf & " (4)" gives the type "Late"
                            ' plus CrLf and a space, and the count "4".
                            dgvAttendanceSummary.Columns.Clear()
                            dgvAttendanceSummary.Columns.Add("Type", "Absence Type")
                            dgvAttendanceSummary.Columns.Add("Value", "Count")
                            dgvAttendanceSummary.Rows.Clear()
                            ' Rows are added in point order, so Rows(i) always matches Points(i).
                            For i As Integer = 0 To clr_col.Length - 1
                                If chtAttendance.Series(0).Points.Count > i Then
                                    dgvAttendanceSummary.Rows.Add()
                                    dgvAttendanceSummary.Rows(i).Cells(0).Value = Mid(chtAttendance.Series(0).Points(i).Label, 1, InStrRev(chtAttendance.Series(0).Points(i).Label, "(") - 1)
                                    dgvAttendanceSummary.Rows(i).Cells(1).Value = Mid(chtAttendance.Series(0).Points(i).Label, InStrRev(chtAttendance.Series(0).Points(i).Label, "(") + 1, InStrRev(chtAttendance.Series(0).Points(i).Label, ")") - InStrRev(chtAttendance.Series(0).Points(i).Label, "(") - 1)
                                End If
                            Next

                        End If
                    Case "tabClasses"
                        If tabStudents.Controls("tabClasses") IsNot Nothing Then FillStudentClasses(currentstudent)
                    Case "tabContacts"
                        If tabStudents.Controls("tabContacts") IsNot Nothing Then
                            FillStudentContacts(currentstudent)
                            ' The first contact's second cell is selected, and the click handler
                            ' is called directly with the current cell's coordinates, because
                            ' selecting a cell does not raise CellClick.
                            If dgvContacts.Rows.Count > 0 Then
                                dgvContacts.Rows(0).Cells(1).Selected = True
                                Dim ea As DataGridViewCellEventArgs
                                ea = New DataGridViewCellEventArgs(dgvContacts.CurrentCell.ColumnIndex, dgvContacts.CurrentCell.RowIndex)
                                dgvContacts_CellClick(sender, ea)
                            End If
                        End If
                    Case "tabTimetable"
                        If tabStudents.Controls("tabTimetable") IsNot Nothing Then FillStudentTimetable(Studcode)
                    Case "tabFind"
                        If tabStudents.Controls("tabFind") IsNot Nothing Then FillStudentMap(Studcode)
                    Case "tabHP"
                        If tabStudents.Controls("tabHP") IsNot Nothing Then FillHPs(Studcode)
                    Case "tabDis"
                        If tabStudents.Controls("tabDis") IsNot Nothing Then FillDiscipline(Studcode)
                    Case "tabSENEvents"
                        If tabStudents.Controls("tabSENEvents") IsNot Nothing Then
                            FillSENRecords()
                            FillDirectory()
                        End If
                End Select
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds FileRoot as
    ''' PastoralRoot\&lt;group&gt;\&lt;surname&gt;-&lt;forename&gt;-&lt;initial&gt;\ and lists its
    ''' files. For example, group 7A with Brown, Sam, Kay gives 7A\Brown-Sam-K\, and an empty middle
    ''' name leaves a space where the initial would be.
    ''' </summary>
    Private Sub FillDirectory()

        FileRoot = CStr(PastoralRoot & IO.Path.DirectorySeparatorChar & LookUpInfo("Select Registrationgroup  + '" & IO.Path.DirectorySeparatorChar & "' + surname + '-' + forename + '-' + mid(middlenames +' ' , 1,1) + '" & IO.Path.DirectorySeparatorChar & "' from students where studcode = " & ToSqLTextOLE(Studcode, "String"), 0, 0, dcSchool))
        lstFiles.Items.Clear()
        If IO.Directory.Exists(FileRoot) Then
            ' GetFiles returns full paths, so the list shows full paths.
            lstFiles.Items.AddRange(IO.Directory.GetFiles(FileRoot))
        Else
            ' A missing student folder is created only when PastoralRoot itself exists. Any
            ' failure is swallowed, which leaves the list empty.
            Try
                If IO.Directory.Exists(PastoralRoot) Then
                    IO.Directory.CreateDirectory(FileRoot)
                End If
            Catch ex As Exception

            End Try

        End If
    End Sub
End Class
