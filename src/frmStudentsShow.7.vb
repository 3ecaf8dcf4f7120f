' Fills the student view's house point and discipline panels and handles its timetable,
' attendance, email and free-school-meals actions for the student in Studcode. FillHPs totals
' praise entries from FormFile and draws per-subject totals as a pie and a bar chart that share
' one colour array. It then lists the current staff member's own awards for removal and fills the
' subject picker and detail grid. ProcessCommands maps each selected timetable cell to a lesson
' and class, then opens a class, staff or room window chosen by the clicked menu item's text. The
' FSM button inserts a new period only when none is open, after emailing the data manager.
Imports System.Data.OleDb
Imports System.Windows.Forms.DataVisualization.Charting
Imports EvbeTo.Database

Partial Public Class frmStudentsShow
    Inherits SAForm

    ''' <summary>
    ''' Does nothing when s is empty; VB string comparison treats Nothing as "", so a null code is
    ''' skipped too.
    ''' </summary>
    Private Sub FillHPs(ByVal s As String)
        '  Subject | House Points
        If s > "" Then
            ' The join matches every TimetableDates row for an entry's date, so only AM rows are
            ' kept to count each entry once rather than once per session. Only praise entries
            ' (Praise=true) are totalled.
            gbHP.Text = "House Points this year: " & LookUpInfo("SELECT distinct sum(FormFile.HP) AS total,TimetableDates.Sessions FROM  FormFile INNER JOIN                TimetableDates ON FormFile.FFDate = TimetableDates.SchoolDate group by formfile.studcode, TimetableDates.Sessions,  Praise  having FormFile.STUDCODE = " & ToSqLTextOLE(s, "String") & " and TimetableDates.Sessions='AM' AND Praise=true ", 0, 0, dcSchool)
            ' Uses the same AM-only and Praise filters as the headline total; the LEFT OUTER JOIN
            ' keeps entries with no class, whose null SUBJECT is later labelled "Other".
            Dim t As DataTable = GetDatabaseTable("SELECT DISTINCT SUM(FormFile.HP) AS total,FormFile.STUDCODE, Classes.SUBJECT FROM  (FormFile INNER JOIN      TimetableDates ON FormFile.FFDate = TimetableDates.SchoolDate) LEFT OUTER JOIN               Classes ON FormFile.CLSSCODE = Classes.CLSSCODE WHERE (FormFile.STUDCODE = " & ToSqLTextOLE(s, "String") & ") and timetabledates.Sessions ='AM' AND Praise=true  GROUP BY FormFile.STUDCODE, Classes.SUBJECT, Praise", dcSchool)

            With chtHP
                ' Series and areas are cleared first so each call rebuilds the chart for the new
                ' student instead of appending to the last one.
                .Series.Clear()
                .ChartAreas.Clear()
                .BackColor = System.Drawing.SystemColors.Control
                .Series.Add("Group")
                ' Sized Rows.Count + 1 (0 To Count), so for 3 subjects it holds 4 colours; point n
                ' takes slot n in both series, and the last slot is left at its default.
                Dim clrs(0 To t.Rows.Count) As System.Drawing.Color
                With .Series.Item("Group")
                    .ChartType = DataVisualization.Charting.SeriesChartType.Pie
                    .ChartArea = chtHP.ChartAreas.Add("Pie").Name
                    chtHP.ChartAreas.Item("Pie").BackColor = System.Drawing.SystemColors.Control
                    For Each r As DataRow In t.Rows
                        .Points.Add(r.Item("total"))
                        .Points(.Points.Count - 1).Label = IIf((r.Item("subject") & "") > "", r.Item("subject") & "", "Other")
                        ' A row with a subject takes its colour from the ARGB integer in
                        ' subjects.backcolour; a row without one gets LightGray.
                        clrs(.Points.Count - 1) = IIf((r.Item("subject") & "") > "", System.Drawing.Color.FromArgb(LookUpInfo("Select backcolour from subjects where subject = " & ToSqLTextOLE(r.Item("subject") & "", "String"), 0, 0, dcSchool)), System.Drawing.Color.LightGray)
                        .Points(.Points.Count - 1).Color = clrs(.Points.Count - 1)

                    Next
                    ' With no palette, the chart keeps the explicit per-point colours set above.
                    .Palette = DataVisualization.Charting.ChartColorPalette.None
                End With
                .Series.Add("Totals")
                With .Series.Item("Totals")
                    .ChartType = DataVisualization.Charting.SeriesChartType.Bar
                    ' A second chart area lets the bar series render beside the pie inside the
                    ' same chtHP control.
                    .ChartArea = chtHP.ChartAreas.Add("Bar").Name
                    chtHP.ChartAreas.Item("Bar").BackColor = System.Drawing.SystemColors.Control

                    With chtHP.ChartAreas.Item("Bar")
                        ' Puts one Y gridline and label at each whole value of the totals.
                        .AxisY.Interval = 1
                        .AxisY.MinorGrid.LineColor = Color.Gray
                        .AxisY.MajorGrid.LineColor = Color.Gray
                        .AxisX.MinorGrid.LineColor = System.Drawing.SystemColors.Control
                        .AxisX.MajorGrid.LineColor = System.Drawing.SystemColors.Control
                    End With
                    For Each r As DataRow In t.Rows
                        .Points.Add(r.Item("total"))
                        .Points(.Points.Count - 1).Label = IIf((r.Item("subject") & "") > "", r.Item("subject") & "", "Other")
                        ' The blank axis label leaves the subject name only as the point label, so
                        ' it is not repeated on the X axis.
                        .Points(.Points.Count - 1).AxisLabel = ""
                        ' Reuses the colours filled by the pie loop; both loops walk t.Rows in the
                        ' same order, so each subject has one colour in both charts.
                        .Points(.Points.Count - 1).Color = clrs(.Points.Count - 1)

                    Next
                    .Palette = DataVisualization.Charting.ChartColorPalette.None
                End With
                .PaletteCustomColors = clrs
            End With

            ' The checkbox column is built here but added only when the grid has rows.
            Dim SelectedCol As New DataGridViewCheckBoxColumn()
            SelectedCol.Name = "Selected"
            SelectedCol.HeaderText = "Select"

            dgvHPs.Columns.Clear()
            ' Lists only entries recorded under the current stffcode. Clearing the columns first
            ' stops an earlier Selected column from carrying over. After the fill, column 0 is
            ' formfileid.
            FillTable(dgvHPs, "Select formfileid, FFdate as [date], Reason, HP,comment from Formfile where studcode = " & ToSqLTextOLE(s, "String") & " AND stffcode = " & ToSqLTextOLE(stffcode, "String") & " AND Praise=true  order by ffdate desc, period", dcSchool)
            If dgvHPs.Rows.Count > 0 Then
                ' The id column is hidden, then Selected is inserted at index 0, which moves
                ' formfileid to index 1.
                dgvHPs.Columns.Item(0).Visible = False
                dgvHPs.Columns.Insert(0, SelectedCol)
                dgvHPs.Columns(0).Frozen = True '   'Selected
                dgvHPs.Visible = True
                butHPsRemove.Visible = True
            Else
                dgvHPs.Visible = False
                butHPsRemove.Visible = False
            End If
            ' Lists the student's classes as "subject (staff)" with their codes held in lHPSubs,
            ' together with the fixed general reasons passed in the array.
            FillListControlwithStringID(cmbHPSubjects, "Select classes.clsscode , subject + ' (' + stffcode + ')' from reps inner join  classes on reps.clsscode=classes.clsscode where studcode= " & ToSqLTextOLE(s, "String") & " ORDER by subject, stffcode ", dcSchool, 1, lHPSubs, {"None", "Behaviour", "Punctuality", "Effort", "Exams"})
            If cmbHPSubjects.Items.Count > 0 Then cmbHPSubjects.SelectedIndex = 0
            ' Shows Reason when it is set, otherwise the class subject, and the entry's staff code
            ' unless it is empty. The AM-only join again counts each entry once.
            FillTable(dgvHPDetails, "Select FFDate as [Date], " &
            "iif( formfile.Reason ='' or formfile.Reason is null , classes.Subject , formfile.Reason  ) as Subject," &
            "HP as HPs, Comment," &
            "iif( formfile.stffcode ='' , classes.stffcode , formfile.stffcode  ) as Staff " &
            "from (timetabledates inner join formfile on timetabledates.schooldate = formfile.ffdate) left outer join classes on formfile.clsscode = classes.clsscode " &
            "where studcode = " & ToSqLTextOLE(s, "String") & " and  timetabledates.sessions = 'AM' AND Praise=true order by ffdate desc,subject ", dcSchool)
        End If
    End Sub

    ''' <summary>
    ''' Lists non-praise entries. S &amp; "" turns Nothing into "", so a null code skips the fill.
    ''' The formfileid column is hidden.
    ''' </summary>
    Private Sub FillDiscipline(ByVal S As String)
        If S & "" > "" Then
            FillTable(dgvDisFF, "Select formfileid, FFdate as [Date], Comment as [Staff Comment] from Formfile  where studcode = " & ToSqLTextOLE(S, "String") & " and praise=false order by ffdate desc, period", dcSchool)
            dgvDisFF.Columns(0).Visible = False
        End If

    End Sub
    ''' <summary>
    ''' Rebuilding matters because hiding breaks changes which lesson each grid row stands for;
    ''' ProcessCommands applies the same chkHideBreaks filter to map rows back to lessons.
    ''' </summary>
    Private Sub chkHideBreaks_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkHideBreaks.CheckedChanged
        FillStudentTimetable(Studcode)
    End Sub

    Private Sub ProcessCommands(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Used when selecting a lesson on the student timetable
        Dim col As Integer
        Dim row As Integer
        Dim i As Integer
        Dim ldr As DataTable
        Dim ldr2 As DataTable

        ' Each selected cell is handled in turn and made current before its lesson is looked up.
        For Each cell As DataGridViewCell In dgvTT.SelectedCells
            dgvTT.CurrentCell = cell
            row = cell.RowIndex : col = cell.ColumnIndex
            ' Column names are a letter followed by a day id. A non-numeric suffix ends the whole
            ' handler, not just this cell.
            If Not IsNumeric(Mid(dgvTT.Columns(col).Name, 2)) Then Exit Sub
            ' Fetches that day's lesson pattern in lesson order, filtered the same way as the
            ' grid, so row n is the nth lesson shown. For example, with breaks hidden, row 2 is
            ' the third teaching period.
            ldr = GetDatabaseTable("Select lessons.* from lessons inner join days on lessons.patternid=days.lessonpatternid where days.dayid=" & Mid(dgvTT.Columns(col).Name, 2) & IIf(chkHideBreaks.Checked, " AND teachingperiod = true ", "") & " order by lessons.lesson", dcSchool)
            ' A row past the last lesson, or a failed query, stops processing.
            If ldr Is Nothing OrElse row >= ldr.Rows.Count Then Exit Sub
            ' Finds the class the student attends on that day and period; only its first row is
            ' used below.
            ldr2 = GetDatabaseTable("SELECT classes.clsscode,classes.stffcode,classes.subject,timetable.room from (timetable inner join classes on timetable.clsscode=classes.clsscode) inner join reps on classes.clsscode=reps.clsscode where reps.studcode = " & ToSqLTextOLE(Studcode, "String") & " AND [day] = " & Mid(dgvTT.Columns(col).Name, 2) & " AND period = " & ldr.Rows(row).Item("lesson"), dcSchool)
            If ldr2 Is Nothing OrElse ldr2.Rows.Count = 0 Then Exit Sub
            i = row + 1
            ' sender must be a MenuItem, and its Text picks the action, so menu captions must
            ' match these strings exactly.
            Select Case CType(sender, MenuItem).Text
                Case "Class Details"
                    Dim frmCS As New frmClassesStudents
                    frmCS.MdiParent = frmMenu
                    frmCS.currentclass = ldr2.Rows(0).Item("clsscode")
                    frmCS.Show()
                    frmCS.Activate()
                    AddChildWindow(frmCS, frmMenu.imlButtons.Images(50))
                    ' Builds the combo's display text in the form "code:  Y<n> subject (staff)",
                    ' leaving out the year part when SQLVal yields 0.
                    frmCS.cmbClass.Text = LookUpInfo("Select  clsscode + ':  ' + iif( " & SQLVal("clsscode", 2) & "=0 ,  '' , 'Y' + " & SQLVal("clsscode", 2) & " + ' '  ) + subject + ' (' + stffcode + ')'  from classes  where clsscode = " & ToSqLTextOLE(ldr2.Rows(0).Item("clsscode"), "String"), 0, 0, dcSchool)
                Case "Staff Timetable"
                    Dim frmST As New frmStaffTimetable
                    frmST.MdiParent = frmMenu
                    frmST.Show()
                    frmST.Activate()
                    ' Only the first column, "code: surname, forename", is used as the combo text.
                    frmST.cmbStaff.Text = LookUpInfo("Select staff.stffcode + ': ' + surname + ', ' + forename,surname,forename,staff.stffcode  from Staff inner join classes on staff.stffcode=classes.stffcode  where staff.stffcode = " & ToSqLTextOLE(ldr2.Rows(0).Item("stffcode"), "String") & " order by SURNAME ,FORENAME ", 0, 0, dcSchool)
                    AddChildWindow(frmST, frmMenu.imlButtons.Images(21))
                Case "Room Timetable"
                    Dim frmRT As New frmRoomTimetable
                    frmRT.MdiParent = frmMenu
                    frmRT.Show()
                    frmRT.Activate()
                    frmRT.cmbRooms.Text = LookUpInfo("Select  [roomdescription] + ' (' + roomcode + ')' from rooms where roomcode = " & ToSqLTextOLE(ldr2.Rows(0).Item("room"), "String"), 0, 0, dcSchool)
                    AddChildWindow(frmRT, frmMenu.imlButtons.Images(22))
            End Select
        Next
    End Sub

    ''' <summary>
    ''' Opens the email dialog in student mode with the class panel collapsed, waits for it modally
    ''' and disposes it afterwards.
    ''' </summary>
    Private Sub butEmail_Click(sender As Object, e As EventArgs) Handles butEmail.Click
        Dim frmDlg As New dlgEmail
        frmDlg.scEmail.Panel1Collapsed = True
        frmDlg.gbStudents.Visible = True
        frmDlg.gbStudentSend.Enabled = True
        frmDlg.lblName.Visible = True
        frmDlg.CurStud = Studcode
        frmDlg.EmailType = "Student"
        frmDlg.lblName.Text = LookUpInfo("Select forename + ' '+ surname from students where studcode=" & ToSqLTextOLE(Studcode, "String"), 0, 0, dcSchool)
        frmDlg.rbStudent1.Checked = True
        Dim result As DialogResult = frmDlg.ShowDialog()
        frmDlg.Dispose()
    End Sub

    Private Sub dgvSubjects_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvSubjects.CellContentClick

    End Sub
    ''' <summary>
    ''' Clears the selection so no highlighted row is left once the grid loses focus.
    ''' </summary>
    Private Sub dgvSubjects_LostFocus(sender As Object, e As EventArgs) Handles dgvSubjects.LostFocus
        dgvSubjects.ClearSelection()

    End Sub


    Private Sub dgvAttendance_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvAttendance.CellContentClick

    End Sub

    Private Sub dgvAttendance_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvAttendance.CellEnter
        ' Lesson columns are named "L" followed by a period number; any other column shows "No
        ' Lesson".
        If dgvAttendance.Columns(e.ColumnIndex).Name.StartsWith("L") And IsNumeric(Mid(dgvAttendance.Columns(e.ColumnIndex).Name, 2)) Then
            Dim dtcls As DataTable
            ' Links the student's timetabled class to the row's Fulldate through
            ' TimetableDates.DAYID and the column's period; no match leaves the label blank.
            dtcls = GetDatabaseTable("SELECT   distinct  Classes.clsscode FROM (((Classes INNER JOIN Reps ON Classes.CLSSCODE = Reps.CLSSCODE) INNER JOIN Timetable ON Reps.CLSSCODE = Timetable.CLSSCODE) INNER JOIN Subjects ON Classes.SUBJECT = Subjects.Subject) INNER JOIN TimetableDates ON Timetable.DAY = TimetableDates.DAYID WHERE     STUDCODE=" & ToSqLTextOLE(Studcode, "String") & " AND (Timetable.PERIOD = " & ToSqLTextOLE(Mid(dgvAttendance.Columns(e.ColumnIndex).Name, 2), "Integer") & ") AND (TimetableDates.SchoolDate = " & ToSqLTextOLE(CStr(dgvAttendance.Rows(e.RowIndex).Cells("Fulldate").Value), "Date") & ")", dcSchool)
            If dtcls IsNot Nothing AndAlso dtcls.Rows.Count > 0 Then
                lblInfo.Text = LookUpInfo("Select subject + ' (' + stffcode + ')' from classes where clsscode =" & ToSqLTextOLE(dtcls.Rows(0).Item("clsscode"), "String"), 0, 0, dcSchool) & ""
            Else
                lblInfo.Text = ""
            End If
        Else
            lblInfo.Text = "No Lesson"
        End If
    End Sub

    ''' <summary>
    ''' Opens the dialog in staff mode. rbStaff5 is selected and FillStaff is run before showing, so
    ''' the staff list is already loaded, and the display options are locked.
    ''' </summary>
    Private Sub butEmailTeachers_Click(sender As Object, e As EventArgs) Handles butEmailTeachers.Click
        Dim frmDlg As New dlgEmail
        frmDlg.scEmail.Panel1Collapsed = True
        frmDlg.gbStaff.Visible = True
        frmDlg.gbStudentSend.Enabled = False
        frmDlg.lblName.Visible = True
        frmDlg.CurStud = Studcode
        frmDlg.chkMore.Visible = False
        frmDlg.EmailType = "Staff"
        frmDlg.rbStaff5.Checked = True
        frmDlg.gbStaffDisplay.Enabled = False
        frmDlg.chkMore.Checked = True
        frmDlg.FillStaff(frmDlg.rbStaff5)
        frmDlg.lblName.Text = LookUpInfo("Select forename & ' ' & surname from students where studcode=" & ToSqLTextOLE(Studcode, "String"), 0, 0, dcSchool)
        Dim result As DialogResult = frmDlg.ShowDialog()
        frmDlg.Dispose()
    End Sub

    Private Sub dgvAttendanceSummary_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvAttendanceSummary.CellContentClick

    End Sub

    Private Sub butFSMAdd_Click(sender As Object, e As EventArgs) Handles butFSMAdd.Click

        ' A period counts as active while its finish date is null or an empty string, so only one
        ' open period is allowed.
        If FindRecords("Select * from fsm where studcode=" & ToSqLTextOLE(Studcode, "String") & " AND (Finishdate is null or finishdate='') ", dcSchool) > 0 Then
            MsgBox("This student currently has an active FSM period", MsgBoxStyle.Information, "Invalid Action")

        Else
            Dim sAddress As String
            ' The email goes out only when currentschool has a DataManager address. It is sent
            ' from the logged-in staff member's address, before the row is inserted.
            sAddress = LookUpInfo("Select DataManager from currentschool", 0, 0, dcSchool) & ""
            If sAddress > "" Then SendEmail(LookUpInfo("Select email from staff where [Login] = " & ToSqLTextOLE(stfflogincode, "String"), 0, 0, dcSchool), sAddress, "", "", "FSM Added", "FSM record added for " & LookUpInfo("Select forename + ' ' + iif(middlenames is null, '', middlenames + ' ') + surname + ' of ' + registrationgroup from students where studcode = " & ToSqLTextOLE(Studcode, "string"), 0, 0, dcSchool) & " dated " & frmMenu.calDate.Value, "", emailpassword, True)
            ' The start date is the date picked in frmMenu.calDate, not the system date.
            ExecuteQuery("Insert Into FSM (studcode,startdate) VAlues (" & ToSqLTextOLE(Studcode, "String") & "," & ToSqLTextOLE(frmMenu.calDate.Value, "Date") & ")", dcSchool, False)
            ' Reloads the student so FillFSM shows the period just added.
            currentstudent = New Student(Studcode)
            FillFSM(currentstudent)
        End If


    End Sub
End Class
