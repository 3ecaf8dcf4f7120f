Partial Public Class frmStudentsShow
    Inherits SAForm

    ''' <summary>
    ''' Shows the pupil's students row in every tagged box and tick of the detail tabs, the gender,
    ''' the form tutor and room, and the photo from ProgramLocation\pictures.
    ''' </summary>
    Private Sub FillStudentDetails(ByVal s As Student)
        If s Is Nothing OrElse s.maintable.Rows.Count = 0 Then Exit Sub
        Dim dr As DataRow = s.maintable.Rows(0)
        Dim keep As Boolean = flgDontUpdate
        flgDontUpdate = True
        For Each pg As TabPage In New TabPage() {tabAddress, tabAdmin, tabMedical, tabSensitive, tabSEN}
            For Each c As Control In TaggedControls(pg)
                If s.maintable.Columns.Contains(c.Tag) Then
                    Dim v As Object = dr(c.Tag)
                    If TypeOf c Is CheckBox Then
                        CType(c, CheckBox).Checked = Not IsDBNull(v) AndAlso CBool(v)
                    ElseIf TypeOf v Is Date Then
                        c.Text = Format(v, "dd MMM yyyy")
                    Else
                        c.Text = v & ""
                    End If
                End If
            Next
        Next
        RemoveHandler optMale.CheckedChanged, AddressOf optFemale_CheckedChanged
        RemoveHandler optFemale.CheckedChanged, AddressOf optFemale_CheckedChanged
        RemoveHandler optNone.CheckedChanged, AddressOf optFemale_CheckedChanged
        For Each o As RadioButton In New RadioButton() {optMale, optFemale, optNone}
            o.Checked = (dr("Gender") & "") = o.Text.Substring(0, 1)
        Next
        AddHandler optMale.CheckedChanged, AddressOf optFemale_CheckedChanged
        AddHandler optFemale.CheckedChanged, AddressOf optFemale_CheckedChanged
        AddHandler optNone.CheckedChanged, AddressOf optFemale_CheckedChanged
        txtFT.Text = LookUpInfo("Select staff.forename + ' ' + staff.surname from registrationgroup inner join staff on registrationgroup.stffcode = staff.stffcode where reggroup = " & ToSqLTextOLE(dr("RegistrationGroup") & "", "String"), 0, 0, dcSchool) & ""
        txtFR.Text = LookUpInfo("Select homeroom from registrationgroup where reggroup = " & ToSqLTextOLE(dr("RegistrationGroup") & "", "String"), 0, 0, dcSchool) & ""
        Dim photo As String = IO.Path.Combine(ProgramLocation, "pictures", dr("Photo") & "")
        imgStudent.Image = Nothing
        If dr("Photo") & "" > "" AndAlso IO.File.Exists(photo) Then
            Using fs As New IO.FileStream(photo, IO.FileMode.Open, IO.FileAccess.Read)
                imgStudent.Image = New Bitmap(Image.FromStream(fs))
            End Using
        End If
        flgDontUpdate = keep
    End Sub

    ''' <summary>The TextBoxes, CheckBoxes and ComboBoxes under c whose Tag names a column.</summary>
    Private Function TaggedControls(ByVal c As Control) As List(Of Control)
        Dim l As New List(Of Control)
        For Each a As Control In c.Controls
            If (TypeOf a Is TextBox Or TypeOf a Is CheckBox Or TypeOf a Is ComboBox) AndAlso a.Tag & "" > "" Then l.Add(a)
            l.AddRange(TaggedControls(a))
        Next
        Return l
    End Function

    ''' <summary>
    ''' One row per contact in contactstable order (FillContactDetails reads the table by row
    ''' index): priority, name, relationship in column 2. The scroll bar steps through the rows.
    ''' </summary>
    Private Sub FillStudentContacts(ByVal s As Student)
        With dgvContacts
            .Columns.Clear()
            .Columns.Add("Priority", "")
            .Columns.Add("Contact", "Contact")
            .Columns.Add("Relationship", "Relationship")
            .Columns(0).Width = 30
            .Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            For Each r As DataRow In s.contactstable.Rows
                .Rows.Add(r("Priority") & "", Trim(r("Title") & " " & r("Forename") & " " & r("Surname")), r("Relationship") & "")
            Next
            If .Rows.Count > 0 Then .CurrentCell = .Rows(0).Cells(1)
        End With
        VScrollBar1.Value = 0
        VScrollBar1.Maximum = Math.Max(0, s.contactstable.Rows.Count - 1)
    End Sub

    ''' <summary>The pupils linked to s in either column of siblings, with the link's id hidden.</summary>
    Private Sub FillSiblings(ByVal s As Student)
        Dim t As New DataTable
        t.Columns.Add("Siblingsid", GetType(Integer))
        t.Columns.Add("Fullname")
        Dim me1 As String = s.maintable.Rows(0)("studcode") & ""
        For Each r As DataRow In s.siblingtable.Rows
            Dim other As String = IIf(r("studcode1") & "" = me1, r("studcode2") & "", r("studcode1") & "")
            t.Rows.Add(r("Siblingsid"), LookUpInfo("Select forename + ' ' + surname + ' (' + registrationgroup + ')' from students where studcode = " & ToSqLTextOLE(other, "String"), 0, 0, dcSchool) & "")
        Next
        dgvSiblings.DataSource = t
        dgvSiblings.Columns("Siblingsid").Visible = False
        dgvSiblings.Columns("Fullname").HeaderText = "Siblings"
        chkSiblingLimit_CheckedChanged(chkSiblingLimit, EventArgs.Empty)
    End Sub

    ''' <summary>FSM periods of s; StartDate and FinishDate are edited in place (dgvFSM_CellValidated).</summary>
    Private Sub FillFSM(ByVal s As Student)
        dgvFSM.DataSource = s.fsmtable.DefaultView.ToTable(False, "FSMID", "StartDate", "FinishDate")
        dgvFSM.Columns("FSMID").Visible = False
    End Sub

    ''' <summary>The pupil's classes, each row in its subject's colours.</summary>
    Private Sub FillStudentClasses(ByVal s As Student)
        With dgvClasses
            .Columns.Clear()
            .Columns.Add("Class", "Class")
            .Columns.Add("Subject", "Subject")
            .Columns.Add("Teacher", "Teacher")
            .Columns.Add("Department", "Department")
            For Each r As DataRow In s.classestable.Rows
                Dim i As Integer = .Rows.Add(r("CLSSCODE"), r("Subject"), LookUpInfo("Select forename + ' ' + surname + ' (' + stffcode + ')' from staff where stffcode = " & ToSqLTextOLE(r("STFFCODE") & "", "String"), 0, 0, dcSchool) & "", r("Department") & "")
                If Not IsDBNull(r("backcolour")) Then .Rows(i).DefaultCellStyle.BackColor = Color.FromArgb(r("backcolour"))
                If Not IsDBNull(r("fontcolour")) Then .Rows(i).DefaultCellStyle.ForeColor = Color.FromArgb(r("fontcolour"))
            Next
        End With
    End Sub

    ''' <summary>
    ''' The pupil's week through Database.FillTimetable "T" on the working date; the day columns
    ''' are P1..Pn and the rows follow chkHideBreaks, as ProcessCommands and dgvTT_CellEnter expect.
    ''' </summary>
    Private Sub FillStudentTimetable(ByVal studcode As String)
        If studcode & "" = "" Then Exit Sub
        Dim r As String = studcode, code As String = studcode
        FillTimetable(r, True, dgvTT, code, "T"c, frmMenu.calDate.Value, chkHideBreaks.Checked)
        dgvTT_Resize(dgvTT, EventArgs.Empty)
    End Sub

    ''' <summary>The lessons of the working date's timetable day, by description.</summary>
    Public Sub SetLessons()
        lblDate.Text = Format(frmMenu.calDate.Value, "dddd d MMMM yyyy")
        FillListControl(lstLocationLessons, "Select distinct lessons.lesson, lessons.description from (timetabledates inner join days on timetabledates.dayid = days.dayid) inner join lessons on lessons.patternid = days.lessonpatternid where timetabledates.schooldate = " & ToSqLTextOLE(frmMenu.calDate.Value, "Date") & " order by lessons.lesson", dcSchool, 1)
    End Sub

    ''' <summary>
    ''' Where the pupil is in the chosen lesson on the working date: the room's map from
    ''' pictures\maps in pbMap, pbStudent on the room's place (rooms.xcoord/ycoord, in map pixels as
    ''' frmVirtual saves them) and llblMap naming the class and room.
    ''' </summary>
    Public Sub FillStudentMap(ByVal studcode As String)
        If lstLocationLessons.Items.Count = 0 Then SetLessons()
        If lstLocationLessons.SelectedIndex < 0 AndAlso lstLocationLessons.Items.Count > 0 Then
            lstLocationLessons.SelectedIndex = 0
            Exit Sub
        End If
        pbStudent.Visible = False
        pbMap.Image = Nothing
        llblMap.Text = "No lesson"
        Dim dt As DataTable = GetDatabaseTable("SELECT DISTINCT Timetable.room, Classes.subject FROM ((((Reps INNER JOIN Timetable ON Reps.CLSSCODE = Timetable.CLSSCODE) INNER JOIN Classes ON Classes.CLSSCODE = Timetable.CLSSCODE) INNER JOIN TimetableDates ON Timetable.DAY = TimetableDates.DAYID) INNER JOIN DAYS ON TimetableDates.DAYID = DAYS.DAYID) INNER JOIN Lessons ON (Lessons.Lesson = Timetable.PERIOD) AND (DAYS.LessonPatternID = Lessons.PatternID) WHERE TimetableDates.SchoolDate = " & ToSqLTextOLE(frmMenu.calDate.Value, "Date") & " AND Reps.STUDCODE = " & ToSqLTextOLE(studcode & "", "String") & " AND lessons.description = " & ToSqLTextOLE(lstLocationLessons.Text, "String"), dcSchool)
        If dt Is Nothing OrElse dt.Rows.Count = 0 Then Exit Sub
        Dim rm As DataTable = GetDatabaseTable("Select rooms.*, map.filename from rooms left join map on rooms.mapid = map.mapid where roomcode = " & ToSqLTextOLE(dt.Rows(0)("room") & "", "String"), dcSchool)
        llblMap.Text = dt.Rows(0)("subject") & " in " & IIf(rm.Rows.Count > 0, rm.Rows(0)("roomdescription") & " (" & dt.Rows(0)("room") & ")", dt.Rows(0)("room") & "")
        If rm.Rows.Count = 0 OrElse rm.Rows(0)("filename") & "" = "" Then Exit Sub
        Dim f As String = IO.Path.Combine(ProgramLocation, "pictures", "maps", rm.Rows(0)("filename") & "")
        If Not IO.File.Exists(f) Then Exit Sub
        Using fs As New IO.FileStream(f, IO.FileMode.Open, IO.FileAccess.Read)
            pbMap.Image = New Bitmap(Image.FromStream(fs))
        End Using
        pbMap.SizeMode = PictureBoxSizeMode.Zoom
        ' Zoom keeps the aspect ratio and centres the picture, as frmVirtual's ScaleMap assumes.
        Dim k As Double = Math.Min(pbMap.Width / pbMap.Image.Width, pbMap.Height / pbMap.Image.Height)
        Dim x As Integer = pbMap.Left + (pbMap.Width - pbMap.Image.Width * k) / 2 + Val(rm.Rows(0)("xcoord") & "") * k
        Dim y As Integer = pbMap.Top + (pbMap.Height - pbMap.Image.Height * k) / 2 + Val(rm.Rows(0)("ycoord") & "") * k
        pbStudent.Location = New Point(x - pbStudent.Width \ 2, y - pbStudent.Height)
        pbStudent.Visible = True
        pbStudent.BringToFront()
        llblMap.Location = New Point(pbStudent.Right, pbStudent.Top)
        llblMap.BringToFront()
    End Sub
End Class
