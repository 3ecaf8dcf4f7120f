' Runs a staff form for writing student reports, backed by the school's OleDb database through the
' Database helpers. On first activation it loads the user's statement categories and, depending on
' StartFlag, the classes they may report on. Choosing a class fills the student list, and choosing
' a student loads that student's reps row into the report boxes, plus key assessments, HTR history
' and attendance. Each report box writes itself back to the reps row for currentstudent and
' currentclass when it is validated. The main comment box is spell-checked on every key release,
' and saved statements can be inserted into it with FFF and NNN replaced by the student's names.
' banklist, statementlist and sublist hold database IDs in the same order as the items of
' cmbBanks, lstStatements and lstSubjects, so each must be refilled together with its control.
Imports System.Data.OleDb
Imports System.Math
Imports System.IO
Imports System.Web

Public Class frmStaffReports
    ''' <summary>
    ''' Class code taken from the text inside the last parentheses of the selected class entry; it
    ''' is the clsscode key for every reps query on this form.
    ''' </summary>
    Dim currentclass As String
    ''' <summary>
    ''' Student code parsed from the parentheses at the end of the selected student entry, used with
    ''' currentclass to find the reps row.
    ''' </summary>
    Dim currentstudent As String
    ''' <summary>
    ''' Word at the caret when the user asks to add it to the dictionary.
    ''' </summary>
    Dim currentword As String

    ''' <summary>
    ''' statementcategoryID of the selected category. butAdd_Click treats 0 as having no category
    ''' selected.
    ''' </summary>
    Dim currentbank As Integer
    ''' <summary>
    ''' statementsID of the selected statement, set from statementlist when the statement list
    ''' selection changes; used by the double-click insert.
    ''' </summary>
    Dim currentstatement As Integer
    ''' <summary>
    ''' Indexed with cmbBanks.SelectedIndex, so it is reloaded every time the combo's items are
    ''' reloaded.
    ''' </summary>
    Dim banklist As New List(Of Integer)
    ''' <summary>
    ''' statementsID values in the same order as lstStatements items.
    ''' </summary>
    Dim statementlist As New List(Of Integer)
    Dim words As String()
    Dim Positions As Integer()
    ''' <summary>
    ''' Preferred forename, or forename when none is set. The spell check accepts it, F2 inserts it
    ''' and FFF is replaced by it.
    ''' </summary>
    Dim PreferName As String

    ''' <summary>
    ''' classesid values in the same order as lstSubjects items; turns the selected subject into a
    ''' class code.
    ''' </summary>
    Dim sublist As New List(Of Integer)
    ''' <summary>
    ''' Set on the first activation so the setup below runs only once, even though Activated fires
    ''' each time the form regains focus.
    ''' </summary>
    Dim loadedonce As Boolean


    ''' <summary>
    ''' Builds the class list for the mode in StartFlag, waits for the dictionary load on the main
    ''' menu, then runs a first spell-check pass.
    ''' </summary>
    Private Sub frmStaffReports_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If loadedonce Then Exit Sub
        loadedonce = True
        ' Loaded on the first activation only. Setting SelectedIndex raises
        ' cmbBanks_SelectedIndexChanged, which loads the statements. banklist holds the category
        ' IDs in item order.
        Database.FillListControlwithID(cmbBanks, "Select distinct statementcategoryID, statementcategory from statementcategory where stffcode=" & ToSqLTextOLE(stffcode, "String") & " order by statementcategory", dcSchool, 1, banklist)
        ' With no categories the statement controls are disabled, so no handler indexes banklist
        ' with an empty list.
        If cmbBanks.Items.Count > 0 Then
            Me.cmbBanks.SelectedIndex = 0
            currentbank = banklist(0)
            cmbBanks.Enabled = True
            Me.lstStatements.Visible = True
            Me.butCategoryRemove.Enabled = True
            Me.butCategoryEdit.Enabled = True
        Else
            cmbBanks.Enabled = False
            Me.lstStatements.Visible = False
            Me.butCategoryRemove.Enabled = False
            Me.butCategoryEdit.Enabled = False
        End If


        Dim msgtext As String

        ' S lists classes whose stffcode is the user, D lists classes in departments the user
        ' heads, F lists classes in faculties the user heads, and A lists every class. Each mode
        ' keeps only classes with report set.
        Select Case StartFlag
            Case "S"
                ' Description gets a "Year" prefix with the SQLVal value of clsscode when that
                ' value is above zero. It always ends in " (clsscode)", which
                ' cmbClasses_SelectedIndexChanged parses back out.
                Database.FillListControl(Me.cmbClasses, "SELECT iif( " & Database.SQLVal("clsscode", 2) & " >0 , 'Year ' & " & SQLVal("classes.clsscode", 2) & " & ' ' & classes.Subject + ' (' + clsscode + ')' , classes.Subject + ' (' + clsscode + ')'  ) AS Description, *  FROM Classes where [report] = true AND stffcode = " & ToSqLTextOLE(stffcode, "String") & "  order by   " & SQLVal("clsscode", 2) & ", classes.Subject", dcSchool, 0)
                Me.Text = "Annual Reports"
                msgtext = "You don't appear have any classes for reporting on. If this is wrong, please contact IT Support"
            Case "D"
                ' Joins classes to subjects and departments, so only classes whose subject belongs
                ' to a department with headID equal to the user appear.
                Database.FillListControl(Me.cmbClasses, "SELECT iif( " & SQLVal("classes.clsscode", 2) & " >0 , 'Year ' & " & SQLVal("classes.clsscode", 2) & " & ' ' + classes.Subject + ' (' + classes.clsscode + ')' , classes.Subject + ' (' + classes.clsscode + ')'  ) AS Description, *  FROM  (Classes inner join subjects on classes.subject = subjects.subject) inner join departments on subjects.department=departments.departmentname where [report] = true AND departments.headID = " & ToSqLTextOLE(stffcode, "String") & "  order by   " & SQLVal("clsscode", 2) & ", classes.Subject", dcSchool, 0)
                Me.Text = "Departmental Reports"
                msgtext = "You don't appear to be a Department Head. If this is wrong, please contact IT Support"
            Case "F"
                ' Same as the departmental query, but goes through the subject's faculty and the
                ' faculty's headID.
                Database.FillListControl(Me.cmbClasses, "SELECT iif( " & Database.SQLVal("classes.clsscode", 2) & " >0 , 'Year ' & " & SQLVal("classes.clsscode", 2) & " & ' ' & classes.Subject & ' (' & classes.clsscode & ')' , classes.Subject + ' (' + classes.clsscode + ')'  ) AS Description, *  FROM (Classes inner join subjects on classes.subject=subjects.subject) inner join faculties on subjects.faculty=faculties.facultyname where [report] = true  " & _
                    " AND faculties.headID = " & ToSqLTextOLE(stffcode, "String") & "  order by   " & SQLVal("clsscode", 2) & ", classes.Subject", dcSchool, 0)
                Me.Text = "Faculty Reports"
                msgtext = "You don't appear to be a Faculty Head. If this is wrong, please contact IT Support"
            Case "A"
                ' Not filtered by staff: every class marked for reporting is listed.
                Database.FillListControl(Me.cmbClasses, "SELECT iif( " & Database.SQLVal("classes.clsscode", 2) & " >0 , 'Year ' &  " & SQLVal("classes.clsscode", 2) & " & ' ' & classes.Subject & ' (' & classes.clsscode & ')' , classes.Subject + ' (' + classes.clsscode + ')'  ) AS Description, *  FROM  Classes " & _
                    "where [report] = true  order by  " & SQLVal("clsscode", 2) & ", classes.Subject", dcSchool, 0)
                Me.Text = "All Annual Reports"
                msgtext = "There appear to be no classes to be reported on. If this is wrong, please contact IT Support"
            ' An unknown flag sets CloseFlag, which the Shown handler acts on. Exiting here also
            ' skips the dictionary wait and the first spell pass.
            Case Else
                MsgBox("Unrecognised Flag in Table. Correct and Retry")
                CloseFlag = True
                Exit Sub
        End Select
        ' Selecting item 0 raises cmbClasses_SelectedIndexChanged, which fills the student list.
        ' With no classes the message is shown and the form is flagged to close.
        If Me.cmbClasses.Items.Count > 0 Then
            Me.cmbClasses.SelectedIndex = 0
        Else
            MsgBox(msgtext)
            CloseFlag = True
        End If

        ' The caption is swapped for a wait message while the dictionary finishes loading, then
        ' restored.
        Dim strTitle As String = Me.Text
        Me.Text = "Loading Dictionary. Please wait "
        'BUILD THE SPELL CHECKER Array
        Try
            ' Spins until frmMenu's BackgroundWorker1 finishes, calling ReportProgress with the
            ' current progress value on each pass. Any exception from this loop is caught and
            ' ignored, and setup carries on.
            Do While frmMenu.BackgroundWorker1.IsBusy
                frmMenu.BackgroundWorker1.ReportProgress(frmMenu.tsProgress.Value)
            Loop
        Catch ex As Exception

        End Try
        Me.Text = strTitle

        ' A synthetic key release colours the comment box for the first student before the user
        ' types anything.
        Call txtReports4_KeyUp(sender, New System.Windows.Forms.KeyEventArgs(Keys.A))


    End Sub

    Private Sub frmStudentReports_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub cmbClasses_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbClasses.SelectedIndexChanged
        ' Example: "Art (9A)" has length 8 and its last "(" is at position 5, so Mid(text, 6, 8 -
        ' 5 - 1) gives "9A". The "- 1" drops the closing parenthesis.
        currentclass = Mid(cmbClasses.Text, InStrRev(cmbClasses.Text, "(") + 1, Len(Me.cmbClasses.Text) - InStrRev(cmbClasses.Text, "(") - 1)
        ' Both grids are stripped of columns so the previous class's layout does not remain when
        ' the new student's data is loaded.
        Me.dgvHTR.Columns.Clear()
        Me.dgvAttendance.Columns.Clear()
        FillStudentList(currentclass)

    End Sub

    ''' <summary>
    ''' Fills lstStudents with the current students who have a reps row in class c, shown as
    ''' "Forename M Surname (code)". The class Priority then chooses the layout: a Priority of 200
    ''' or more opens the subjects panel and hides the grade boxes of the main report, otherwise the
    ''' subjects panel is collapsed and the CAP, effort and exam boxes are shown.
    ''' </summary>
    Private Sub FillStudentList(ByVal c As String)

        Database.FillListControl(lstStudents, "Select forename + iif(  middlenames > '' , ' ' + left(middlenames,1) , ''  )  + ' ' + surname  + ' (' + students.studcode + ')'  as description from students inner join reps on students.studcode = reps.studcode where reps.clsscode = " & _
            ToSqLTextOLE(c, "String") & " and currentstudent = true order by surname,forename,middlenames", dcSchool, 0)
        ' Priority is looked up from currentclass rather than c. The caller always passes
        ' currentclass, so both hold the same code.
        If Database.LookUpInfo("Select Priority from classes where clsscode =" & ToSqLTextOLE(currentclass, "String"), 0, 0, dcSchool) >= 200 Then
            Me.scRepsForms.Panel2Collapsed = False
            Me.scReports.Visible = True
            Dim objLabels() As Label = {lblCAP, lblEffort, lblExam, lblPG, lblKS3, lblTG}
            For Each lbl As Label In objLabels
                lbl.Visible = False
            Next
            Dim objTextboxes() As TextBox = {txtReports1, txtReports2, txtReports3, txtReports5, txtReports6, txtReports7}
            For Each txt As TextBox In objTextboxes
                txt.Visible = False
            Next
            ' The year comes from Val of the first two characters of the class code. "9A" gives 9
            ' and shows the KS3 box, "11B" gives 11 and shows PG and TG, and "7X" gives 7 and
            ' hides all three.
            Select Case Val(Mid(currentclass, 1, 2))
                Case 9
                    lblSubjectKS3.Visible = True
                    txtSubjectKS3.Visible = True
                    lblSubjectPG.Visible = False
                    txtSubjectPG.Visible = False
                    lblSubjectTG.Visible = False
                    txtSubjectTG.Visible = False
                Case Is >= 10
                    lblSubjectKS3.Visible = False
                    txtSubjectKS3.Visible = False
                    lblSubjectPG.Visible = True
                    txtSubjectPG.Visible = True
                    lblSubjectTG.Visible = True
                    txtSubjectTG.Visible = True
                Case Else
                    lblSubjectKS3.Visible = False
                    txtSubjectKS3.Visible = False
                    lblSubjectPG.Visible = False
                    txtSubjectPG.Visible = False
                    lblSubjectTG.Visible = False
                    txtSubjectTG.Visible = False
            End Select
        Else
            Me.scRepsForms.Panel2Collapsed = True
            Me.scReports.Visible = True
            Dim objLabels() As Label = {lblCAP, lblEffort, lblExam}
            For Each lbl As Label In objLabels
                lbl.Visible = True
            Next
            Dim objTextboxes() As TextBox = {txtReports1, txtReports2, txtReports3}
            For Each txt As TextBox In objTextboxes
                txt.Visible = True
            Next
            ' In this layout the report area is hidden when the class has no students. The year
            ' boxes are only adjusted when there is a student to show.
            If Me.lstStudents.Items.Count > 0 Then
                Me.lstStudents.SelectedIndex = 0
                Me.scReports.Visible = True
                Select Case Val(Mid(currentclass, 1, 2))
                    Case 9
                        lblKS3.Visible = True
                        txtReports5.Visible = True
                        lblTG.Visible = False
                        txtReports6.Visible = False
                        lblPG.Visible = False
                        txtReports7.Visible = False
                    Case Is >= 10
                        lblKS3.Visible = False
                        txtReports5.Visible = False
                        lblTG.Visible = True
                        txtReports6.Visible = True
                        lblPG.Visible = True
                        txtReports7.Visible = True
                    Case Else
                        lblKS3.Visible = False
                        txtReports5.Visible = False
                        lblTG.Visible = False
                        txtReports6.Visible = False
                        lblPG.Visible = False
                        txtReports7.Visible = False
                End Select
            Else
                Me.scReports.Visible = False
            End If

        End If
        ' Selecting the first student raises lstStudents_SelectedIndexChanged, which loads that
        ' student's report.
        If Me.lstStudents.Items.Count > 0 Then
            Me.lstStudents.SelectedIndex = 0
        End If

    End Sub

    ''' <summary>
    ''' Loads everything shown for the selected student. The code is parsed from the trailing
    ''' parentheses in the same way as the class code.
    ''' </summary>
    Private Sub lstStudents_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstStudents.SelectedIndexChanged
        currentstudent = Mid(lstStudents.Text, InStrRev(lstStudents.Text, "(") + 1, Len(Me.lstStudents.Text) - InStrRev(lstStudents.Text, "(") - 1)

        Dim t As DataTable = Database.GetDatabaseTable("Select * from reps where clsscode=" & ToSqLTextOLE(currentclass, "String") & " AND studcode = " & ToSqLTextOLE(currentstudent, "String"), dcSchool)
        ' With no reps row for this student and class, nothing is reloaded and the boxes keep
        ' their previous contents.
        If t.Rows.Count > 0 Then
            ' In the Access SQL, preferredforename + '' stays null when the field is null, and a
            ' null comparison fails. So the preferred forename is used only when it is present and
            ' non-empty.
            PreferName = Database.LookUpInfo("Select iif( preferredforename + '' > ''  , preferredforename , forename  ) from students where studcode = " & ToSqLTextOLE(currentstudent, "String"), 0, 0, dcSchool)
            Me.lblName.Text = PreferName
            FillReport(t)
            FillKAs(currentstudent)
            ' FillHTRs also fills dgvAttendance, but FillAttendance runs after it and refills the
            ' same grid, so FillAttendance's query decides what is shown.
            FillHTRs(currentstudent)
            FillAttendance(currentstudent)
            If Not Me.scRepsForms.Panel2Collapsed Then
                ' Lists the student's other reported classes whose Priority is lower than the
                ' current class's, with their classesid values going into sublist in item order.
                Database.FillListControlwithID(Me.lstSubjects, "Select classesid,subject + ' (' + stffcode +')' from classes inner join reps on classes.clsscode=reps.clsscode where reps.studcode = " & ToSqLTextOLE(currentstudent, "String") & " and  priority < " & Database.LookUpInfo("Select Priority from classes where clsscode =" & ToSqLTextOLE(currentclass, "String"), 0, 0, dcSchool) & " and report=true order by subject", dcSchool, 1, sublist)
                If Me.lstSubjects.Items.Count > 0 Then
                    Me.lstSubjects.SelectedIndex = 0
                End If
            End If
            ' Re-runs the spell check so the new text and the new PreferName are coloured
            ' correctly.
            Call txtReports4_KeyUp(sender, New System.Windows.Forms.KeyEventArgs(Keys.A))

        End If


    End Sub

    ''' <summary>
    ''' Copies the first row of t into the report boxes. The Tag of each txtReportsN names its reps
    ''' column, and boxes with an empty Tag are skipped.
    ''' </summary>
    Private Sub FillReport(ByVal t As DataTable)
        Dim i As Integer
        ' Resets the whole comment box to black Verdana 10 before the new text arrives, so red
        ' marks from the previous student do not carry over.
        Me.txtReports4.SelectAll()
        Me.txtReports4.SelectionFont = New Font("Verdana", 10, FontStyle.Regular)
        Me.txtReports4.SelectionColor = Color.Black
        For i = 1 To 7
            If Me.pnlReports.Controls("txtReports" & i).Tag = "" Then Continue For
            ' Appending "" turns a DBNull field into an empty string instead of failing on
            ' assignment.
            Me.pnlReports.Controls("txtReports" & i).Text = t.Rows(0).Item(Me.pnlReports.Controls("txtReports" & i).Tag) & ""

        Next
        ' A null GTNomination is shown as not nominated.
        If IsDBNull(t.Rows(0).Item("GTNomination")) Then
            Me.chkGT.Checked = False
        Else
            Me.chkGT.Checked = t.Rows(0).Item("GTNomination")
        End If

        ' Setting Checked raises chkGT_CheckedChanged only when the value actually changes, so the
        ' caption is also set here to cover the unchanged case.
        If chkGT.Checked Then
            chkGT.Text = "Nominated for G and T"
        Else
            chkGT.Text = "Click to Nominate for G and T"
        End If
        ' Replaces the preferred name set by the caller with the full name and middle initial.
        Me.lblName.Text = Database.LookUpInfo("select Forename + iif( middlenames > '' ,  ' ' + left(middlenames,1) , ''   ) + ' ' + surname from students where studcode=" & ToSqLTextOLE(t.Rows(0).Item("STUDCODE") & "", "String"), 0, 0, dcSchool)
        ' The photo is shown only when Dir finds the file named in students.photo inside the
        ' pictures folder. The names are compared in upper case, and any mismatch falls back to
        ' blank.gif.
        If StrConv(Dir(ProgramLocation & "\pictures\".Replace("\", IO.Path.DirectorySeparatorChar) & Database.LookUpInfo("select photo from students where studcode=" & ToSqLTextOLE(t.Rows(0).Item("STUDCODE") & "", "String"), 0, 0, dcSchool)), VbStrConv.Uppercase) = StrConv(Database.LookUpInfo("select photo from students where studcode=" & ToSqLTextOLE(t.Rows(0).Item("STUDCODE") & "", "String"), 0, 0, dcSchool) & "", VbStrConv.Uppercase) Then
            Me.imgStudent.ImageLocation = ProgramLocation & "\pictures\".Replace("\", IO.Path.DirectorySeparatorChar) & Database.LookUpInfo("select photo from students where studcode=" & ToSqLTextOLE(t.Rows(0).Item("STUDCODE") & "", "String"), 0, 0, dcSchool)
        Else
            Me.imgStudent.ImageLocation = ProgramLocation & "\pictures\blank.gif".Replace("\", IO.Path.DirectorySeparatorChar)
        End If
    End Sub
    ''' <summary>
    ''' Fills the HTR grid with this student's rows for the current class in round order. It also
    ''' fills an attendance count per category for AM sessions, which FillAttendance replaces when
    ''' called after it.
    ''' </summary>
    Private Sub FillHTRs(ByVal t As String)
        Database.FillTable(Me.dgvHTR, "Select HTRDates.StartDate,PG,CAP,Effort,Comment from HTRs inner join HTRDates on HTRs.DatesID = HTRDates.HTRDatesID where studcode=" & ToSqLTextOLE(t, "String") & " AND CLSSCODE =" & ToSqLTextOLE(currentclass, "String") & " order by HTRDates.HTRRound", dcSchool)
        Database.FillTable(Me.dgvAttendance, "SELECT DISTINCT ClassAttendance.Attendance as Category, Count(TimetableDates.SchoolDate) AS [Count] FROM ClassAttendance INNER JOIN (TimetableDates INNER JOIN ((Reps INNER JOIN Timetable ON Reps.CLSSCODE = Timetable.CLSSCODE) " & _
            "INNER JOIN Classes ON Timetable.CLSSCODE = Classes.CLSSCODE) ON TimetableDates.DAYID = Timetable.DAY) ON (ClassAttendance.Period = Timetable.PERIOD) AND (ClassAttendance.AttDate = TimetableDates.SchoolDate) AND (ClassAttendance.STUDCODE = Reps.STUDCODE)" & _
            " WHERE(((Reps.STUDCODE) = " & ToSqLTextOLE(t, "String") & ") And ((Timetable.CLSSCODE) = " & ToSqLTextOLE(currentclass, "String") & ") And ((TimetableDates.Sessions) = 'AM')) GROUP BY ClassAttendance.Attendance", dcSchool)


    End Sub


    ''' <summary>
    ''' Shows the student's key-assessment levels for the current class's subject. The class subject
    ''' is matched to KAD rows through Subjects.KASubject, only non-empty levels are kept, and rows
    ''' are ordered by year and index.
    ''' </summary>
    Private Sub FillKAs(ByVal t As String)
        Database.FillTable(Me.dgvKAs, " SELECT KAD.Year, KAD.Description, KA.KALevel FROM " & _
        " (KAD INNER JOIN " & _
        "               KA ON KAD.KADID = KA.KADID ) INNER JOIN " & _
        "               Subjects ON KAD.Subject = Subjects.KASubject " & _
        "WHERE (KA.STUDCODE = " & _
        ToSqLTextOLE(t, "String") & ") AND (Subjects.Subject = " & ToSqLTextOLE(Database.LookUpInfo("Select Subject from classes where clsscode =" & ToSqLTextOLE(currentclass, "String"), 0, 0, dcSchool) & "", "String") & ") AND (KA.KALevel >'') ORDER BY KAD.Year, KAD.KAIndex", dcSchool)

    End Sub

    ''' <summary>
    ''' The collapsed subjects panel marks a single-class layout, which shows class-lesson
    ''' attendance counts for this class in AM sessions. Otherwise the student's whole-school
    ''' Attendance rows are counted per code, matched to TimetableDates on date and session name.
    ''' </summary>
    Private Sub FillAttendance(ByVal t As String)

        If Me.scRepsForms.Panel2Collapsed Then
            Database.FillTable(Me.dgvAttendance, "SELECT      ClassAttendance.Attendance,COUNT (ClassAttendance.ClassAttendanceID) AS Total " & _
            "FROM         ClassAttendance INNER JOIN ((Reps INNER JOIN Timetable ON Reps.CLSSCODE = Timetable.CLSSCODE) INNER JOIN TimetableDates ON Timetable.DAY = TimetableDates.DAYID) ON ClassAttendance.STUDCODE = Reps.STUDCODE " & _
            "AND ClassAttendance.AttDate = TimetableDates.SchoolDate And ClassAttendance.Period = Timetable.PERIOd where ClassAttendance.studcode=" & ToSqLTextOLE(currentstudent, "String") & " and reps.CLSSCODE=" & ToSqLTextOLE(currentclass, "String") & " and TimetableDates.Sessions='AM' GROUP BY ClassAttendance.STUDCODE, ClassAttendance.Attendance,  reps.clsscode", dcSchool)

        Else
            ' Groups by student and code, then HAVING keeps only the current student's groups.
            Database.FillTable(Me.dgvAttendance, "SELECT      Attendance.Attendance as Code, COUNT(TimetableDates.SchoolDate) AS [No] " & _
            "FROM         TimetableDates INNER JOIN Attendance ON TimetableDates.SchoolDate = Attendance.AttDate AND " & _
                  "TimetableDates.Sessions = Attendance.Sessionname GROUP BY Attendance.STUDCODE, Attendance.Attendance " & _
                  "HAVING      (Attendance.STUDCODE = " & ToSqLTextOLE(currentstudent, "String") & ")", dcSchool)
        End If
    End Sub


    ''' <summary>
    ''' F2 inserts the preferred name at the caret. F3 asks for a statement number and inserts that
    ''' statement with its placeholders replaced.
    ''' </summary>
    Private Sub txtReports4_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtReports4.KeyDown
        Select Case e.KeyCode
            Case Keys.F2
                txtReports4.SelectedText = PreferName & ""
            Case Keys.F3
                If lstStatements.Items.Count > 0 Then
                    ' The prompt shows the valid range: with five statements it reads "(0 to 4)",
                    ' and with one it reads "(0)".
                    Dim x As String = InputBox("Enter number of statement to insert " & IIf(lstStatements.Items.Count > 1, "(0 to " & lstStatements.Items.Count - 1 & ")", "(0)"), "Statement autofill")
                    ' A cancelled or empty prompt inserts nothing. Val of non-numeric text is 0,
                    ' so such input inserts statement 0.
                    If x > "" Then
                        If Val(x) >= 0 Then
                            Dim y As Integer = Val(x)
                            If y >= 0 And y <= lstStatements.Items.Count - 1 Then
                                txtReports4.Focus()

                                ' Selecting the item also raises
                                ' lstStatements_SelectedIndexChanged, which updates
                                ' currentstatement.
                                lstStatements.SelectedIndex = y
                                ' Drops the "NN: " prefix. For "03: Good work" the colon is at 3,
                                ' so Mid from 5 gives "Good work".
                                txtReports4.SelectedText = CodeReplace(Mid(lstStatements.Items(y).ToString, InStr(Me.lstStatements.SelectedItem.ToString, ":") + 2)) & ""


                            End If
                        End If
                    End If
                End If
        End Select


    End Sub

    ''' <summary>
    ''' Replaces FFF with PreferName and NNN with the student's surname read from the database.
    ''' Replace changes every occurrence at once, so each While normally runs a single pass. Example
    ''' with Sam Lee: "FFF worked hard; FFF NNN" becomes "Sam worked hard; Sam Lee".
    ''' </summary>
    Private Function CodeReplace(ByVal x As String) As String
        Dim s As String
        For Each s In {"FFF", "NNN"}
            While x.Contains(s)
                Select Case s
                    Case "FFF"
                        x = x.Replace(s, PreferName)
                    Case "NNN"
                        x = x.Replace(s, Database.LookUpInfo("Select surname from students where studcode=" & Database.ToSqLTextOLE(currentstudent, "String"), 0, 0, dcSchool))
                End Select
            End While
        Next
        Return x
    End Function

    ''' <summary>
    ''' One save handler for all seven report boxes. The sender's Tag is the reps column, placed in
    ''' brackets in the UPDATE, and the value and keys are passed as parameters. On an error the
    ''' message is shown and the student is reloaded, so the boxes show what is stored.
    ''' </summary>
    Private Sub txtReports1_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtReports1.Validated, txtReports6.Validated, txtReports3.Validated, _
        txtReports2.Validated, txtReports7.Validated, txtReports5.Validated, txtReports4.Validated
        Dim MyCommand As OleDbCommand = New OleDbCommand

        MyCommand.CommandType = CommandType.Text
        MyCommand.Connection = dcSchool
        ' OleDb parameters are positional, so the three AddWithValue calls must stay in the order
        ' of the ? marks. The @ names are not used for matching.
        MyCommand.CommandText = "UPDATE reps SET [" & sender.tag & "] = ? WHERE studcode = ? AND clsscode = ?"
        MyCommand.Parameters.AddWithValue("@value", CStr(sender.text))
        ' A current code that is Nothing is sent as an empty string.
        MyCommand.Parameters.AddWithValue("@studcode", If(currentstudent, ""))
        MyCommand.Parameters.AddWithValue("@clsscode", If(currentclass, ""))
        Try
            MyCommand.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message)
            lstStudents_SelectedIndexChanged(sender, e)
        End Try
    End Sub

    ''' <summary>
    ''' Maps the selected position to its category ID, then lists that category's statements as "NN:
    ''' text". format(orderno,'00') gives "03: ..." for orderno 3, and Val, the ": " split and the
    ''' reorder buttons all read that prefix.
    ''' </summary>
    Private Sub cmbBanks_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbBanks.SelectedIndexChanged
        currentbank = banklist(Me.cmbBanks.SelectedIndex)
        Database.FillListControlwithID(Me.lstStatements, "Select statementsID, format(orderno,'00') + ': ' + statement from statements where categoryid = " & currentbank & " order by orderno", dcSchool, 1, statementlist)

        If Me.lstStatements.Items.Count > 0 Then
        End If
    End Sub

    ''' <summary>
    ''' Copies the comment's RTF to the hidden txtSpellcheck and colours each space-separated word
    ''' there. A word is black when it is known or is the student's name, and red otherwise. The RTF
    ''' is then copied back and the caret and selection are restored. i is the 1-based position
    ''' where the next search in the hidden box starts.
    ''' </summary>
    Private Sub txtReports4_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtReports4.KeyUp
        Dim position, selectionlength As Integer
        ' Line feeds become spaces so words at line ends split apart. The one-for-one swap keeps
        ' positions in temptext aligned with the box.
        Dim temptext As String = txtReports4.Text.Replace(vbLf, " ")
        Dim w As Array = temptext.Split(New Char() {" "c})
        Dim i As Integer = 1
        Dim x As String
        Me.txtSpellcheck.Rtf = Me.txtReports4.Rtf
        With txtReports4
            position = .SelectionStart
            selectionlength = .SelectionLength
            .ForeColor = Color.Black
            With txtSpellcheck
                For Each x In w
                    If x > "" Then
                        ' The name is accepted in three forms, case-insensitively: "Sam", "Sam's"
                        ' and "Sam'".
                        If spellcheckfunctions.SpellCheck(x) Or StrConv(x, VbStrConv.Uppercase) = StrConv(PreferName, VbStrConv.Uppercase) Or StrConv(x, VbStrConv.Uppercase) = StrConv(PreferName + "'s", VbStrConv.Uppercase) Or StrConv(x, VbStrConv.Uppercase) = StrConv(PreferName + "'", VbStrConv.Uppercase) Then
                            If InStr(i, .Text, x) > 0 Then
                                .SelectionStart = InStr(i, .Text, x) - 1
                                ' One extra character, normally the following space, is blackened
                                ' too, clearing red left there by an earlier edit.
                                .SelectionLength = x.Length + 1
                                .SelectionColor = Color.Black
                                ' For a known word, the search start moves on by the word's length
                                ' from its old value, not from where the word was found.
                                i = i + x.Length
                            Else
                                i = i + 1
                            End If
                        Else
                            If InStr(i, .Text, x) > 0 Then
                                .SelectionStart = InStr(i, .Text, x) - 1
                                .SelectionLength = x.Length
                                .SelectionColor = Color.Red
                                i = .SelectionStart + x.Length + 1
                            Else
                                i = i + 1
                            End If
                        End If
                    End If
                Next
            End With
            txtReports4.SuspendLayout()
            ' The coloured RTF is copied back. If the round trip leaves the box longer than the
            ' original text, the surplus at the end is deleted.
            .Rtf = txtSpellcheck.Rtf
            If .TextLength > temptext.Length Then .Select(temptext.Length, .TextLength - temptext.Length) : .SelectedText = ""
            ' The user's caret and selection are restored, and the selection colour is set to
            ' black so new typing starts black.
            .SelectionStart = position
            .SelectionLength = selectionlength
            .SelectionColor = Color.Black
        End With


        ' Turns Timer1 on. Its Tick refreshes the suggestions for the word at the caret once and
        ' then switches the timer off.
        If Me.Timer1.Enabled = False Then
            Me.Timer1.Enabled = True
        Else
            Me.Timer1.Start()
        End If
        Me.txtReports4.ResumeLayout(True)
    End Sub


    ''' <summary>
    ''' Shows the word at the caret in quotes and fills the suggestion list, but only when the word
    ''' is neither a form of the student's name nor a correctly spelt word.
    ''' </summary>
    Private Sub txtReports4_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtReports4.MouseClick
        Dim w As String
        ' SelectionStart is 0-based, so adding 1 gives the 1-based Mid position of the character
        ' after the caret.
        w = FindCurrentWord(txtReports4.SelectionStart + 1)
        Me.TextBox1.Text = "'" & w & "'"

        Me.lstSpell.Items.Clear()
        If UCase(w) = UCase(PreferName) Or UCase(w) = UCase(PreferName + "'s") Or UCase(w) = UCase(PreferName + "'") Then Exit Sub
        If spellcheckfunctions.SpellCheck(w) = True Then Exit Sub
        LookUpAlternatives(w)


    End Sub
    ''' <summary>
    ''' Scans forward from i to the first closing bracket, quote, punctuation, space or line break,
    ''' and backward to the first opening bracket, quote, space or line break. It returns the
    ''' characters between. In "He is good." with the caret before g, i is 7, the forward scan stops
    ''' at the "." at 11 (j = 10), the backward scan stops at the space at 6 (k = 7), and the result
    ''' is "good".
    ''' </summary>
    Private Function FindCurrentWord(ByVal i As Integer) As String
        Dim j, k As Integer
        Try
            For j = i To txtReports4.Text.Length
                If InStr("]})'"".;:,?! " & vbCrLf, Mid(Me.txtReports4.Text, j, 1)) > 0 Then Exit For
            Next
            ' If the forward loop runs off the end, j is Length + 1, so the subtraction leaves the
            ' last character.
            j = j - 1
            For k = i To 1 Step -1
                If InStr("([{'"" " & vbCrLf, Mid(txtReports4.Text, k, 1)) > 0 Then Exit For
            Next
            k = k + 1
            ' When the caret sits between two delimiters, the end lands before the start and the
            ' result is an empty word.
            If j < k Then FindCurrentWord = "" : Exit Function
            FindCurrentWord = Mid(txtReports4.Text, k, j - k + 1)
        Catch ex As Exception
            FindCurrentWord = ""
        End Try

    End Function
    ''' <summary>
    ''' Uses the same scans as FindCurrentWord but returns the 1-based last and first positions as
    ''' {end, start}, or {0, 0} when there is no word. For the "He is good." example it returns {10,
    ''' 7}.
    ''' </summary>
    Private Function FindCurrentWordEdges(ByVal i As Integer) As Array
        Dim j, k As Integer
        For j = i To txtReports4.Text.Length Step 1
            If InStr("]})'"".;:,?! " & vbCrLf, Mid(Me.txtReports4.Text, j, 1)) > 0 Then Exit For
        Next
        j = j - 1
        For k = i To 1 Step -1
            If InStr("([{'"" " & vbCrLf, Mid(txtReports4.Text, k, 1)) > 0 Then Exit For
        Next
        k = k + 1
        If j < k Then
            Dim y(1) As Integer
            y(0) = 0
            y(1) = 0
            Return y
        End If
        Dim r(1) As Integer
        r(0) = j
        r(1) = k
        Return r
    End Function
    ''' <summary>
    ''' Fills lstSpell with the dictionary's suggestions, skipping entries that are Nothing in the
    ''' returned array.
    ''' </summary>
    Private Sub LookUpAlternatives(ByVal w As String)
        Dim x As String()
        x = spellcheckfunctions.Suggest(w)
        Me.lstSpell.Items.Clear()
        For Each s As String In x
            If Not s Is Nothing Then Me.lstSpell.Items.Add(s)
        Next
    End Sub
    Private Sub SplitIntoWords(ByVal temptext As String, ByVal t As RichTextBox)
    End Sub

    ''' <summary>
    ''' Replaces the word at the caret with the suggestion that was double-clicked.
    ''' </summary>
    Private Sub lstSpell_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstSpell.MouseDoubleClick
        Dim l, p As Integer
        Dim r As Integer()
        l = txtReports4.SelectionLength
        p = txtReports4.SelectionStart
        ' p is 0-based and the scan counts from 1, so p + 1 starts it at the character after the
        ' caret, as in the click handler.
        r = FindCurrentWordEdges(p + 1)
        ' {0, 0} means the caret is not on a word, so there is nothing to replace.
        If r(0) = 0 And r(1) = 0 Then
            Exit Sub
        End If


        With Me.lstSpell
            If .Items.Count > 0 Then
                ' The text is rebuilt as the part before the word, the suggestion, and the part
                ' after it. For "He is goood." with edges {11, 7} it gives "He is " + "good" +
                ' ".". Assigning Text drops the colouring, which the KeyUp call below restores.
                txtReports4.Text = Mid(txtReports4.Text, 1, r(1) - 1) & .Text & Mid(txtReports4.Text, r(0) + 1)
                txtReports4.SelectionLength = 0
                txtReports4.SelectionStart = p
                txtReports4.Focus()
                Call txtReports4_KeyUp(sender, New System.Windows.Forms.KeyEventArgs(Keys.A))
            End If
        End With


    End Sub

    ''' <summary>
    ''' Doubles single quotes for use inside a quoted SQL literal, so "pupil's" becomes "pupil''s".
    ''' It is used by the subject save handler.
    ''' </summary>
    Private Function ConvertText(ByVal t As String)
        Return Replace(t, "'", "''")
    End Function


    ''' <summary>
    ''' Runs after the Activated setup. If that setup set CloseFlag, the form closes here.
    ''' </summary>
    Private Sub frmStudentReports_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        If CloseFlag Then Me.Close()
    End Sub

    ''' <summary>
    ''' Inserts the selected statement at the caret. The text is read from the database by
    ''' currentstatement rather than from the list entry, so it carries no "NN: " prefix.
    ''' </summary>
    Private Sub lstStatements_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstStatements.MouseDoubleClick
        txtReports4.Focus()
        Dim s As String = Database.LookUpInfo("Select statement from statements where statementsid = " & currentstatement, 0, 0, dcSchool) & ""
        s = CodeReplace(s)
        txtReports4.SelectedText = s
    End Sub

    ''' <summary>
    ''' Shared handler for adding, editing and deleting statements. It first settles the category
    ''' name: with no current category only Add continues, asking for a new category and creating it
    ''' if needed. The name is then turned into a category ID, the action runs, and the statement
    ''' list is reloaded.
    ''' </summary>
    Private Sub butAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butEdit.Click, butDelete.Click, butAdd.Click
        Dim index As Integer
        Dim BANKNAME As String
        If currentbank = 0 Then
            If sender.name = "butAdd" Then
                BANKNAME = InputBox("Enter your new Statement Category", "Category", "[Enter Category Name]")
                ' A category of that name already belonging to the user is selected by its text
                ' instead of being created again.
                If FindRecords("Select * from statementcategory where stffcode = " & Database.ToSqLTextOLE(stffcode, "String") & "AND statementcategory=" & ToSqLTextOLE(BANKNAME, "String"), dcSchool) > 0 Then
                    Me.cmbBanks.Text = BANKNAME
                Else
                    ' A cancelled prompt, or the untouched placeholder, aborts before anything is
                    ' inserted.
                    If BANKNAME = "[Enter Category Name]" Or BANKNAME = "" Then Exit Sub
                    Database.ExecuteQuery("Insert into  statementcategory ( stffcode,statementcategory) " & _
                                         "VALUES ( " & ToSqLTextOLE(stffcode, "String") & "," & ToSqLTextOLE(BANKNAME, "String") & ")", dcSchool, False)

                End If
            Else
                Exit Sub
            End If
        Else
            BANKNAME = cmbBanks.Text

        End If
        index = Database.LookUpInfo("Select Statementcategoryid from Statementcategory where stffcode= " & ToSqLTextOLE(stffcode, "String") & " AND Statementcategory = " & ToSqLTextOLE(BANKNAME, "String"), 0, 0, dcSchool)

        Select Case CType(sender, Button).Name
            Case "butAdd"
                Dim statement As String = InputBox("Enter your new statement", "Statements", "[Enter Statement]")
                If statement = "" Or statement = "[Enter Statement]" Then Exit Select
                ' Renumbers the category's statements to 0 through n-1 in their current order, so
                ' the new statement's orderno equals the count and it lands last. Ordernos 0, 2
                ' and 5 become 0, 1 and 2, and the new one gets 3.
                Dim dt As DataTable = Database.GetDatabaseTable("select * from statements where categoryID = " & Database.ToSqLTextOLE(index, "integer") & "  order by orderno", dcSchool)
                If dt.Rows.Count > 0 Then
                    For i As Integer = 0 To dt.Rows.Count - 1
                        If dt.Rows(i).Item("orderno") <> i Then
                            Database.ExecuteQuery("update statements set orderno = " & Database.ToSqLTextOLE(i, "Number") & " WHERE statementsid = " & Database.ToSqLTextOLE(dt.Rows(i).Item("statementsID"), "Number"), dcSchool, False)

                        End If
                    Next
                End If

                Database.ExecuteQuery("Insert into statements (categoryID,statement,stffcode,orderno) vALUES(" & _
                                      ToSqLTextOLE(index, "Integer") & "," & ToSqLTextOLE(statement, "String") & "," & _
                                      ToSqLTextOLE(stffcode, "String") & "," & ToSqLTextOLE(dt.Rows.Count, "Number") & ")", dcSchool, True)
            Case "butEdit"
                If Me.lstStatements.SelectedIndex = -1 Then Exit Sub
                ' Val reads the "NN" prefix, so "03: text" gives orderno 3. Edit and delete find
                ' the row by category, staff code and orderno.
                Dim y As Integer = Val(Me.lstStatements.Text)


                ' The prompt is pre-filled with the text after the first space, so "03: Good"
                ' offers "Good".
                Dim x As String = InputBox("Edit your statement and press OK to save", "Statements", Mid(Me.lstStatements.Text, InStr(Me.lstStatements.Text, " ") + 1))
                ' A cancelled or emptied prompt leaves the statement as it was.
                If x = "" Then
                    Exit Select
                Else
                    Database.ExecuteQuery("Update statements  set statement =" & ToSqLTextOLE(x, "String") & " where categoryID=" & ToSqLTextOLE(index, "Integer") & " AND stffcode = " & ToSqLTextOLE(stffcode, "String") & " and orderno = " & ToSqLTextOLE(y, "Number"), dcSchool, True)
                End If
            Case "butDelete"
                If Me.lstStatements.SelectedIndex = -1 Then Exit Sub
                Dim y As Integer = Val(Me.lstStatements.Text)
                ' DefaultButton2 makes No the default answer for this deletion.
                Dim response As MsgBoxResult = MsgBox("Are you sure you wish to remove this statement: " & vbCrLf & Mid(Me.lstStatements.Text, InStr(Me.lstStatements.Text, " ") + 1), MsgBoxStyle.Critical + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo)
                If response = MsgBoxResult.Yes Then

                    Database.ExecuteQuery("Delete from statements  where categoryID=" & ToSqLTextOLE(currentbank, "integer") & " AND stffcode = " & ToSqLTextOLE(stffcode, "String") & " and orderno = " & ToSqLTextOLE(y, "Number"), dcSchool, True)
                End If

        End Select
        ' The combo is set back to the category and the reload is called directly, so the
        ' statements refresh even when the selection does not change.
        cmbBanks.Text = BANKNAME
        Call cmbBanks_SelectedIndexChanged(sender, e)
    End Sub

    ''' <summary>
    ''' A right-click opens the spelling menu only when the selection colour at the caret is red,
    ''' the colour the KeyUp pass gives unknown words.
    ''' </summary>
    Private Sub txtReports4_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtReports4.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            If Me.txtReports4.SelectionColor.ToArgb = Color.Red.ToArgb Then mnuSpell.Show()
        End If
    End Sub
    ''' <summary>
    ''' Adds the caret word to the in-memory dictionary and appends it in lower case to
    ''' dictionary3.txt in the working folder. It then re-sorts the array and recolours the box.
    ''' </summary>
    Private Sub miAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miAdd.Click
        ' Adds 1 to the 0-based SelectionStart, as the click handler does.
        currentword = FindCurrentWord(Me.txtReports4.SelectionStart + 1)
        If currentword > "" And Not spellcheckfunctions.SpellCheck(currentword) Then
            ' ReDim to the old Length adds one slot. With 1000 words the indices become 0 to 1000,
            ' and the new word goes at 1000.
            ReDim Preserve frmMenu.strDictArray((frmMenu.strDictArray.Length))
            frmMenu.strDictArray(frmMenu.strDictArray.Length - 1) = StrConv(currentword, VbStrConv.Lowercase)
            ' Opening with append set to True adds the word to the end of the file rather than
            ' overwriting it.
            Dim myfile As New StreamWriter(".\dictionary3.txt".Replace("\", IO.Path.DirectorySeparatorChar), True)
            myfile.Write(StrConv(currentword, VbStrConv.Lowercase) & vbCrLf)
            myfile.Close()
            ' The word was added at the end, so the array is sorted again to keep it in order.
            Array.Sort(frmMenu.strDictArray)
            Call txtReports4_KeyUp(sender, New System.Windows.Forms.KeyEventArgs(Keys.A))

        End If
    End Sub

    ''' <summary>
    ''' Runs the click handler with a synthetic left click to refresh the word and suggestions at
    ''' the caret, then switches itself off so it fires once each time KeyUp turns it on.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Call txtReports4_MouseClick(sender, New System.Windows.Forms.MouseEventArgs(Windows.Forms.MouseButtons.Left, 1, 0, 0, 0))
        Timer1.Enabled = False
    End Sub

    ''' <summary>
    ''' Creates a new category for the user unless they already have one with that name, then
    ''' selects it. The combo and banklist are reloaded together so their indices stay in step.
    ''' </summary>
    Private Sub butCategoryAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butCategoryAdd.Click
        Dim BANKNAME As String
        BANKNAME = InputBox("Enter your new Statement Category", "Category", "[Enter Category Name]")
        If BANKNAME = "[Enter Category Name]" Or BANKNAME = "" Then Exit Sub
        If Database.LookUpInfo("Select * from StatementCategory Where stffcode= " & Database.ToSqLTextOLE(stffcode, "String") & " AND StatementCategory = " & Database.ToSqLTextOLE(BANKNAME, "String"), 0, 0, dcSchool) > 0 Then
            MsgBox("You already have that category")
        Else
            Database.ExecuteQuery("Insert into statementcategory (statementcategory,stffcode) Values(" & Database.ToSqLTextOLE(BANKNAME, "String") & "," & Database.ToSqLTextOLE(stffcode, "String") & ")", dcSchool, False)
            Database.FillListControlwithID(Me.cmbBanks, "Select distinct statementcategoryid, statementcategory from statementcategory where stffcode=" & ToSqLTextOLE(stffcode, "String") & " order by statementcategory", dcSchool, 1, banklist)
            cmbBanks.Enabled = True
            Me.lstStatements.Visible = True
            Me.butCategoryRemove.Enabled = True
            Me.butCategoryEdit.Enabled = True
        End If
        ' Selects the category by its text and takes its ID from banklist at the same position.
        Me.cmbBanks.Text = BANKNAME
        currentbank = banklist(cmbBanks.Items.IndexOf(BANKNAME))
    End Sub

    ''' <summary>
    ''' Keeps currentstatement in step with the selected row through statementlist.
    ''' </summary>
    Private Sub lstStatements_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstStatements.SelectedIndexChanged
        currentstatement = statementlist(Me.lstStatements.SelectedIndex)

    End Sub

    ''' <summary>
    ''' The ID and position are captured before the confirmation, because the reload afterwards
    ''' changes both.
    ''' </summary>
    Private Sub butCategoryRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butCategoryRemove.Click
        Dim oldCategory As Integer = currentbank
        Dim index As Integer = Me.cmbBanks.SelectedIndex
        Dim response As MsgBoxResult = MsgBox("Are you sure you wish to delete the category " & Me.cmbBanks.Text & vbCrLf & "(this will remove all statements in this category)", vbYesNo + vbDefaultButton2 + vbCritical, "Delete Category")

        ' Statements are deleted before their category. After the reload
        ' the same position is selected, or the last one if the list got shorter: removing the
        ' fifth of five selects the new fourth.
        If response = MsgBoxResult.Yes Then
            Database.ExecuteQuery("Delete from statements where categoryid = " & oldCategory, dcSchool, False)
            Database.ExecuteQuery("Delete from statementcategory where statementcategoryid = " & oldCategory, dcSchool, False)
            Database.FillListControlwithID(Me.cmbBanks, "Select distinct statementcategoryid, statementcategory from statementcategory where stffcode=" & ToSqLTextOLE(stffcode, "String") & " order by statementcategory", dcSchool, 1, banklist)
            If cmbBanks.Items.Count > 0 Then
                If cmbBanks.Items.Count > index Then
                    ' Setting SelectedIndex raises cmbBanks_SelectedIndexChanged, which updates
                    ' currentbank and loads that category's statements.
                    cmbBanks.SelectedIndex = index
                Else
                    cmbBanks.SelectedIndex = cmbBanks.Items.Count - 1
                End If
                cmbBanks.Enabled = True
                Me.lstStatements.Visible = True
                Me.butCategoryRemove.Enabled = True
                Me.butCategoryEdit.Enabled = True

            Else
                ' With no categories left, the statement controls are disabled as on first load.
                cmbBanks.Enabled = False
                Me.lstStatements.Visible = False
                Me.butCategoryRemove.Enabled = False
                Me.butCategoryEdit.Enabled = False
            End If
        End If

    End Sub


    ''' <summary>
    ''' Renames the current category unless the name is unchanged, empty or already used by the
    ''' user.
    ''' </summary>
    Private Sub butCategoryEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butCategoryEdit.Click
        Dim oldcategory As Integer = currentbank
        Dim BANKNAME As String = InputBox("Edit your Statement Category", "Category", Me.cmbBanks.Text)
        If BANKNAME = cmbBanks.Text Then Exit Sub
        If BANKNAME = "" Then Exit Sub

        If Database.LookUpInfo("Select * from StatementCategory Where stffcode= " & Database.ToSqLTextOLE(stffcode, "String") & " AND StatementCategory = " & Database.ToSqLTextOLE(BANKNAME, "String"), 0, 0, dcSchool) > 0 Then
            MsgBox("You already have that category")
            Exit Sub

        Else

            ' Single quotes in the name are doubled before ToSqLTextOLE builds the literal. The
            ' row is found by its ID, not its old name.
            Database.ExecuteQuery("Update StatementCategory set statementcategory = " & Database.ToSqLTextOLE(Replace(BANKNAME, "'", "''"), "String") & " Where statementcategoryid= " & oldcategory, dcSchool, False)
            ' The combo item is renamed in place rather than reloaded, so banklist and the item
            ' positions stay aligned.
            Me.cmbBanks.Items.Item(Me.cmbBanks.SelectedIndex) = BANKNAME
            Me.cmbBanks.Text = BANKNAME
        End If
    End Sub

    Private Sub imgStudent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imgStudent.Click

    End Sub

    ''' <summary>
    ''' Shared by both Hide/Show boxes. When neither is checked the lower report panel is collapsed.
    ''' Otherwise it is shown, with each half collapsed when its box is unchecked: statements
    ''' checked and reviews unchecked shows only the statements half. The clicked box's caption then
    ''' swaps between "Hide" and "Show".
    ''' </summary>
    Private Sub chkHideStatements_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkHideStatements.CheckedChanged, chkHideReviews.CheckedChanged
        If chkHideStatements.Checked = False And chkHideReviews.Checked = False Then
            scReports.Panel2Collapsed = True


        Else
            Me.SplitContainer2.Panel1Collapsed = Not Me.chkHideStatements.Checked
            Me.SplitContainer2.Panel2Collapsed = Not Me.chkHideReviews.Checked
            scReports.Panel2Collapsed = False
        End If
        If sender.Text.Contains("Hide") Then
            sender.Text = sender.Text.Replace("Hide", "Show")
        Else
            sender.Text = sender.Text.Replace("Show", "Hide")
        End If

    End Sub

    Private Sub vsStatements_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs)

    End Sub

    Private Sub vsStatements_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Moves the selected statement up one place. The first row cannot move up.
    ''' </summary>
    Private Sub butUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butUp.Click

        If Me.lstStatements.SelectedIndex > 0 Then
            Dim Y As Integer = Me.lstStatements.SelectedIndex
            Dim thisno As Integer = Val(Me.lstStatements.Items(Y).ToString)
            Dim otherno As Integer = Val(Me.lstStatements.Items(Y - 1).ToString)
            ' Swaps the selected statement with the one above. The selected row is parked at
            ' orderno 255 first, because otherwise the second update would also catch the row just
            ' moved. For ordernos 3 and 2: 3 becomes 255, 2 becomes 3, then 255 becomes 2. The
            ' ordernos are read from the "NN: " prefix of the two items, so gaps in orderno do no
            ' harm; this relies on no statement really having orderno 255.
            Database.ExecuteQuery("Update statements set orderno =255 where orderno = " & thisno & " AND categoryid= " & currentbank, dcSchool, False)
            Database.ExecuteQuery("Update statements set orderno =" & thisno & "  where orderno = " & otherno & " AND categoryid= " & currentbank, dcSchool, False)
            Database.ExecuteQuery("Update statements set orderno =" & otherno & " where orderno = 255 AND categoryid= " & currentbank, dcSchool, False)


            ' The statements are reloaded and the moved statement, now one row higher, is
            ' reselected.
            Call cmbBanks_SelectedIndexChanged(sender, e)
            Me.lstStatements.SelectedIndex = Y - 1
        End If

    End Sub

    ''' <summary>
    ''' Moves the selected statement down one place, only when a row is selected and it is not the
    ''' last.
    ''' </summary>
    Private Sub butDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butDown.Click
        If Me.lstStatements.SelectedIndex >= 0 AndAlso Me.lstStatements.SelectedIndex < Me.lstStatements.Items.Count - 1 Then
            Dim Y As Integer = Me.lstStatements.SelectedIndex
            Dim thisno As Integer = Val(Me.lstStatements.Items(Y).ToString)
            Dim otherno As Integer = Val(Me.lstStatements.Items(Y + 1).ToString)
            ' Same three-step swap as butUp_Click, with the row below. For ordernos 3 and 4: 3
            ' becomes 255, 4 becomes 3, then 255 becomes 4.
            Database.ExecuteQuery("Update statements set orderno =255 where orderno = " & thisno & " AND categoryid= " & currentbank, dcSchool, False)
            Database.ExecuteQuery("Update statements set orderno =" & thisno & "  where orderno = " & otherno & " AND categoryid= " & currentbank, dcSchool, False)
            Database.ExecuteQuery("Update statements set orderno =" & otherno & " where orderno = 255 AND categoryid= " & currentbank, dcSchool, False)


            ' The statements are reloaded and the moved statement, now one row lower, is
            ' reselected.
            Call cmbBanks_SelectedIndexChanged(sender, e)
            Me.lstStatements.SelectedIndex = Y + 1
        End If

    End Sub

    ''' <summary>
    ''' Finds the chosen subject's class code from its classesid in sublist. It then shows that
    ''' class's attendance counts (non-empty codes, AM sessions) and loads the student's reps row
    ''' for that class into the subject boxes.
    ''' </summary>
    Private Sub lstSubjects_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstSubjects.SelectedIndexChanged
        Database.FillTable(Me.dgvSubjectAttendance, "SELECT      ClassAttendance.Attendance as Att,COUNT (ClassAttendance.ClassAttendanceID) AS Total " & _
            "FROM        ( ClassAttendance INNER JOIN ((Reps INNER JOIN Timetable ON Reps.CLSSCODE = Timetable.CLSSCODE) INNER JOIN TimetableDates ON Timetable.DAY = TimetableDates.DAYID) ON ClassAttendance.STUDCODE = Reps.STUDCODE " & _
            "AND ClassAttendance.AttDate = TimetableDates.SchoolDate And ClassAttendance.Period = Timetable.PERIOd) where ClassAttendance.studcode=" & Database.ToSqLTextOLE(currentstudent, "String") & " and reps.CLSSCODE=" & ToSqLTextOLE(Database.LookUpInfo("Select clsscode from classes where classesid = " & Me.sublist(Me.lstSubjects.SelectedIndex), 0, 0, dcSchool), "String") & "" & " and (ClassAttendance.Attendance)>'' and TimetableDates.Sessions='AM' GROUP BY ClassAttendance.STUDCODE, ClassAttendance.Attendance,  reps.clsscode", dcSchool)

        Dim t As DataTable = GetDatabaseTable("SELECT  reps.* from reps where studcode=" & Database.ToSqLTextOLE(currentstudent, "String") & " and reps.CLSSCODE=" & ToSqLTextOLE(Database.LookUpInfo("Select clsscode from classes where classesid = " & Me.sublist(Me.lstSubjects.SelectedIndex), 0, 0, dcSchool), "String") & "", dcSchool)
        If t.Rows.Count > 0 Then
            Dim txt As TextBox
            Dim objtextboxes As TextBox() = {txtSubjectCAP, txtSubjectEff, txtSubjectExam, txtSubjectKS3, txtSubjectPG, txtSubjectTG}
            For Each txt In objtextboxes
                ' Each subject box's Tag names its reps column, and appending "" turns nulls into
                ' empty text.
                txt.Text = t.Rows(0).Item(txt.Tag) & ""
            Next
            rtbSubjectComment.Text = t.Rows(0).Item(rtbSubjectComment.Tag) & ""

        End If

    End Sub



    ''' <summary>
    ''' Builds the pasted text by hand: the part before the selection, the clipboard text, then the
    ''' part after it. With "abcdef", the selection at 2 with length 2 and "XY" on the clipboard,
    ''' the result is "abXYef" and the caret goes to 4. The box is saved at once through the shared
    ''' Validated handler.
    ''' </summary>
    Private Sub mnuPaste_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPaste.Click
        Dim l As Integer = txtReports4.SelectionStart + Clipboard.GetText.Length
        txtReports4.Text = Mid(txtReports4.Text, 1, txtReports4.SelectionStart) & Clipboard.GetText & Mid(txtReports4.Text, txtReports4.SelectionStart + txtReports4.SelectionLength + 1)
        Call txtReports1_Validated(txtReports4, e)
        Me.txtReports4.SelectionStart = l

    End Sub

    ''' <summary>
    ''' Copies the selection to the clipboard and rebuilds the text without it, keeping the caret
    ''' where the cut began. Nothing is saved here; the change is stored when the box is next
    ''' validated.
    ''' </summary>
    Private Sub mnuCut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuCut.Click
        Dim l As Integer = txtReports4.SelectionStart
        Clipboard.SetText(txtReports4.SelectedText)
        txtReports4.Text = Mid(txtReports4.Text, 1, txtReports4.SelectionStart) & Mid(txtReports4.Text, txtReports4.SelectionStart + txtReports4.SelectionLength + 1)
        Me.txtReports4.SelectionStart = l

    End Sub

    Private Sub mnuCopy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuCopy.Click
        Clipboard.SetText(txtReports4.SelectedText)

    End Sub

    ''' <summary>
    ''' Saves a subject box into the reps row of the class chosen in lstSubjects. The control name
    ''' selects the column, and the value is quoted with ConvertText. The UPDATE runs through
    ''' GetDatabaseTable.
    ''' </summary>
    Private Sub rtbSubjectComment_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles rtbSubjectComment.Validated, txtSubjectKS3.Validated, txtSubjectPG.Validated, txtSubjectTG.Validated, txtSubjectExam.Validated, txtSubjectEff.Validated, txtSubjectCAP.Validated

        Dim t As DataTable
        Dim v As String = ""
        Select Case sender.name.ToString
            Case "rtbSubjectComment"
                v = "Comment"
            Case "txtSubjectCAP"
                v = "Attainment"
            Case "txtSubjectEff"
                v = "Effort"
            Case "txtSubjectExam"
                v = "Exam"
            Case "txtSubjectKS3"
                v = "AT_Level"
            Case "txtSubjectPG"
                v = "PG"
            Case "txtSubjectTG"
                v = "TG"
        End Select
        t = GetDatabaseTable("Update reps set " & v & "='" & ConvertText(sender.text) & "' " & _
                    " where studcode=" & Database.ToSqLTextOLE(currentstudent, "String") & " and reps.CLSSCODE=" & ToSqLTextOLE(Database.LookUpInfo("Select clsscode from classes where classesid = " & Me.sublist(Me.lstSubjects.SelectedIndex), 0, 0, dcSchool), "String") & "", dcSchool)
    End Sub


    ''' <summary>
    ''' Shows the two-line caption whenever the nomination box changes.
    ''' </summary>
    Private Sub chkGT_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkGT.CheckedChanged
        If Me.chkGT.Checked Then
            chkGT.Text = "Nominated for " & vbCrLf & "G and T"
        Else
            chkGT.Text = "Click to Nominate " & vbCrLf & "for G and T"
        End If

    End Sub

    ''' <summary>
    ''' Writes 1 or 0 into GTNomination for the current student and class, with the two keys as
    ''' positional parameters in the order of the ? marks. On an error the message is shown and the
    ''' student is reloaded.
    ''' </summary>
    Private Sub chkGT_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkGT.Validated
        Dim MyCommand As OleDbCommand = New OleDbCommand

        MyCommand.CommandType = CommandType.Text
        MyCommand.Connection = dcSchool
        MyCommand.CommandText = "UPDATE reps SET [GTNomination] = " & IIf(chkGT.Checked = True, 1, 0) & "  WHERE studcode = ? AND clsscode = ?"
        MyCommand.Parameters.AddWithValue("@studcode", If(currentstudent, ""))
        MyCommand.Parameters.AddWithValue("@clsscode", If(currentclass, ""))
        Try
            MyCommand.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message)
            lstStudents_SelectedIndexChanged(sender, e)
        End Try


    End Sub

    Private Sub scRepsForms_SplitterMoved(ByVal sender As System.Object, ByVal e As System.Windows.Forms.SplitterEventArgs) Handles scRepsForms.SplitterMoved

    End Sub

    Private Sub rtbSubjectComment_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rtbSubjectComment.TextChanged

    End Sub

    Private Sub txtReports4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtReports4.TextChanged

    End Sub
End Class
