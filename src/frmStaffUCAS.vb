' Staff use this form to write reference text for a student in a class. Choosing a class fills the
' student list. Choosing a student loads the stored text, earlier review rows, attainment rows,
' attendance counts and a photo. Typed text in txtReports2 is spell-checked on each key release by
' colouring a copy in txtSpellcheck and copying its RTF back, and Timer1 then lists suggestions
' for the word at the caret. Categories of numbered statements owned by stffcode can be added,
' edited, reordered and inserted, and currentclass and currentstudent must be set by the selection
' handlers before any other query runs.
Imports System.IO
Imports System.Text.RegularExpressions

Public Class frmStaffUCAS
    ''' <summary>
    ''' Class code cut from the text between the last "(" and the final character of the selected
    ''' cmbClasses entry; every class-scoped query reads it.
    ''' </summary>
    Dim currentclass As String
    ''' <summary>
    ''' Student code cut from the selected lstStudents entry in the same way as currentclass.
    ''' </summary>
    Dim currentstudent As String
    ''' <summary>
    ''' Set by miAdd_Click to the word at the caret before that word is added to the dictionary.
    ''' </summary>
    Dim currentword As String
    ''' <summary>
    ''' statementcategoryID of the selected category, read from banklist at the combo's index;
    ''' butAdd_Click treats 0 as no category chosen.
    ''' </summary>
    Dim currentbank As Integer
    ''' <summary>
    ''' statementsID of the selected statement, taken from statementlist; the double-click insert
    ''' fetches the statement text by this ID.
    ''' </summary>
    Dim currentstatement As Integer
    ''' <summary>
    ''' Category IDs filled together with cmbBanks so that combo item i maps to banklist(i); every
    ''' lookup by SelectedIndex depends on this alignment.
    ''' </summary>
    Dim banklist As New List(Of Integer)
    ''' <summary>
    ''' Statement IDs aligned with the lstStatements items in the same way banklist is aligned with
    ''' cmbBanks.
    ''' </summary>
    Dim statementlist As New List(Of Integer)
    Dim words As String()
    Dim Positions() As Integer
    ''' <summary>
    ''' The preferred forename, or the forename when the preferred one is empty. F2 and the FFF code
    ''' insert it, and the name itself, the name with "'s" and the name with "'" are never marked as
    ''' misspelt.
    ''' </summary>
    Dim PreferName As String
    ''' <summary>
    ''' classesid values aligned with lstSubjects items, used to find the class code of the chosen
    ''' subject.
    ''' </summary>
    Dim sublist As New List(Of Integer)
    ''' <summary>
    ''' Activated fires every time the window regains focus, so this flag keeps the loading from
    ''' running again and resetting the user's selections.
    ''' </summary>
    Dim formactivated As Boolean


#Region "Form Management"

    ''' <summary>
    ''' Runs on the first activation only. It loads the categories and classes and
    ''' resets both Hide toggles.
    ''' </summary>
    Private Sub frmStaffReports_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        If formactivated Then Exit Sub
        formactivated = True

        ' Lists only categories owned by the current staff code and fills banklist alongside them,
        ' as cmbBanks_SelectedIndexChanged expects.
        FillListControlwithID(cmbBanks, "Select distinct statementcategoryID, statementcategory from statementcategory where stffcode=" & ToSqLTextOLE(stffcode, "String") & " order by statementcategory", dcSchool, 1, banklist)

        ' With no categories, the statement list is hidden and the category buttons are disabled;
        ' reading banklist(0) on an empty list would throw.
        If cmbBanks.Items.Count > 0 Then
            ' Setting SelectedIndex raises cmbBanks_SelectedIndexChanged, which fills
            ' lstStatements for this category.
            cmbBanks.SelectedIndex = 0
            currentbank = banklist(0)
            cmbBanks.Enabled = True
            lstStatements.Visible = True
            butCategoryRemove.Enabled = True
            butCategoryEdit.Enabled = True
        Else
            cmbBanks.Enabled = False
            lstStatements.Visible = False
            butCategoryRemove.Enabled = False
            butCategoryEdit.Enabled = False
        End If
        Dim adderror As String
        ' StartFlag picks the class set: S is the user's own classes, D is classes whose subject's
        ' department has the user as head, F is the same by faculty, and A is every class. Each
        ' set is limited to report = true and codes starting with 12. The description ends with
        ' "(code)", which the class handler parses.
        Select Case StartFlag
            Case "S"
                FillListControl(cmbClasses, "SELECT iif( " & SQLVal("clsscode", 2) & " >0 , 'Year ' &  " & SQLVal("classes.clsscode", 2) & " & ' ' & classes.Subject & ' (' & clsscode & ')' , classes.Subject & ' (' & clsscode & ')'   ) AS Description, *  FROM Classes where [report] = true and clsscode like '12%' AND stffcode = " & ToSqLTextOLE(stffcode, "String") & "  order by   " & SQLVal("clsscode", 2) & ", classes.Subject", dcSchool, 0)
                Me.Text = "UCAS Subject References"
                adderror = "You don't appear have any classes for reporting on. If this is wrong, please contact IT Support"
            Case "D"
                FillListControl(cmbClasses, "SELECT iif( " & SQLVal("classes.clsscode", 2) & " >0 , 'Year ' & " & SQLVal("classes.clsscode", 2) & " & ' ' & classes.Subject & ' (' & classes.clsscode & ')' , classes.Subject & ' (' & classes.clsscode & ')'   ) AS Description, *  FROM  (Classes inner join subjects on classes.subject = subjects.subject) inner join departments on subjects.department=departments.departmentname where [report] = true  and clsscode like '12%' AND departments.headID = " & ToSqLTextOLE(stffcode, "String") & "  order by   " & SQLVal("clsscode", 2) & ", classes.Subject", dcSchool, 0)
                Me.Text = "Departmental UCAS Subject References"
                adderror = "You don't appear to be a Department Head. If this is wrong, please contact IT Support"
            Case "F"
                FillListControl(cmbClasses, "SELECT iif( " & SQLVal("classes.clsscode", 2) & " >0 , 'Year ' &  " & SQLVal("classes.clsscode", 2) & " & ' ' & classes.Subject & ' (' & classes.clsscode & ')' , classes.Subject & ' (' & classes.clsscode & ')'   ) AS Description, *  FROM (Classes inner join subjects on classes.subject=subjects.subject) inner join faculties on subjects.faculty=faculties.facultyname where [report] = true    and clsscode like '12%' AND faculties.headID = " & ToSqLTextOLE(stffcode, "String") & "  order by   " & SQLVal("clsscode", 2) & ", classes.Subject", dcSchool, 0)
                Me.Text = "Faculty UCAS Subject References"
                adderror = "You don't appear to be a Faculty Head. If this is wrong, please contact IT Support"
            Case "A"
                FillListControl(cmbClasses, "SELECT iif( " & SQLVal("classes.clsscode", 2) & " >0 , 'Year ' & " & SQLVal("classes.clsscode", 2) & " & ' ' & classes.Subject & ' (' & classes.clsscode & ')' , classes.Subject & ' (' & classes.clsscode & ')'   ) AS Description, *  FROM  Classes where [report] = true  and clsscode like '12%' order by " & SQLVal("clsscode", 2) & ", classes.Subject", dcSchool, 0)
                Me.Text = "All UCAS Subject References"
                adderror = "There appear to be no classes to be reported on. If this is wrong, please contact IT Support"
            ' With an unknown flag the class list stays empty and CloseFlag makes
            ' frmStudentReports_Shown close the form.
            Case Else
                MsgBox("Unrecognised Flag in Table. Correct and Retry")
                CloseFlag = True
                Exit Sub
        End Select

        ' Selecting the first class fills the students through the class handler, and that in turn
        ' loads the first student.
        If cmbClasses.Items.Count > 0 Then
            cmbClasses.SelectedIndex = 0
        Else
            MsgBox(adderror)
            CloseFlag = True
        End If

        chkHideStatements.Checked = False
        chkHideReviews.Checked = False
        If StartFlag = "S" Then Me.Text = "UCAS Subject References"
        ' Runs the spell-check colouring over the loaded text without a real key press; the key
        ' passed is ignored by the handler.
        txtReports2_KeyUp(sender, New System.Windows.Forms.KeyEventArgs(Keys.A))



    End Sub

    Private Sub frmStudentReports_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

    End Sub
#End Region

#Region "class and student selection areas"


    Private Sub cmbClasses_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cmbClasses.SelectedIndexChanged


        ' For "Art (12A)" the length is 9 and "(" is at 5, so Mid takes 9-5-1 = 3 characters from
        ' position 6, giving "12A" without the closing bracket.
        currentclass = Mid(cmbClasses.Text, InStrRev(cmbClasses.Text, "(") + 1, Len(cmbClasses.Text) - InStrRev(cmbClasses.Text, "(") - 1)

        ' The grids are emptied before the new class's students are loaded into them.
        dgvHTR.Columns.Clear()
        dgvAttendance.Columns.Clear()
        FillStudentList(currentclass)
    End Sub
    ''' <summary>
    ''' Lists the current students enrolled in the class through ucas as "Forename M Surname
    ''' (code)", with the code last so it can be cut out. The class's Priority then picks the
    ''' layout.
    ''' </summary>
    Private Sub FillStudentList(ByVal c As String)
        FillListControl(lstStudents, "Select forename + iif(  middlenames > '' , ' ' + left(middlenames,1) , ''   )  + ' ' + surname  + ' (' + students.studcode + ')'  as description from students inner join ucas on students.studcode = ucas.studcode where ucas.clsscode = " & ToSqLTextOLE(c, "String") & " and currentstudent = true order by surname,forename,middlenames", dcSchool, 0)
        ' At Priority 200 or above, the panel with the student's other subjects is shown and
        ' lblCAP and txtReports1 are hidden. Below 200 it is the reverse.
        If LookUpInfo("Select Priority from classes where clsscode =" & ToSqLTextOLE(currentclass, "String"), 0, 0, dcSchool) >= 200 Then
            scRepsForms.Panel2Collapsed = False
            scReports.Visible = True

            For Each t As Label In New Label() {lblCAP}
                t.Visible = False
            Next
            For Each t As TextBox In New TextBox() {txtReports1}
                t.Visible = False
            Next

        Else
            scRepsForms.Panel2Collapsed = True
            scReports.Visible = True
            For Each t As Label In New Label() {lblCAP}
                t.Visible = True
            Next
            For Each t As TextBox In New TextBox() {txtReports1}
                t.Visible = True
            Next


            ' Only in the lower-priority layout does an empty student list hide scReports; in the
            ' other branch it stays visible.
            If lstStudents.Items.Count > 0 Then
                lstStudents.SelectedIndex = 0
                scReports.Visible = True
            Else
                scReports.Visible = False
            End If

        End If

        ' Selecting the first student raises lstStudents_SelectedIndexChanged, which loads that
        ' student's record.
        If lstStudents.Items.Count > 0 Then
            lstStudents.SelectedIndex = 0
        End If

    End Sub

    Private Sub lstStudents_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles lstStudents.SelectedIndexChanged


        ' Parses the student code from the trailing "(code)" with the same arithmetic as the class
        ' code.
        currentstudent = Mid(lstStudents.Text, InStrRev(lstStudents.Text, "(") + 1, Len(lstStudents.Text) - InStrRev(lstStudents.Text, "(") - 1)


        Dim tempdt As DataTable
        ' Without a ucas row for this class and student, nothing below runs and the boxes keep the
        ' previous student's content.
        tempdt = GetDatabaseTable("Select * from ucas where clsscode=" & ToSqLTextOLE(currentclass, "String") & " AND studcode = " & ToSqLTextOLE(currentstudent, "String"), dcSchool)

        If tempdt.Rows.Count > 0 Then
            ' An empty or null preferredforename fails the "> ''" test and falls back to forename.
            PreferName = LookUpInfo("Select iif( preferredforename + '' > ''  , preferredforename , forename   ) from students where studcode = " & ToSqLTextOLE(currentstudent, "String"), 0, 0, dcSchool)
            lblName.Text = PreferName

            ' FillReport later overwrites lblName with the full name, so the label ends with the
            ' full name rather than PreferName.
            FillReport(tempdt)
            ' FillAttendance runs after FillHTRs and refills dgvAttendance, so its result is the
            ' one left on screen.
            FillKAs(currentstudent)
            FillHTRs(currentstudent)
            FillAttendance(currentstudent)

            ' Only in the higher-priority layout: lists the student's reportable classes with a
            ' lower Priority than this class, keeping their classesid values in sublist.
            If scRepsForms.Panel2Collapsed = False Then

                FillListControlwithID(lstSubjects, "Select classesid,subject + ' (' + stffcode +')' from classes inner join ucas on classes.clsscode=ucas.clsscode where ucas.studcode = " & ToSqLTextOLE(currentstudent, "String") & " and  priority < " & LookUpInfo("Select Priority from classes where clsscode =" & ToSqLTextOLE(currentclass, "String"), 0, 0, dcSchool) & " and report=1 order by subject", dcSchool, 1, sublist)

                If lstSubjects.Items.Count > 0 Then
                    lstSubjects.SelectedIndex = 0
                End If
            End If

            ' Recolours the newly loaded text for spelling.
            txtReports2_KeyUp(sender, New System.Windows.Forms.KeyEventArgs(Keys.A))
        End If


    End Sub
#End Region

#Region "Report selection area"

    Private Sub FillReport(t As DataTable)
        ' Resets the font and colour of the whole text first so that red marks from the previous
        ' student do not carry over.
        txtReports2.SelectAll()
        txtReports2.SelectionFont = New Drawing.Font("Verdana", 10, FontStyle.Regular)
        txtReports2.SelectionColor = Color.Black

        ' Each of txtReports1 and txtReports2 has a Tag naming the ucas column it shows; a box
        ' with an empty Tag is skipped.
        For i As Integer = 1 To 2
            If pnlReports.Controls("txtReports" & CStr(i)).Tag = "" Then Continue For


            ' Adding "" turns a DBNull column value into an empty string.
            pnlReports.Controls("txtReports" & CStr(i)).Text = t.Rows(0).Item(pnlReports.Controls("txtReports" & CStr(i)).Tag) & ""
        Next

        ' Reads the reps row for this class and student; without one, rtbReps stays empty.
        Dim repdt As DataTable = GetDatabaseTable("Select * from reps where clsscode=" & ToSqLTextOLE(currentclass, "String") & " AND studcode = " & ToSqLTextOLE(currentstudent, "String") & "", dcSchool)


        rtbReps.Text = ""
        If Not repdt Is Nothing AndAlso repdt.Rows.Count > 0 Then
            With rtbReps

                Dim start As Integer = 0

                ' Each Text assignment resets the colours, so the text is set once and then each value
                ' after its label is coloured red.
                .Text = "CAP: " & repdt.Rows(0).Item("Attainment") & " Eff: " & repdt.Rows(0).Item("Effort") & vbCrLf & "Comment: " & repdt.Rows(0).Item("Comment")
                ' For "CAP: B Eff: 2", the first ": " is at 3, so start becomes 5 and "B" is
                ' coloured. The next search begins at 5, finds ": " at 10, and colours "2" from
                ' 12. Comment follows in the same way.
                For Each value As String In New String() {repdt.Rows(0).Item("Attainment") & "", repdt.Rows(0).Item("Effort") & "", repdt.Rows(0).Item("Comment") & ""}
                    start = .Text.IndexOf(": ", start) + 2
                    .Select(start, value.Length)
                    .SelectionColor = Color.Red
                Next
            End With
        End If

        ' Full name with a middle initial, shown in place of PreferName.
        lblName.Text = LookUpInfo("select Forename & iif( middlenames > '' ,  ' ' & left(middlenames,1) , ''    ) & ' ' & surname from students where studcode=" & ToSqLTextOLE(t.Rows(0).Item("STUDCODE") & "", "String"), 0, 0, dcSchool)

        ' Dir returns the file name when the photo exists in the pictures folder. The names are
        ' compared without regard to case, and a missing file shows blank.gif instead.
        If StrConv(Dir(ProgramLocation & "\pictures\".Replace("\", IO.Path.DirectorySeparatorChar) & LookUpInfo("select photo from students where studcode=" & ToSqLTextOLE(t.Rows(0).Item("STUDCODE") & "", "String"), 0, 0, dcSchool)), VbStrConv.Uppercase) = StrConv(LookUpInfo("select photo from students where studcode=" & ToSqLTextOLE(t.Rows(0).Item("STUDCODE") & "", "String"), 0, 0, dcSchool) & "", VbStrConv.Uppercase) Then
            imgStudent.ImageLocation = ProgramLocation & "\pictures\".Replace("\", IO.Path.DirectorySeparatorChar) & LookUpInfo("select photo from students where studcode=" & ToSqLTextOLE(t.Rows(0).Item("STUDCODE") & "", "String"), 0, 0, dcSchool)
        Else
            imgStudent.ImageLocation = ProgramLocation & "\pictures\blank.gif".Replace("\", IO.Path.DirectorySeparatorChar)
        End If
    End Sub


    Private Sub FillHTRs(ByVal t As String)
        ' Review rows for this student in this class, in round order.
        FillTable(dgvHTR, "Select HTRDates.StartDate,PG,CAP,Effort,Comment from HTRs inner join HTRDates on HTRs.DatesID = HTRDates.HTRDatesID where studcode=" & ToSqLTextOLE(t, "String") & " AND CLSSCODE =" & ToSqLTextOLE(currentclass, "String") & " order by HTRDates.HTRRound", dcSchool)

        ' Counts this class's AM-session timetable dates per attendance code for the student.
        FillTable(dgvAttendance, "SELECT DISTINCT ClassAttendance.Attendance as Category, Count(TimetableDates.SchoolDate) AS [Count] FROM ClassAttendance INNER JOIN (TimetableDates INNER JOIN ((ucas INNER JOIN Timetable ON ucas.CLSSCODE = Timetable.CLSSCODE) INNER JOIN Classes ON Timetable.CLSSCODE = Classes.CLSSCODE) ON TimetableDates.DAYID = Timetable.DAY) ON (ClassAttendance.Period = Timetable.PERIOD) AND (ClassAttendance.AttDate = TimetableDates.SchoolDate) AND (ClassAttendance.STUDCODE = ucas.STUDCODE) WHERE(((ucas.STUDCODE) = " & ToSqLTextOLE(t, "String") & ") And ((Timetable.CLSSCODE) = " & ToSqLTextOLE(currentclass, "String") & ") And ((TimetableDates.Sessions) = 'AM')) GROUP BY ClassAttendance.Attendance", dcSchool)

    End Sub
    ''' <summary>
    ''' Attainment rows for the student, matched through Subjects.KASubject to the current class's
    ''' subject. Only non-empty levels are kept, ordered by year and then KAIndex.
    ''' </summary>
    Private Sub FillKAs(ByVal t As String)
        FillTable(dgvKAs, " SELECT KAD.Year, KAD.Description, KA.KALevel FROM ( KAD INNER JOIN       KA ON KAD.KADID = KA.KADID) INNER JOIN Subjects ON KAD.Subject = Subjects.KASubject WHERE (KA.STUDCODE = " & ToSqLTextOLE(t, "String") & ") AND (Subjects.Subject = " & ToSqLTextOLE(LookUpInfo("Select Subject from classes where clsscode =" & ToSqLTextOLE(currentclass, "String"), 0, 0, dcSchool) & "", "String") & ") AND (KA.KALevel >'') ORDER BY KAD.Year, KAD.KAIndex", dcSchool)


    End Sub

    ''' <summary>
    ''' In the lower-priority layout (panel collapsed), counts class attendance per code for this
    ''' class in AM sessions. Otherwise it counts whole-day Attendance per code, matched to
    ''' TimetableDates by date and session name and filtered to the student by HAVING.
    ''' </summary>
    Private Sub FillAttendance(ByVal t As String)
        If scRepsForms.Panel2Collapsed = True Then
            FillTable(dgvAttendance, "SELECT      ClassAttendance.Attendance,COUNT (ClassAttendance.ClassAttendanceID) AS Total FROM       (  ClassAttendance INNER JOIN ((ucas INNER JOIN Timetable ON ucas.CLSSCODE = Timetable.CLSSCODE) INNER JOIN TimetableDates ON Timetable.DAY = TimetableDates.DAYID ) ON " & _
    "ClassAttendance.STUDCODE = ucas.STUDCODE AND ClassAttendance.AttDate = TimetableDates.SchoolDate " & _
    "And ClassAttendance.Period = Timetable.PERIOd)  where ClassAttendance.studcode=" & ToSqLTextOLE(currentstudent, "String") & " and ucas.CLSSCODE=" & ToSqLTextOLE(currentclass, "String") & " and TimetableDates.Sessions='AM' GROUP BY ClassAttendance.STUDCODE, ClassAttendance.Attendance,  ucas.clsscode", dcSchool)
        Else

            FillTable(dgvAttendance, "SELECT      Attendance.Attendance as Code, COUNT(TimetableDates.SchoolDate) AS [No] FROM         TimetableDates INNER JOIN Attendance ON TimetableDates.SchoolDate = Attendance.AttDate AND TimetableDates.Sessions = Attendance.Sessionname GROUP BY Attendance.STUDCODE, Attendance.Attendance HAVING      (Attendance.STUDCODE = " & ToSqLTextOLE(currentstudent, "String") & ")", dcSchool)
        End If
    End Sub
#End Region

#Region "Report typing area"

    Private Sub txtReports2_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtReports2.KeyDown
        ' F2 replaces the selection with PreferName. F3 asks for a list position and inserts that
        ' statement at the caret.
        Select Case e.KeyCode
            Case Keys.F2
                txtReports2.SelectedText = PreferName & ""

            Case Keys.F3
                If lstStatements.Items.Count > 0 Then
                    ' The prompt shows the valid range, for example "(0 to 4)" for five
                    ' statements, or "(0)" for one.
                    Dim x As String = InputBox("Enter number of statement to insert " & IIf(lstStatements.Items.Count > 1, "(0 to " & lstStatements.Items.Count - 1 & ")", "(0)"), "Statement autofill", "")

                    ' Cancel gives an empty string, and nothing is inserted. Val turns non-numeric
                    ' input such as "abc" into 0, so the first statement is inserted.
                    If x > "" Then
                        If Val(x) >= 0 Then
                            Dim y As Integer = Val(x)
                            If y >= 0 And y <= lstStatements.Items.Count - 1 Then
                                txtReports2.Focus()
                                lstStatements.SelectedIndex = y
                                ' Items read "orderno: statement", so for "3: Works hard" the ":"
                                ' is at 2 and Mid from 4 gives "Works hard" before the codes are
                                ' replaced.
                                txtReports2.SelectedText = CodeReplace(Mid(lstStatements.Items(y).ToString, InStr(lstStatements.SelectedItem.ToString, ":") + 2)) & ""
                            End If
                        End If

                    End If
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Replaces FFF with PreferName and NNN with the student's surname, which is looked up at the
    ''' time of replacement.
    ''' </summary>
    Private Function CodeReplace(ByVal x As String) As String
        Dim y() As String = {"FFF", "NNN"}
        For Each z As String In y

            Do While x.Contains(z)
                Select Case z
                    Case "FFF"
                        x = x.Replace(z, PreferName)
                    Case "NNN"
                        x = x.Replace(z, LookUpInfo("Select surname from students where studcode=" & ToSqLTextOLE(currentstudent, "String"), 0, 0, dcSchool))
                End Select

            Loop
        Next
        Return x
    End Function
    ''' <summary>
    ''' Saves whichever box lost focus into the ucas column named by its Tag, for the current
    ''' student and class. The text and the keys are passed as OLE DB parameters, matched in order
    ''' to the ? marks.
    ''' </summary>
    Private Sub txtReports1_Validated(sender As Object, e As System.EventArgs) Handles txtReports2.Validated, txtReports1.Validated

        Dim editcmd As New OleDb.OleDbCommand
        editcmd.CommandType = CommandType.Text
        editcmd.Connection = dcSchool
        editcmd.CommandText = "UPDATE ucas SET [" & sender.tag & "] = ? WHERE studcode=? AND clsscode = ?"
        editcmd.Parameters.AddWithValue("@value", CStr(sender.text) & "")
        editcmd.Parameters.AddWithValue("@studcode", currentstudent & "")
        editcmd.Parameters.AddWithValue("@clsscode", currentclass & "")
        Try
            editcmd.ExecuteNonQuery()
        Catch Ex As Exception
            MsgBox(Ex.Message)
            lstStudents_SelectedIndexChanged(sender, e)
        End Try
    End Sub


    Private Sub cmbBanks_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbBanks.SelectedIndexChanged
        ' currentbank follows the combo through banklist. The statements are listed as "orderno:
        ' statement", the format that F3, Edit, Delete, Up and Down all parse.
        currentbank = banklist(cmbBanks.SelectedIndex)
        FillListControlwithID(lstStatements, "Select statementsID, orderno & ': ' & statement from statements where categoryid = " & currentbank & " order by orderno", dcSchool, 1, statementlist)
    End Sub


    Private Sub txtReports2_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtReports2.KeyUp
        ' Line feeds become spaces so that words on separate lines still split apart.
        Dim x As String = txtReports2.Text.Replace(vbLf, " ")


        Dim temparray As Array
        Dim temparray2 As Array
        Dim adjst As Integer


        Dim TempPos As Integer
        Dim selstart As Integer
        Dim sellength As Integer

        temparray = x.Split(" ")
        ' TempPos is a 1-based search start that moves forward, so a repeated word colours its
        ' next occurrence each time.
        TempPos = 1
        ' Colouring is done on the txtSpellcheck copy, and the caret and selection are saved first
        ' because copying the RTF back resets them.
        txtSpellcheck.Rtf = txtReports2.Rtf

        With txtReports2
            selstart = .SelectionStart
            sellength = .SelectionLength
            .ForeColor = Color.Black

        End With

        With txtSpellcheck
            For Each t As String In temparray
                If t > "" Then

                    If SpellCheck(t) Or StrConv(t, VbStrConv.Uppercase) = StrConv(PreferName, VbStrConv.Uppercase) Or StrConv(t, VbStrConv.Uppercase) = StrConv(PreferName & "'s", VbStrConv.Uppercase) Or StrConv(t, VbStrConv.Uppercase) = StrConv(PreferName & "'", VbStrConv.Uppercase) Then
                        If InStr(TempPos, .Text, t) > 0 Then
                            .SelectionStart = InStr(TempPos, .Text, t) - 1
                            ' A correct word is blackened together with the character after it.
                            .SelectionLength = t.Length + 1
                            .SelectionColor = Color.Black
                            TempPos = TempPos + t.Length
                        Else
                            TempPos = TempPos + 1
                        End If
                    Else
                        If InStr(TempPos, .Text, t) > 0 Then
                            .SelectionStart = InStr(TempPos, .Text, t) - 1
                            .SelectionLength = t.Length
                            .SelectionColor = Color.Red
                            ' SelectionStart is 0-based, so adding the length and 1 gives the
                            ' 1-based position just after the word. For "teh cat", "teh" is red
                            ' and TempPos becomes 4, so "cat" is then found at 5.
                            TempPos = .SelectionStart + t.Length + 1
                        Else
                            TempPos = TempPos + 1
                        End If
                    End If

                End If

            Next
        End With
        With txtReports2
            .SuspendLayout()


            ' Copies the coloured RTF back. Any text beyond the original length is removed, and
            ' the user's selection is restored in black.
            .Rtf = txtSpellcheck.Rtf
            If .TextLength > x.Length Then .Select(x.Length, .TextLength - x.Length) : .SelectedText = ""
            .SelectionStart = selstart
            .SelectionLength = sellength
            .SelectionColor = Color.Black
            ' Starts Timer1, whose single Tick later fills the suggestions for the word at the
            ' caret.
            If Timer1.Enabled = False Then
                Timer1.Enabled = True
            Else
                Timer1.Start()
            End If
            .ResumeLayout(True)
        End With

    End Sub

    Private Sub txtReports2_MouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles txtReports2.MouseClick

        ' Adding 1 turns the 0-based caret into the 1-based position that FindCurrentWord scans
        ' from.
        Dim cw As String = FindCurrentWord(txtReports2.SelectionStart + 1)
        TextBox1.Text = "'" & cw & "'"
        lstSpell.Items.Clear()
        ' The student's own name forms never get suggestions.
        If UCase(cw) = UCase(PreferName) Or UCase(cw) = UCase(PreferName & "'s") Or UCase(cw) = UCase(PreferName & "'") Then Exit Sub

        If Not SpellCheck(cw) Then
            LookUpAlternatives(cw)
        End If
    End Sub

    ''' <summary>
    ''' Scans forward from i to a closing delimiter and back from i to an opening delimiter, then
    ''' returns the characters between them. In "the cat." with i = 6, the forward scan stops at "."
    ''' (8) and the back scan at the space (4), giving Mid(5, 3) = "cat".
    ''' </summary>
    Private Function FindCurrentWord(ByVal i As Integer) As String
        Try
            Dim x As Integer
            Dim y As Integer
            For x = i To txtReports2.Text.Length
                ' The apostrophe is in both delimiter sets, so a word containing one is cut at it.
                If InStr("]})'"".;:,?! " & vbCr & vbLf, Mid(txtReports2.Text, x, 1)) > 0 Then Exit For
            Next
            x = x - 1
            For y = i To 1 Step -1
                If InStr("([{'"" " & vbCr & vbLf, Mid(txtReports2.Text, y, 1)) > 0 Then Exit For

            Next
            y = y + 1
            ' When i is itself on a delimiter, x ends as i-1 and y as i+1, so the result is "".
            If x < y Then Return ""
            Return Mid(txtReports2.Text, y, x - y + 1)
        Catch ex As Exception

            Return ""
        End Try
    End Function
    ''' <summary>
    ''' Uses the same scan as FindCurrentWord but returns the 1-based edges as {end, start}, or {0,
    ''' 0} when the caret is on a delimiter.
    ''' </summary>
    Private Function FindCurrentWordEdges(ByVal i As Integer) As Array
        Dim x As Integer
        Dim y As Integer
        For x = i To txtReports2.Text.Length
            If InStr("]})'"".;:,?! " & vbCr & vbLf, Mid(txtReports2.Text, x, 1)) > 0 Then Exit For
        Next
        x = x - 1
        For y = i To 1 Step -1
            If InStr("([{'"" " & vbCr & vbLf, Mid(txtReports2.Text, y, 1)) > 0 Then Exit For

        Next
        y = y + 1
        If x < y Then
            Return {0, 0}
        End If
        Return {x, y}
    End Function
    Private Sub LookUpAlternatives(ByVal w As String)
        ' Fills lstSpell from Suggest's results, skipping Nothing entries.
        Dim x() As String = Suggest(w)
        lstSpell.Items.Clear()
        For Each y As String In x
            If Not y Is Nothing Then lstSpell.Items.Add(y)

        Next
    End Sub


    Private Sub SplitIntoWords(ByVal temptext As String, t As RichTextBox)
        Dim results() As String

    End Sub

    Private Sub lstSpell_MouseDoubleClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles lstSpell.MouseDoubleClick
        Dim sl As Integer = txtReports2.SelectionLength
        Dim ss As Integer = txtReports2.SelectionStart
        ' The +1 turns the 0-based caret into the 1-based scan start.
        Dim x() As Integer = FindCurrentWordEdges(ss + 1)
        If x(0) = 0 And x(1) = 0 Then Exit Sub
        With lstSpell
            If .Items.Count > 0 Then
                ' Keeps the text before the start and after the end and puts the chosen suggestion
                ' between them. For "teh cat" the edges are {3, 1}, giving "" & "the" & " cat".
                txtReports2.Text = Mid(txtReports2.Text, 1, x(1) - 1) & .Text & Mid(txtReports2.Text, x(0) + 1)
                txtReports2.SelectionLength = 0
                txtReports2.SelectionStart = ss
                txtReports2.Focus()
                ' Setting Text drops all colouring, so the check runs again; the change is saved
                ' only when the box is validated.
                txtReports2_KeyUp(sender, New System.Windows.Forms.KeyEventArgs(Keys.A))
            End If
        End With
    End Sub

    ''' <summary>
    ''' Doubles each single quote so the text can sit inside a quoted SQL literal; O'Neil becomes
    ''' O''Neil.
    ''' </summary>
    Private Function ConvertText(ByVal t As String)

        t = Replace(t, "'", "''")

        Return t
    End Function

#End Region


    Private Sub frmStudentReports_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' CloseFlag is set by the Activated handler when the flag is unknown or no classes were
        ' found.
        If CloseFlag = True Then
            Me.Close()
        End If
    End Sub


    Private Sub lstStatements_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles lstStatements.MouseDoubleClick
        txtReports2.Focus()
        ' Fetches the statement by the ID of the selected item, then replaces FFF and NNN before
        ' inserting at the caret.
        Dim test As String = LookUpInfo("Select statement from statements where statementsid = " & currentstatement, 0, 0, dcSchool) & ""
        test = CodeReplace(test)
        txtReports2.SelectedText = test
    End Sub


    ''' <summary>
    ''' Add, Edit and Delete share this handler and branch on the button name. With no category
    ''' selected (currentbank 0), only Add proceeds: it asks for a category name, selects an
    ''' existing one or creates a new one, and then asks for a statement.
    ''' </summary>
    Private Sub butAdd_Click(sender As Object, e As EventArgs) Handles butAdd.Click, butDelete.Click, butEdit.Click
        Dim currentcategory As Integer
        Dim currentcategoryname As String
        If currentbank = 0 Then
            If sender.name = "butAdd" Then

                currentcategoryname = InputBox("Enter your new Statement Category", "Category", "[Enter Category Name]")

                If FindRecords("Select * from statementcategory where stffcode = " & ToSqLTextOLE(stffcode, "String") & "AND statementcategory=" & ToSqLTextOLE(currentcategoryname, "String"), dcSchool) > 0 Then
                    cmbBanks.Text = currentcategoryname
                ElseIf currentcategoryname = "[Enter Category Name]" Or currentcategoryname = "" Then
                    Exit Sub
                Else
                    ExecuteQuery("Insert into  statementcategory ( stffcode,statementcategory) VALUES ( " & ToSqLTextOLE(stffcode, "String") & "," & ToSqLTextOLE(currentcategoryname, "String") & ")", dcSchool, False)
                End If
            Else
                Exit Sub
            End If
        Else
            ' Otherwise the category is the one shown in the combo, and its ID is looked up again
            ' by staff code and name.
            currentcategoryname = cmbBanks.Text
        End If

        currentcategory = LookUpInfo("Select Statementcategoryid from Statementcategory where stffcode= " & ToSqLTextOLE(stffcode, "String") & " AND Statementcategory = " & ToSqLTextOLE(currentcategoryname, "String"), 0, 0, dcSchool)

        Select Case CType(sender, Button).Name
            Case "butAdd"
                Dim statementadd As String
                Dim dt As DataTable

                statementadd = InputBox("Enter your new statement", "Statements", "[Enter Statement]")
                If statementadd = "" Or statementadd = "[Enter Statement]" Then Exit Select

                ' Renumbers the existing orderno values to 0..n-1 so the new statement can take n.
                ' For example, 0, 2, 5 become 0, 1, 2 and the new statement gets 3. Up and Down
                ' read orderno from the list text.
                dt = GetDatabaseTable("select * from statements where categoryID = " & ToSqLTextOLE(CStr(currentcategory), "integer") & "  order by orderno", dcSchool)
                If dt.Rows.Count > 0 Then
                    For t As Integer = 0 To dt.Rows.Count - 1
                        If dt.Rows(t).Item("orderno") <> t Then
                            ExecuteQuery("update statements set orderno = " & ToSqLTextOLE(CStr(t), "Number") & " WHERE statementsid = " & ToSqLTextOLE(CStr(dt.Rows(t).Item("statementsID")), "Number"), dcSchool, False)
                        End If
                    Next
                End If

                ExecuteQuery("Insert into statements (categoryID,statement,stffcode,orderno) vALUES(" & ToSqLTextOLE(CStr(currentcategory), "Integer") & "," & ToSqLTextOLE(statementadd, "String") & "," & ToSqLTextOLE(stffcode, "String") & "," & ToSqLTextOLE(CStr(dt.Rows.Count), "Number") & ")", dcSchool, True)
            Case "butEdit"
                If lstStatements.SelectedIndex = -1 Then Exit Sub
                ' Val reads the leading orderno from the item text, so "4: Good work" gives 4. The
                ' dialog's default text is everything after the first space.
                Dim currentindex As Integer = Val(lstStatements.Text)

                Dim statementadd As String = InputBox("Edit your statement and press OK to save", "Statements", Mid(lstStatements.Text, InStr(lstStatements.Text, " ") + 1))
                If statementadd = "" Then Exit Select

                ' The statement is matched by category, staff code and orderno; an empty reply
                ' leaves it unchanged.
                ExecuteQuery("Update statements  set statement =" & ToSqLTextOLE(statementadd, "String") & " where categoryID=" & ToSqLTextOLE(CStr(currentcategory), "Integer") & " AND stffcode = " & ToSqLTextOLE(stffcode, "String") & " and orderno = " & ToSqLTextOLE(currentindex, "Number"), dcSchool, True)


            Case "butDelete"
                If lstStatements.SelectedIndex = -1 Then Exit Sub
                Dim currentindex As Integer = Val(lstStatements.Text)

                ' The default button is No, so pressing Enter keeps the statement.
                Dim result = MsgBox("Are you sure you wish to remove this statement: " & vbCrLf & Mid(lstStatements.Text, InStr(lstStatements.Text, " ") + 1), MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.DefaultButton2)
                If result = MsgBoxResult.Yes Then
                    ExecuteQuery("Delete from statements  where categoryID=" & ToSqLTextOLE(CStr(currentbank), "integer") & " AND stffcode = " & ToSqLTextOLE(stffcode, "String") & " and orderno = " & ToSqLTextOLE(currentindex, "Number"), dcSchool, True)
                End If

        End Select
        ' Reselects the category and rebuilds the list so the change shows.
        cmbBanks.Text = currentcategoryname
        cmbBanks_SelectedIndexChanged(sender, e)
    End Sub

    Private Sub txtReports2_MouseDown(sender As Object, e As MouseEventArgs) Handles txtReports2.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' The menu appears only when the current selection is coloured red, meaning it is
            ' marked as misspelt.
            If txtReports2.SelectionColor.ToArgb = Color.Red.ToArgb Then
                mnuSpell.Show()
            End If
        End If
    End Sub

    Private Sub miAdd_Click(sender As Object, e As EventArgs) Handles miAdd.Click
        ' Uses the word at the caret; an empty word or one already known is ignored.
        currentword = FindCurrentWord(txtReports2.SelectionStart + 1)
        If currentword > "" And Not SpellCheck(currentword) Then
            ' Grows the in-memory dictionary by one slot. For a length of 1000, the word goes into
            ' index 1000. The word is also appended in lower case to dictionary3.txt, and the
            ' array is sorted again afterwards.
            ReDim Preserve frmMenu.strDictArray(0 To frmMenu.strDictArray.Length)
            frmMenu.strDictArray(frmMenu.strDictArray.Length - 1) = StrConv(currentword, vbLowerCase)
            Dim objWriter As New System.IO.StreamWriter(".\dictionary3.txt".Replace("\", IO.Path.DirectorySeparatorChar), True)

            objWriter.Write(StrConv(currentword, vbLowerCase) & vbCrLf)
            objWriter.Close()
            System.Array.Sort(frmMenu.strDictArray)
            Dim tempargs As New System.Windows.Forms.MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)

            ' Recolours the text so the new word loses its red mark.
            txtReports2_KeyUp(sender, New System.Windows.Forms.KeyEventArgs(Keys.A))

        End If
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' Shows suggestions for the word at the caret and then disables the timer, so it fires
        ' only once after it is started.
        txtReports2_MouseClick(sender, New System.Windows.Forms.MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
        Timer1.Enabled = False
    End Sub



    Private Sub butCategoryAdd_Click(sender As System.Object, e As System.EventArgs) Handles butCategoryAdd.Click
        ' Cancel or the unchanged default text ends without changes. An existing name for this
        ' staff code only shows a message.
        Dim currentcategory As String = InputBox("Enter your new Statement Category", "Category", "[Enter Category Name]")
        If currentcategory = "[Enter Category Name]" Or currentcategory = "" Then Exit Sub

        If LookUpInfo("Select * from StatementCategory Where stffcode= " & ToSqLTextOLE(stffcode, "String") & " AND StatementCategory = " & ToSqLTextOLE(currentcategory, "String"), 0, 0, dcSchool) > 0 Then
            MsgBox("You already have that category")
        Else
            ExecuteQuery("Insert into statementcategory (statementcategory,stffcode) Values(" & ToSqLTextOLE(currentcategory, "String") & "," & ToSqLTextOLE(stffcode, "String") & ")", dcSchool, False)

            ' Rebuilds the combo and banklist so the new category's ID is aligned with its name.
            FillListControlwithID(cmbBanks, "Select distinct statementcategoryid, statementcategory from statementcategory where stffcode=" & ToSqLTextOLE(stffcode, "String") & " order by statementcategory", dcSchool, 1, banklist)

            cmbBanks.Enabled = True
            lstStatements.Visible = True
            butCategoryRemove.Enabled = True
            butCategoryEdit.Enabled = True

        End If
        cmbBanks.Text = currentcategory
        ' currentbank is taken from banklist at the position of the name in the combo, which
        ' relies on the two being aligned.
        currentbank = banklist(cmbBanks.Items.IndexOf(currentcategory))

    End Sub

    Private Sub lstStatements_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstStatements.SelectedIndexChanged
        ' Maps the selected row to its statementsID for the double-click insert.
        currentstatement = statementlist(lstStatements.SelectedIndex)
    End Sub


    Private Sub butCategoryRemove_Click(sender As System.Object, e As System.EventArgs) Handles butCategoryRemove.Click
        ' The ID and position are saved before the dialog; the refill and reselect below change
        ' both.
        Dim tempcurrentbank As Integer = currentbank
        Dim tempselectedindex As Integer = cmbBanks.SelectedIndex
        Dim result As MsgBoxResult = MsgBox("Are you sure you wish to delete the category " & cmbBanks.Text & vbCrLf & "(this will remove all statements in this category)", CType(MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.DefaultButton2, MsgBoxStyle), "Delete Category")

        If result = MsgBoxResult.Yes Then
            ' Statements are deleted before their category, so none are left pointing at the
            ' removed ID.
            ExecuteQuery("Delete from statements where categoryid = " & tempcurrentbank, dcSchool, False)
            ExecuteQuery("Delete from statementcategory where statementcategoryid = " & tempcurrentbank, dcSchool, False)

            FillListControlwithID(cmbBanks, "Select distinct statementcategoryid, statementcategory from statementcategory where stffcode=" & ToSqLTextOLE(stffcode, "String") & " order by statementcategory", dcSchool, 1, banklist)

            If cmbBanks.Items.Count > 0 Then
                ' Keeps the same position, or the last one if the removed category was last;
                ' selecting raises the combo handler, which updates currentbank.
                If tempselectedindex < cmbBanks.Items.Count Then
                    cmbBanks.SelectedIndex = tempselectedindex
                Else
                    cmbBanks.SelectedIndex = cmbBanks.Items.Count - 1

                End If
                cmbBanks.Enabled = True
                lstStatements.Visible = True
                butCategoryRemove.Enabled = True
                butCategoryEdit.Enabled = True
            Else
                cmbBanks.Enabled = False
                lstStatements.Visible = False
                butCategoryRemove.Enabled = False
                butCategoryEdit.Enabled = False
            End If


        End If
    End Sub

    Private Sub butCategoryEdit_Click(sender As System.Object, e As System.EventArgs) Handles butCategoryEdit.Click
        Dim tempcurrentbank As Integer = currentbank

        Dim currentcategory As String = InputBox("Edit your Statement Category", "Category", cmbBanks.Text)
        ' An unchanged or empty name ends without changes, and a name the staff member already
        ' uses is rejected.
        If currentcategory = cmbBanks.Text Or currentcategory = "" Then Exit Sub

        If LookUpInfo("Select * from StatementCategory Where stffcode= " & ToSqLTextOLE(stffcode, "String") & " AND StatementCategory = " & ToSqLTextOLE(currentcategory, "String"), 0, 0, dcSchool) > 0 Then
            MsgBox("You already have that category")
            Exit Sub
        End If

        ' Renames by ID. The combo item is replaced in place, so banklist stays aligned without
        ' being refilled.
        ExecuteQuery("Update StatementCategory set statementcategory = " & ToSqLTextOLE(Replace(currentcategory, "'", "''"), "String") & " Where statementcategoryid= " & tempcurrentbank, dcSchool, False)

        cmbBanks.Items(cmbBanks.SelectedIndex) = currentcategory
        cmbBanks.Text = currentcategory
    End Sub

    Private Sub imgStudent_Click(sender As System.Object, e As System.EventArgs) Handles imgStudent.Click

    End Sub

    Private Sub chkHideStatements_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkHideStatements.CheckedChanged, chkHideReviews.CheckedChanged

        ' With both boxes unchecked, panel 2 of scReports is collapsed. Otherwise its statements
        ' and reviews panels are shown according to which boxes are checked.
        If chkHideStatements.Checked = False And chkHideReviews.Checked = False Then
            scReports.Panel2Collapsed = True
        Else
            SplitContainer2.Panel1Collapsed = Not chkHideStatements.Checked
            SplitContainer2.Panel2Collapsed = Not chkHideReviews.Checked
            scReports.Panel2Collapsed = False
        End If

        ' The box that changed swaps "Hide" and "Show" in its caption.
        If sender.Text.Contains("Hide") Then
            sender.Text = (sender.Text.Replace("Hide", "Show"))
        Else
            sender.Text = (sender.Text.Replace("Show", "Hide"))
        End If


    End Sub


    Private Sub vsStatements_Scroll(sender As System.Object, e As System.Windows.Forms.ScrollEventArgs)

    End Sub

    Private Sub vsStatements_ValueChanged(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Swaps the selected statement with the one above by orderno, parking it at 255 during the
    ''' swap. For ordernos 3 and 2: 3 becomes 255, 2 becomes 3, then 255 becomes 2. No real statement in the
    ''' category may use 255.
    ''' </summary>
    Private Sub butUp_Click(sender As System.Object, e As System.EventArgs) Handles butUp.Click
        ' The first item cannot move up.
        If lstStatements.SelectedIndex < 1 Then Exit Sub

        Dim locofrecord As Integer = lstStatements.SelectedIndex


        ExecuteQuery("Update statements set orderno =255 where orderno = " & Val(lstStatements.Items(locofrecord).ToString) & " AND categoryid= " & currentbank, dcSchool, False)
        ExecuteQuery("Update statements set orderno =" & Val(lstStatements.Items(locofrecord).ToString) & "  where orderno = " & Val(lstStatements.Items(locofrecord - 1).ToString) & " AND categoryid= " & currentbank, dcSchool, False)
        ExecuteQuery("Update statements set orderno =" & Val(lstStatements.Items(locofrecord - 1).ToString) & " where orderno = 255 AND categoryid= " & currentbank, dcSchool, False)


        ' Rebuilds the list and keeps the moved statement selected in its new place.
        cmbBanks_SelectedIndexChanged(sender, e)
        lstStatements.SelectedIndex = locofrecord - 1

    End Sub

    Private Sub butDown_Click(sender As System.Object, e As System.EventArgs) Handles butDown.Click
        ' Moves the statement down by the same three-step swap through 255; the last item cannot
        ' move down.
        If lstStatements.SelectedIndex < 0 OrElse lstStatements.SelectedIndex > lstStatements.Items.Count - 2 Then Exit Sub

        Dim locofrecord As Integer = lstStatements.SelectedIndex


        ExecuteQuery("Update statements set orderno =255 where orderno = " & Val(lstStatements.Items(locofrecord).ToString) & " AND categoryid= " & currentbank, dcSchool, False)
        ExecuteQuery("Update statements set orderno =" & Val(lstStatements.Items(locofrecord).ToString) & "  where orderno = " & Val(lstStatements.Items(locofrecord + 1).ToString) & " AND categoryid= " & currentbank, dcSchool, False)
        ExecuteQuery("Update statements set orderno =" & Val(lstStatements.Items(locofrecord + 1).ToString) & " where orderno = 255 AND categoryid= " & currentbank, dcSchool, False)


        cmbBanks_SelectedIndexChanged(sender, e)
        lstStatements.SelectedIndex = locofrecord + 1

    End Sub


    ''' <summary>
    ''' For the chosen subject, finds its class code through sublist. It then shows that class's
    ''' AM-session attendance counts for the student, excluding empty codes, and the columns named
    ''' by the Tags of txtSubjectCAP and rtbSubjectComment from its ucas row.
    ''' </summary>
    Private Sub lstSubjects_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles lstSubjects.SelectedIndexChanged


        FillTable(dgvSubjectAttendance, "SELECT      ClassAttendance.Attendance as Att,COUNT (ClassAttendance.ClassAttendanceID) AS Total FROM         ClassAttendance INNER JOIN ((ucas INNER JOIN Timetable ON ucas.CLSSCODE = Timetable.CLSSCODE) INNER JOIN TimetableDates ON Timetable.DAY = TimetableDates.DAYID) ON ClassAttendance.STUDCODE = ucas.STUDCODE AND ClassAttendance.AttDate = TimetableDates.SchoolDate And ClassAttendance.Period = Timetable.PERIOd where ClassAttendance.studcode=" & ToSqLTextOLE(currentstudent, "String") & " and ucas.CLSSCODE=" & ToSqLTextOLE(LookUpInfo("Select clsscode from classes where classesid = " & sublist(lstSubjects.SelectedIndex), 0, 0, dcSchool), "String") & " and (ClassAttendance.Attendance)>'' and TimetableDates.Sessions='AM' GROUP BY ClassAttendance.STUDCODE, ClassAttendance.Attendance,  ucas.clsscode", dcSchool)

        Dim dt As DataTable
        dt = GetDatabaseTable("SELECT  ucas.* from ucas where studcode=" & ToSqLTextOLE(currentstudent, "String") & " and ucas.CLSSCODE=" & ToSqLTextOLE(LookUpInfo("Select clsscode from classes where classesid = " & sublist(lstSubjects.SelectedIndex), 0, 0, dcSchool), "String") & "", dcSchool)

        If dt.Rows.Count > 0 Then
            For Each t As TextBox In New TextBox() {txtSubjectCAP}
                t.Text = dt.Rows(0).Item(t.Tag) & ""
            Next
            rtbSubjectComment.Text = dt.Rows(0).Item(rtbSubjectComment.Tag) & ""

        End If



    End Sub



    Private Sub mnuPaste_Click(sender As System.Object, e As System.EventArgs) Handles mnuPaste.Click
        ' SelectionStart is 0-based, so it equals the number of characters before the selection.
        ' Pasting "X" into "abc" at 1 gives "aXbc" with the caret at 2.
        Dim newcursor As Integer = txtReports2.SelectionStart + Clipboard.GetText.Length
        txtReports2.Text = Mid(txtReports2.Text, 1, txtReports2.SelectionStart) & Clipboard.GetText & Mid(txtReports2.Text, txtReports2.SelectionStart + txtReports2.SelectionLength + 1)
        ' Saves at once through the Validated handler, with txtReports2 as the sender so its Tag
        ' picks the column.
        txtReports1_Validated(txtReports2, e)
        txtReports2.SelectionStart = newcursor
    End Sub

    Private Sub mnuCut_Click(sender As System.Object, e As System.EventArgs) Handles mnuCut.Click
        ' Removes the selection the same way that paste rebuilds the text, and puts the caret
        ' where the cut began; saving is left to validation.
        Dim newcursor As Integer = txtReports2.SelectionStart
        Clipboard.SetText(txtReports2.SelectedText)
        txtReports2.Text = Mid(txtReports2.Text, 1, txtReports2.SelectionStart) & Mid(txtReports2.Text, txtReports2.SelectionStart + txtReports2.SelectionLength + 1)
        txtReports2.SelectionStart = newcursor
    End Sub

    Private Sub mnuCopy_Click(sender As System.Object, e As System.EventArgs) Handles mnuCopy.Click
        Clipboard.SetText(txtReports2.SelectedText)
    End Sub

    Private Sub rtbSubjectComment_Validated(sender As System.Object, e As System.EventArgs) Handles rtbSubjectComment.Validated, txtSubjectCAP.Validated

    End Sub

    Private Sub txtSubjectCAP_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtSubjectCAP.TextChanged

    End Sub
End Class
