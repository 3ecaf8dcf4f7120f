' Builds school printouts and exports from the database into a WinForms form, Excel and Word. On
' load it fills a year-form-student tree, two faculty-subject trees, three round combo boxes and a
' house-point crosstab grid. The long-running printouts share one BackgroundWorker. The clicked
' button's name is stored in printout, and the progress and completion handlers switch on it.
' Progress data passes through the fields pbrcount, pbrmax and lblc rather than the event
' arguments. KAAnalysis writes one worksheet per year group holding each checked student's KA
' levels and group averages, while the morning-absence and grid exports run directly on the UI
' thread.
Imports Microsoft.Office.Interop

Public Class frmPrintouts
    ''' <summary>
    ''' Count of year nodes processed so far. KAAnalysis sets it, and ProgressChanged reads it
    ''' against pbrmax to set the progress bar.
    ''' </summary>
    Private pbrcount As Integer = 0
    Private lbld As String = ""
    ''' <summary>
    ''' Name of the button that started the current background job. ProgressChanged and
    ''' RunWorkerCompleted match it against "butAnalysis", "butLeague", "butKAAnalysis" and
    ''' "butHPs", so it must be set before RunWorkerAsync.
    ''' </summary>
    Private printout As String
    ''' <summary>
    ''' Set when a button is clicked while the worker is busy. ProgressChanged then repeats the
    ''' cancel request and restores the button caption.
    ''' </summary>
    Private CancelFlag As Boolean

    Private pbrmax As Integer = 0
    ''' <summary>
    ''' Text copied into lblClass on each progress report. KAAnalysis sets it to the name of the
    ''' student being processed.
    ''' </summary>
    Private lblc As String
    ''' <summary>
    ''' Office instances shared between the background job and the UI handlers, which make them
    ''' visible on cancel or completion. KAAnalysis creates xlapp.
    ''' </summary>
    Private wordapp As Word.Application
    Private xlapp As Excel.Application
    Private lAbsent As New List(Of String)
    ''' <summary>
    ''' Round IDs looked up by combo index in the three selection handlers, so entry i must belong
    ''' to item i of cmbRound.
    ''' </summary>
    Private lHTRs As New List(Of Integer)
    ''' <summary>
    ''' Zero means no round has been chosen. The analysis and league buttons refuse to start while
    ''' it is zero.
    ''' </summary>
    Private CurrentRound As Integer = 0
    ''' <summary>
    ''' Zero stands for the "No Previous Round" entry at index 0 of cmbRoundPrevious.
    ''' </summary>
    Private PreviousRound As Integer = 0

    Public Sub New()
        InitializeComponent()
        ' DoWork is attached here, not through a Handles clause, and runs on the worker thread.
        AddHandler bwHTRs.DoWork, AddressOf bwHTRs_DoWork
    End Sub

    ''' <summary>
    ''' Shared by four buttons. A click while the worker is idle starts that button's job, and a
    ''' click while it is busy requests cancellation. Because bwHTRs is shared, only one of these
    ''' printouts can run at a time.
    ''' </summary>
    Private Sub butAnalysis_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butAnalysis.Click, butKAAnalysis.Click, butLeague.Click, butHPs.Click
        sender.enabled = False
        ' Only the analysis and league printouts need a selected round. KA progress and house
        ' points start without one.
        If CurrentRound = 0 And (sender Is butAnalysis Or sender Is butLeague) Then
            MsgBox("No Round Entered")
            sender.enabled = True
            Exit Sub
        End If
        If Not bwHTRs.IsBusy Then
            ' Stored before the worker starts, so every later progress and completion event knows
            ' which printout is running.
            printout = sender.name.ToString
            CancelFlag = False
            sender.Text = "Producing Printout. Click to Cancel"
            bwHTRs.RunWorkerAsync()
        Else
            ' Cancellation is only a request. The running job must poll CancellationPending, which
            ' KAAnalysis does once per student.
            CancelFlag = True
            bwHTRs.CancelAsync()
            sender.Text = "Cancelling... Please Wait"
        End If
        ' Refreshes the house-point grid. It is skipped for butHPs because that routine resets
        ' butHPs.Text and would overwrite the "Producing Printout" caption just set.
        If sender IsNot butHPs Then chkWholeYear_CheckedChanged(sender, e)

        ' Re-enabled at once so the same button can be clicked again to cancel.
        sender.enabled = True

    End Sub

    Private Sub frmPrintouts_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

    End Sub

    Private Sub frmPrintouts_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If bwHTRs.IsBusy Then
            ' vbDefaultButton2 makes No the default answer. Yes requests cancellation and lets the
            ' close go ahead, while No sets e.Cancel and keeps the form open.
            If MsgBox("You have reports being produced in the background. Do you really want to close the application?", vbYesNo + vbCritical + vbDefaultButton2, "Background process warning") = vbYes Then
                bwHTRs.CancelAsync()
            Else
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub frmPrintouts_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The year nodes Y7 to Y13 are looked up by key under XStudents, not created, so they must
        ' already exist in the tree. Form nodes get the key "F" plus the group, and student nodes
        ' get "S" plus the student code.
        Dim tvnStudents As TreeNode = tvwStudents.Nodes("XStudents")
        Dim tvnForm, tvnStudent As TreeNode
        For k As Integer = 7 To 13
            ' For example, k = 9 builds the pattern "9%", which picks the registration groups
            ' whose name starts with 9.
            Dim dtYears As DataTable = GetDatabaseTable("Select distinct reggroup from RegistrationGroup where Reggroup like " & ToSqLTextOLE(CStr(k) & "%", "String") & " order by reggroup", dcSchool)

            Dim tvnYear As TreeNode = tvnStudents.Nodes("Y" & CStr(k))
            For Each dr As DataRow In dtYears.Rows
                tvnForm = tvnYear.Nodes.Add("F" & dr("Reggroup"), CStr(dr("RegGroup")))
                If tvnForm IsNot Nothing Then
                    Dim dtFormstudents As DataTable = GetDatabaseTable("SELECT     distinct Students.forename  + ' ' + Students.Surname as B,surname,forename,middlenames,studcode FROM Students WHERE CURRENTSTUDENT=true and registrationgroup=" & ToSqLTextOLE(tvnForm.Text, "String") & " ORDER BY  surname,forename,middlenames,studcode", dcSchool)
                    For i As Integer = 0 To dtFormstudents.Rows.Count - 1
                        ' KAAnalysis recovers the student code from this key by dropping its first
                        ' character with Mid(Name, 2).
                        tvnStudent = tvnForm.Nodes.Add("S" & dtFormstudents.Rows(i)("Studcode"), CStr(dtFormstudents.Rows(i)("B")))
                    Next
                End If

            Next

        Next
        tvnStudents.Expand()
        FreezeControl(tvSubjects)
        With tvSubjects
            .Nodes.Clear()
            .Nodes.Add("XSubjects", "Subjects")
            Dim tvnSubjects As TreeNode = .Nodes("XSubjects")
            ' The inner joins through Departments, Classes and Staff keep only faculties that have
            ' a subject with at least one class whose teacher is in Staff.
            Dim dtFaculties As DataTable = GetDatabaseTable("SELECT     distinct Faculties.facultyName as F FROM      ( ( ( Subjects INNER JOIN Faculties ON Subjects.Faculty = Faculties.FacultyName ) INNER JOIN Departments ON Subjects.Department = Departments.DepartmentName) INNER JOIN Classes ON Subjects.Subject = Classes.SUBJECT) INNER JOIN Staff ON Classes.STFFCODE = Staff.STFFCODE  ORDER BY  Faculties.facultyName", dcSchool)
            Dim tvnFaculty, tvnsubject As TreeNode
            If tvnSubjects IsNot Nothing Then
                For i = 0 To dtFaculties.Rows.Count - 1
                    ' The "F" and "B" key prefixes are how KAAnalysis tells faculty nodes from
                    ' subject nodes when collecting checked subjects.
                    tvnFaculty = tvnSubjects.Nodes.Add("F" & dtFaculties.Rows(i)("F"), CStr(dtFaculties.Rows(i)("F")))
                    If tvnFaculty IsNot Nothing Then
                        Dim dtSubjects As DataTable = GetDatabaseTable("SELECT     distinct subjects.Subject as B FROM   (((      Subjects INNER JOIN Faculties ON Subjects.Faculty = Faculties.FacultyName) INNER JOIN Departments ON Subjects.Department = Departments.DepartmentName) INNER JOIN Classes ON Subjects.Subject = Classes.SUBJECT ) INNER JOIN Staff ON Classes.STFFCODE = Staff.STFFCODE WHERE Subjects.Faculty=" & ToSqLTextOLE(dtFaculties.Rows(i)("F"), "String") & " ORDER BY  subjects.Subject", dcSchool)
                        For j = 0 To dtSubjects.Rows.Count - 1
                            tvnsubject = tvnFaculty.Nodes.Add("B" & dtSubjects.Rows(j)("B"), CStr(dtSubjects.Rows(j)("B")))
                        Next

                    End If
                Next

            End If
            tvnSubjects.Expand()
        End With
        UnFreezeControl(tvSubjects)

        FreezeControl(tvSubjects2)
        ' Builds the same faculty-subject structure a second time for tvSubjects2.
        With tvSubjects2
            .Nodes.Clear()
            .Nodes.Add("XSubjects", "Subjects")
            Dim tvnSubjects As TreeNode = .Nodes("XSubjects")
            Dim dtFaculties As DataTable = GetDatabaseTable("SELECT     distinct Faculties.facultyName as F FROM   (((      Subjects INNER JOIN Faculties ON Subjects.Faculty = Faculties.FacultyName) INNER JOIN Departments ON Subjects.Department = Departments.DepartmentName ) INNER JOIN Classes ON Subjects.Subject = Classes.SUBJECT ) INNER JOIN Staff ON Classes.STFFCODE = Staff.STFFCODE  ORDER BY  Faculties.facultyName", dcSchool)
            Dim tvnFaculty, tvnsubject As TreeNode
            If tvnSubjects IsNot Nothing Then
                For i = 0 To dtFaculties.Rows.Count - 1
                    tvnFaculty = tvnSubjects.Nodes.Add("F" & dtFaculties.Rows(i)("F"), CStr(dtFaculties.Rows(i)("F")))
                    If tvnFaculty IsNot Nothing Then
                        Dim dtSubjects As DataTable = GetDatabaseTable("SELECT     distinct subjects.Subject as B FROM   (((      Subjects INNER JOIN Faculties ON Subjects.Faculty = Faculties.FacultyName ) INNER JOIN Departments ON Subjects.Department = Departments.DepartmentName ) INNER JOIN Classes ON Subjects.Subject = Classes.SUBJECT ) INNER JOIN Staff ON Classes.STFFCODE = Staff.STFFCODE WHERE Subjects.Faculty=" & ToSqLTextOLE(dtFaculties.Rows(i)("F"), "String") & " ORDER BY  subjects.Subject", dcSchool)
                        For j = 0 To dtSubjects.Rows.Count - 1
                            tvnsubject = tvnFaculty.Nodes.Add("B" & dtSubjects.Rows(j)("B"), CStr(dtSubjects.Rows(j)("B")))
                        Next

                    End If
                Next

            End If
            tvnSubjects.Expand()
        End With
        UnFreezeControl(tvSubjects2)


        ' Each item shows the round, the Years value with its first and last character removed by
        ' mid, and the date range. The matching HTRDatesID goes into lHTRs.
        FillListControlwithID(cmbRound, "Select HTRDatesID,HTRRound & ' Years(' & mid(Years,2,len(years)-2) & ') ' & Startdate & ' - ' &  EndDate from HTRDates order by HTRRound,Years", dcSchool, 1, lHTRs)
        ' The other two round combos copy the same items in the same order. cmbRoundPrevious then
        ' gets an extra item at index 0, which shifts its indexes by one against lHTRs.
        For Each s As String In cmbRound.Items
            cmbRound2.Items.Add(s)
            cmbRoundPrevious.Items.Add(s)
        Next
        cmbRoundPrevious.Items.Insert(0, "No Previous Round")
        ' Setting the value raises ValueChanged, so both house-point handlers run here and fill
        ' the grid and caption during load.
        dtpHPTo.Value = Now
    End Sub

    Private Sub tvwStudents_AfterCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvwStudents.AfterCheck
        Dim tvnA As TreeNode = e.Node

        ' Checking or unchecking a parent node applies the same state to all of its descendants.
        If tvnA.Nodes.Count > 0 Then
            CheckChildren(tvnA)
        End If

    End Sub

    ''' <summary>
    ''' Copies the parent's Checked value to each child, then recurses into any child that has
    ''' children of its own.
    ''' </summary>
    Private Sub CheckChildren(ByVal n As TreeNode)
        Dim tvnChild As TreeNode

        For Each tvnChild In n.Nodes
            tvnChild.Checked = n.Checked
            If tvnChild.Nodes.Count > 0 Then
                CheckChildren(tvnChild)
            End If
        Next

    End Sub

    ''' <summary>
    ''' Runs on the UI thread and reads the shared fields, not e.ProgressPercentage. The guard keeps
    ''' Value within Maximum: with pbrmax = 7 and pbrcount = 3, Maximum becomes 7 and Value 3, while
    ''' a pbrcount of 8 leaves Value at 7.
    ''' </summary>
    Private Sub bwHTRs_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles bwHTRs.ProgressChanged
        If pbrmax < pbrcount Then pbrPages.Value = pbrmax
        pbrPages.Maximum = pbrmax
        If pbrcount <= pbrmax Then pbrPages.Value = pbrcount
        ' A cancel click takes effect here, so it is seen only when the job next reports progress.
        Select Case printout
            Case "butAnalysis"
                lblClass.Text = lblc
                If CancelFlag Then
                    bwHTRs.CancelAsync()
                    butAnalysis.Text = "Analysis Page"
                    wordapp.Visible = True
                End If
            Case "butLeague"
                If CancelFlag Then
                    xlapp.Visible = True
                    bwHTRs.CancelAsync()
                    butLeague.Text = "Export League Table to Excel"
                    wordapp.Visible = True
                End If

            Case "butKAAnalysis"
                lblClass.Text = lblc
                If CancelFlag Then
                    bwHTRs.CancelAsync()
                    butKAAnalysis.Text = "KA Progress"
                    If wordapp IsNot Nothing Then wordapp.Visible = True
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Runs on the UI thread once DoWork returns, whether it finished or was cancelled. It makes
    ''' the output visible and restores the button captions.
    ''' </summary>
    Private Sub bwHTRs_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bwHTRs.RunWorkerCompleted
        Select Case printout
            Case "butAnalysis"
                pbrPages.Value = 0
                wordapp.Visible = True
                lblClass.Text = "Finished"
                butAnalysis.Text = "Analysis Page"
                If e.Cancelled Then butAnalysis.Enabled = True

            Case "butLeague"
                pbrPages.Value = 0
                ' Deletes the first worksheet only while others remain, because a workbook must
                ' keep at least one sheet.
                If xlapp.Workbooks.Item(1).Worksheets.Count > 1 Then xlapp.Workbooks.Item(1).Worksheets(1).Delete
                xlapp.Visible = True
                lblClass.Text = "Finished"
                butLeague.Text = "Export League Tables to Excel"
                If e.Cancelled Then butLeague.Enabled = True

            Case "butKAAnalysis"
                xlapp.Visible = True
                lblClass.Text = "Finished"
                butKAAnalysis.Text = "KA Progress"
                If e.Cancelled Then butKAAnalysis.Enabled = True

            Case "butHPs"
                lblClass.Text = "Finished"
                butHPs.Text = "House Point Totals for the Year"
                If e.Cancelled Then butKAAnalysis.Enabled = True
        End Select
        ' Rebuilds the house-point grid and resets the butHPs caption after every job.
        chkWholeYear_CheckedChanged(sender, e)

    End Sub

    ''' <summary>
    ''' Runs synchronously on the UI thread. The local xlapp hides the shared field, so it does not
    ''' affect the background printouts.
    ''' </summary>
    Private Sub butMorningAbsences_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butMorningAbsences.Click
        Dim xlapp As Excel.Application = CreateObject("Excel.Application")
        Dim xlbk As Excel.Workbook = xlapp.Workbooks.Add
        ' Tops the workbook up to four sheets so the four colour lines below can run. For example,
        ' a new workbook with one sheet gets three more added after it.
        If xlbk.Worksheets.Count < 4 Then xlbk.Worksheets.Add(After:=xlbk.Worksheets(xlbk.Worksheets.Count), Count:=4 - xlbk.Worksheets.Count)
        xlbk.Worksheets(1).Color = Color.LightBlue
        xlbk.Worksheets(2).Color = Color.Yellow
        xlbk.Worksheets(3).Color = Color.LightGreen
        xlbk.Worksheets(4).Color = Color.FromArgb(255, 100, 100)
        Dim xlsht As Excel.Worksheet = xlbk.Sheets(1)


        Dim strOrder As String
        ' Rows with no AM mark get 999 (form order) or 'B' (name order) as their first sort key.
        ' This places them after the marked absences in either order.
        If rbForm.Checked = True Then
            strOrder = "iif( q.attendance is null , 999  ,  " & SQLVal("Students.registrationgroup", 0) & "    ), Students.Registrationgroup, Students.Surname, Students.Forename"
        Else
            strOrder = "iif( q.attendance is null , 'B'  ,  'A'     ),Students.Surname, Students.Forename," & SQLVal("Students.registrationgroup", 0) & ", Students.Registrationgroup"
        End If
        ' The right outer join keeps every current student even with no AM record for the date.
        ' The filter keeps absence codes, and it also keeps students with no mark unless
        ' chkMissing is checked. The date is written as yyyy-MM-dd between # signs, which is the
        ' Access date literal form.
        Dim dtMorningAbsences As DataTable = GetDatabaseTable("SELECT     Students.Surname, Students.Forename, Students.RegistrationGroup, Students.CurrentStudent,q.* " & _
                                                              "FROM   (SELECT     AttendanceID, STUDCODE, AttDate, Sessionname, Attendance, AttendanceNote, AbsenceReasonsList.absent    FROM    Attendance  " & _
                                                              "inner join AbsenceReasonsList on attendance.Attendance=AbsenceReasonsList.Code  " & _
                                                              "WHERE      (AttDate = #" & Format(frmMenu.calDate.Value, "yyyy-MM-dd") & "#) AND (Sessionname = 'AM') " & _
                                                              ") AS q RIGHT OUTER JOIN Students ON q.STUDCODE = Students.STUDCODE " & _
                                                              "WHERE     (Students.CurrentStudent = true) and (" & IIf(chkMissing.Checked, "", " q.Attendance is null  or ") & " q.Absent=true) ORDER BY " & strOrder, dcSchool)
        ' Row 1 holds the title and row 2 the headings, so data row i goes to sheet row i + 3.
        xlsht.Cells(1, 1).value = "Absences from AM registers for " & Format(frmMenu.calDate.Value, "ddd d MMMM yyyy")
        xlsht.Cells(2, 1).value = "Name"
        xlsht.Cells(2, 2).value = "Reason"
        For i As Integer = 0 To dtMorningAbsences.Rows.Count - 1
            xlsht.Cells(i + 3, 1).value = dtMorningAbsences.Rows(i)("forename") & " " & StrConv(dtMorningAbsences.Rows(i)("Surname"), vbUpperCase) & " (" & dtMorningAbsences.Rows(i)("Registrationgroup") & ")"
            ' Appending "" turns a null Attendance into an empty string, which is then shown as
            ' "Missing".
            xlsht.Cells(i + 3, 2).value = IIf(dtMorningAbsences.Rows(i)("Attendance") & "" = "", "Missing", dtMorningAbsences.Rows(i)("Attendance") & "")

        Next
        With xlsht
            ' The bold is applied through xlapp.Selection, so the Select must come first. A1 is
            ' selected again afterwards.
            .Rows("1:2").select()
            xlapp.Selection.Font.Bold = True
            .Columns("A:A").EntireColumn.AutoFit()
            .Columns("B:B").EntireColumn.AutoFit()
            .Range("A1").select()
            FormatExcel(.Range(.Cells(2, 1), .Cells(2, 2)))
            FormatExcel(.Range(.Cells(3, 1), .Cells(2 + dtMorningAbsences.Rows.Count, 2)))
        End With
        xlapp.Visible = True
    End Sub

    ''' <summary>
    ''' Draws a medium double border around the range and hairline lines between its cells.
    ''' </summary>
    Private Sub FormatExcel(ByVal r As Excel.Range)
        With r.Borders(Excel.XlBordersIndex.xlEdgeLeft)
            .LineStyle = Excel.XlLineStyle.xlDouble
            .ColorIndex = 0
            .TintAndShade = 0
            .Weight = Excel.XlBorderWeight.xlMedium
        End With
        With r.Borders(Excel.XlBordersIndex.xlEdgeRight)
            .LineStyle = Excel.XlLineStyle.xlDouble
            .ColorIndex = 0
            .TintAndShade = 0
            .Weight = Excel.XlBorderWeight.xlMedium
        End With
        With r.Borders(Excel.XlBordersIndex.xlEdgeTop)
            .LineStyle = Excel.XlLineStyle.xlDouble
            .ColorIndex = 0
            .TintAndShade = 0
            .Weight = Excel.XlBorderWeight.xlMedium
        End With
        With r.Borders(Excel.XlBordersIndex.xlEdgeBottom)
            .LineStyle = Excel.XlLineStyle.xlDouble
            .ColorIndex = 0
            .TintAndShade = 0
            .Weight = Excel.XlBorderWeight.xlMedium
        End With
        With r.Borders(Excel.XlBordersIndex.xlInsideHorizontal)
            .LineStyle = Excel.XlLineStyle.xlContinuous
            .ColorIndex = 0
            .TintAndShade = 0
            .Weight = Excel.XlBorderWeight.xlHairline
        End With
        With r.Borders(Excel.XlBordersIndex.xlInsideVertical)
            .LineStyle = Excel.XlLineStyle.xlContinuous
            .ColorIndex = 0
            .TintAndShade = 0
            .Weight = Excel.XlBorderWeight.xlHairline
        End With
    End Sub

    ''' <summary>
    ''' Both subject trees use the same parent-to-children check cascade as the student tree.
    ''' </summary>
    Private Sub tvSubjects_AfterCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvSubjects.AfterCheck, tvSubjects2.AfterCheck
        Dim tvnA As TreeNode = e.Node

        If tvnA.Nodes.Count > 0 Then
            CheckChildren(tvnA)
        End If
    End Sub

    ''' <summary>
    ''' Uses bwHTRs.ReportProgress and CancellationPending, so it expects to run while the worker is
    ''' busy. It joins the checked subjects of tvSubjects into a quoted, comma-separated SQL list.
    ''' It then builds a hidden Excel workbook with one sheet per year node that has a checked
    ''' student.
    ''' </summary>
    Private Sub KAAnalysis()
        Dim strSubjects As String = ""
        For Each tvnF As TreeNode In tvSubjects.Nodes("XSubjects").Nodes
            If tvnF.Name.StartsWith("F") Then
                For Each tvnB As TreeNode In tvnF.Nodes
                    If tvnB.Name.StartsWith("B") And tvnB.Checked Then
                        strSubjects &= ToSqLTextOLE(tvnB.Text, "String") & ","
                    End If
                Next
            End If
        Next
        ' Removes the trailing comma. An empty list means no subject filter in either query.
        If strSubjects > "" Then strSubjects = strSubjects.Remove(strSubjects.Length - 1)
        xlapp = CreateObject("Excel.Application")
        Dim xlbk As Excel.Workbook = xlapp.Workbooks.Add

        ' Deletes the default sheets down to one, named "Extra", so the workbook is never left
        ' without a sheet. The placeholder is removed again at the end.
        For Each xlst As Excel.Worksheet In xlbk.Worksheets
            If xlbk.Worksheets.Count > 1 Then
                xlst.Delete()
            Else
                xlst.Name = "Extra"
            End If
        Next
        xlbk.Worksheets(1).Color = Color.LightBlue
        If xlbk.Worksheets.Count >= 4 Then
            xlbk.Worksheets(2).Color = Color.Yellow
            xlbk.Worksheets(3).Color = Color.LightGreen
            xlbk.Worksheets(4).Color = Color.FromArgb(255, 100, 100)
        End If
        xlapp.Visible = False
        pbrcount = 0
        ' The progress bar counts year nodes, so pbrcount reaches pbrmax after the last year.
        pbrmax = tvwStudents.Nodes("XStudents").Nodes.Count
        For Each tvnFORM As TreeNode In tvwStudents.Nodes("XStudents").Nodes
            pbrcount += 1
            ' For example, the third of seven year nodes reports 100 * 3 / 7, which converts to
            ' 43. The bar itself is drawn from pbrcount and pbrmax.
            bwHTRs.ReportProgress((100 * pbrcount) / tvwStudents.Nodes("XStudents").Nodes.Count)

            ' Each node here is a year, its children are form nodes, and their children are
            ' student nodes.
            If Mid(tvnFORM.Name, 1, 1) = "Y" Then

                ' A sheet is added only when at least one student in the year is checked.
                Dim bool As Boolean = False
                For Each tvnYEAR As TreeNode In tvnFORM.Nodes
                    For Each tvnSUBJECT As TreeNode In tvnYEAR.Nodes
                        If tvnSUBJECT.Checked Then bool = True
                    Next
                Next

                Dim xlst As Excel.Worksheet
                If bool Then

                    ' Adds the sheet after the last existing one and names it after the year
                    ' node's text.
                    xlst = xlbk.Worksheets.Add(, xlbk.Worksheets(xlbk.Worksheets.Count))
                    xlst.Name = tvnFORM.Text
                    Dim xldt As New DataTable
                    ' Mid(Name, 2) turns a key such as "Y9" into 9, so the header includes KA
                    ' descriptors for every year up to the sheet's year.
                    xldt = GetDatabaseTable("SELECT Subject, [year], KAIndex, label, Weighting, MaxScore ,kad.kadid " & _
                                            "               FROM KAD WHERE (Year <=" & Mid(tvnFORM.Name, 2) & " ) " & _
                                            IIf(strSubjects > "", " and Subject in (" & strSubjects & ") ", "") & _
                                            " ORDER BY Subject, [Year], KAIndex", dcSchool)
                    ' The first row sets the current year and subject. A group ends wherever
                    ' either value changes.
                    Dim strYear As String = xldt.Rows(0)("Year")
                    Dim strSubject As String = xldt.Rows(0)("Subject")
                    Dim xlCount As Integer = 0
                    Dim i As Integer
                    ' Columns 1 to 3 hold surname, forename and form. In full mode descriptor i
                    ' goes to column i + 4 + xlCount, and an average column is inserted before
                    ' each new group. For example, group A with rows 0 to 2 fills columns 4 to 6;
                    ' at i = 3 column 7 becomes A's average, xlCount becomes 1, and group B starts
                    ' at column 8.
                    For i = 0 To xldt.Rows.Count - 1
                        ' A change of year or of subject starts a new average column.
                        If strYear <> xldt.Rows(i)("Year") Or strSubject <> xldt.Rows(i)("Subject") Then

                            ' Row 2 holds "Year y subject". Student rows later find their average
                            ' column by matching exactly this text.
                            xlst.Cells(1, IIf(chkJustAverage.Checked, 0, i) + 4 + xlCount) = "Y" & strYear
                            xlst.Cells(2, IIf(chkJustAverage.Checked, 0, i) + 4 + xlCount) = "Year " & strYear & " " & strSubject
                            xlst.Columns(IIf(chkJustAverage.Checked, 0, i) + 4 + xlCount).horizontalalignment = Excel.XlHAlign.xlHAlignCenter
                            xlst.Columns(IIf(chkJustAverage.Checked, 0, i) + 4 + xlCount).font.bold = True
                            xlCount += 1
                            strYear = xldt.Rows(i)("Year")
                            strSubject = xldt.Rows(i)("Subject")
                        End If
                        If Not chkJustAverage.Checked Then
                            ' Row 1 holds the KADID, which is how each student's level is matched
                            ' to its column.
                            xlst.Cells(1, i + 4 + xlCount) = xldt.Rows(i)("KADID")
                            ' Year 2 descriptors are labelled as the baseline instead of by their
                            ' label.
                            xlst.Cells(2, i + 4 + xlCount) = xldt.Rows(i)("Subject") & " " & IIf(xldt.Rows(i)("Year") = 2, ": BASELINE", xldt.Rows(i)("Year") & ": " & xldt.Rows(i)("label"))
                            xlst.Columns(i + 4 + xlCount).horizontalalignment = Excel.XlHAlign.xlHAlignCenter
                        End If
                    Next
                    ' Writes the last group's average column. After the For loop i equals
                    ' Rows.Count, so with 5 rows and xlCount = 1 the column is 5 + 4 + 1 = 10.
                    If True Then
                        xlst.Cells(1, IIf(chkJustAverage.Checked, 0, i) + 4 + xlCount) = "Y" & strYear
                        xlst.Cells(2, IIf(chkJustAverage.Checked, 0, i) + 4 + xlCount) = "Year " & strYear & " " & strSubject
                        xlst.Columns(IIf(chkJustAverage.Checked, 0, i) + 4 + xlCount).horizontalalignment = Excel.XlHAlign.xlHAlignCenter
                        xlst.Columns(IIf(chkJustAverage.Checked, 0, i) + 4 + xlCount).font.bold = True
                        ' Row 2 is turned 90 degrees and wrapped, at 100 points high, so the long
                        ' headings fit the 8-wide columns.
                        With xlst.Cells.Range("2:2")
                            .Orientation = 90
                            .wraptext = True
                            .RowHeight = 100
                            .ColumnWidth = 8
                        End With

                    End If

                    ' Counts the checked students written so far. Rows 1 and 2 are headers, so
                    ' student r goes to row r + 2.
                    Dim r As Integer = 0
                    For Each tvnYEAR As TreeNode In tvnFORM.Nodes
                        For Each tvnSTUDENT As TreeNode In tvnYEAR.Nodes
                            ' Checked once per student, and it returns immediately, leaving the
                            ' workbook as built so far.
                            If bwHTRs.CancellationPending Then Exit Sub
                            If tvnSTUDENT.Checked Then
                                r += 1
                                lblc = tvnSTUDENT.Text
                                ' Reports again so ProgressChanged shows the current student in
                                ' lblClass.
                                bwHTRs.ReportProgress((100 * pbrcount) / tvwStudents.Nodes("XStudents").Nodes.Count)
                                ' Ordered by subject, year and index, the same order as the
                                ' header. This lets the column search below move only forward.
                                Dim dtKA As DataTable = GetDatabaseTable("SELECT students.surname, students.forename, students.registrationgroup, KA.STUDCODE, kad.kadid,KAD.Subject, KAD.Year as y, KAD.KAIndex, KAD.Description, KA.KALevel, KAD.Weighting, KAD.MaxScore, KAGrade.KAGradeValue " & _
                                                                          "FROM  students inner join ((KA INNER JOIN     KAD ON KA.KADID = KAD.KADID) LEFT OUTER JOIN              KAGrade ON KA.KALevel = KAGrade.KAGradeDescriptor) " & _
                                                                          "on students.studcode= ka.studcode " & _
                                                                          "WHERE (KA.STUDCODE = " & ToSqLTextOLE(Mid(tvnSTUDENT.Name, 2), "String") & " ) AND (KAD.Year >1)  " & _
                                                                          IIf(strSubjects > "", " and Subject in (" & strSubjects & ") ", "") & _
                                                                          " ORDER BY KAD.Subject, KAD.Year, KAD.KAIndex", dcSchool)
                                ' Column cursor for this student. It only moves right, so each
                                ' level is searched for from where the previous one was found.
                                Dim c As Integer = 4
                                Dim kalevels As New List(Of String)
                                If dtKA IsNot Nothing Then
                                    If dtKA.Rows.Count > 0 Then
                                        xlst.Cells(r + 2, 1) = dtKA.Rows(0)("surname")
                                        xlst.Cells(r + 2, 2) = dtKA.Rows(0)("forename")
                                        xlst.Cells(r + 2, 3) = dtKA.Rows(0)("registrationgroup")
                                        Dim st As String = dtKA.Rows(0)("y")
                                        strSubject = dtKA.Rows(0)("Subject")
                                        For j As Integer = 0 To dtKA.Rows.Count - 1
                                            ' When a group ends, the levels gathered for it are
                                            ' turned into an average. The average is placed in the
                                            ' row-2 column titled "Year st subject", and the
                                            ' search stops at the first empty header cell.
                                            If st <> dtKA.Rows(j)("y") Or strSubject <> dtKA.Rows(j)("subject") Then
                                                Dim xlstr As String = CreateKAAverage(kalevels, Val(st))
                                                Dim xlcl As Integer = 4
                                                Do While xlst.Cells(2, xlcl).value & "" > ""
                                                    If xlst.Cells(2, xlcl).value.ToString = "Year " & st & " " & strSubject Then
                                                        xlst.Cells(r + 2, xlcl) = xlstr
                                                        Exit Do
                                                    End If
                                                    xlcl += 1
                                                Loop
                                                kalevels.Clear()
                                                st = dtKA.Rows(j)("y")
                                                strSubject = dtKA.Rows(j)("Subject")
                                            End If
                                            kalevels.Add(dtKA.Rows(j)("KALevel"))
                                            ' In average-only mode the per-descriptor columns do
                                            ' not exist, so only the average is collected.
                                            If chkJustAverage.Checked Then Continue For

                                            ' If a KADID is not in row 1, the loop stops at the
                                            ' first blank header, and c stays there for this
                                            ' student's remaining rows.
                                            Do While xlst.Cells(1, c).value & "" > ""
                                                If CStr(xlst.Cells(1, c).value) = CStr(dtKA.Rows(j)("KADID")) Then
                                                    xlst.Cells(r + 2, c) = dtKA.Rows(j)("KALevel")
                                                    Exit Do
                                                End If
                                                c += 1
                                            Loop
                                        Next
                                        ' Writes the average for the student's last group, which
                                        ' the change test inside the loop never reaches.
                                        If True Then
                                            Dim xlstr As String = CreateKAAverage(kalevels, Val(st))
                                            Dim xlcl As Integer = 4
                                            Do While xlst.Cells(2, xlcl).value & "" > ""
                                                If xlst.Cells(2, xlcl).value.ToString = "Year " & st & " " & strSubject Then
                                                    xlst.Cells(r + 2, xlcl) = xlstr
                                                    Exit Do
                                                End If
                                                xlcl += 1
                                            Loop
                                            kalevels.Clear()

                                        End If
                                    End If

                                End If
                            End If

                        Next
                    Next
                    xlst.Columns("A:A").EntireColumn.AutoFit()
                End If
            End If
        Next
        ' Removes the "Extra" placeholder once at least one year sheet exists.
        If xlbk.Worksheets("Extra") IsNot Nothing Then
            If xlbk.Worksheets.Count > 1 Then xlbk.Worksheets("Extra").Delete()
        End If

    End Sub

    ''' <summary>
    ''' Handles the whole-year box and both date pickers, and is also called after each job. It sets
    ''' the caption and range visibility, then reloads the grid as an Access crosstab with one row
    ''' per house, a Totals column and one column per year.
    ''' </summary>
    Private Sub chkWholeYear_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkWholeYear.CheckedChanged, dtpHPFrom.ValueChanged, dtpHPTo.ValueChanged
        FreezeControl(dgvHP)
        gbHPRange.Visible = Not chkWholeYear.Checked
        If chkWholeYear.Checked Then
            butHPs.Text = "House Point Totals for the Year grouped by subject and year"
        Else
            butHPs.Text = "House Point Totals grouped by subject and year for " & Format(dtpHPFrom.Value, "dd MMM yyyy") & " to " & Format(dtpHPTo.Value, "dd MMM yyyy")
        End If

        gbHPRange.Visible = Not chkWholeYear.Checked
        dgvHP.Columns.Clear()

        If chkWholeYear.Checked Then
            ' The year is the first two characters of the group when it starts with '1' and the
            ' first character otherwise. For example, "10B" gives 10 and "8C" gives 8.
            FillTable(dgvHP, "  TRANSFORM First(q1.HPs) AS FirstOfHPs " & _
                      "SELECT q1.House, Sum(q1.HPs) AS Totals " & _
                      "FROM (SELECT     iif( mid(Students.RegistrationGroup, 1, 1) = '1' , mid(Students.RegistrationGroup, 1, 2) , mid(Students.RegistrationGroup, 1, 1)  ) AS [Year],  Students.HouseMember as [House], " & _
                      "SUM(FormFile.HP) AS HPs " & _
                      "FROM         FormFile INNER JOIN Students ON FormFile.STUDCODE = Students.STUDCODE " & _
                      "GROUP BY iif( mid(Students.RegistrationGroup, 1, 1) = '1' , mid(Students.RegistrationGroup, 1, 2) , mid(Students.RegistrationGroup, 1, 1)  ), Students.HouseMember)  AS q1 " & _
                      "GROUP BY q1.House ORDER BY q1.House, val(q1.Year) PIVOT val(q1.Year)", dcSchool)
        Else
            ' Both date bounds are inclusive.
            FillTable(dgvHP, "  TRANSFORM First(q1.HPs) AS FirstOfHPs " & _
                      "SELECT q1.House, Sum(q1.HPs) AS Totals " & _
                      "FROM (SELECT     iif( mid(Students.RegistrationGroup, 1, 1) = '1' , mid(Students.RegistrationGroup, 1, 2) , mid(Students.RegistrationGroup, 1, 1)  ) AS [Year],  Students.HouseMember as [House], " & _
                      "SUM(FormFile.HP) AS HPs " & _
                      "FROM         FormFile INNER JOIN Students ON FormFile.STUDCODE = Students.STUDCODE " & _
                      "where formfile.FFDate >= " & ToSqLTextOLE(dtpHPFrom.Value, "Date") & " AND " & _
                      "formfile.FFDate <= " & ToSqLTextOLE(dtpHPTo.Value, "Date") & " " & _
                      "GROUP BY iif( mid(Students.RegistrationGroup, 1, 1) = '1' , mid(Students.RegistrationGroup, 1, 2) , mid(Students.RegistrationGroup, 1, 1)  ), Students.HouseMember)  AS q1 " & _
                      "GROUP BY q1.House ORDER BY q1.House, val(q1.Year) PIVOT val(q1.Year)", dcSchool)
        End If
        UnFreezeControl(dgvHP)
        dgvHP.Refresh()
    End Sub

    ''' <summary>
    ''' Runs on the same date-picker events as chkWholeYear_CheckedChanged, which also sets
    ''' butHPs.Text.
    ''' </summary>
    Private Sub dtpHPFrom_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpHPFrom.ValueChanged, dtpHPTo.ValueChanged
        butHPs.Text = "House Point Totals for " & Format(dtpHPFrom.Value, "dd MMM yyyy") & " to " & Format(dtpHPTo.Value, "dd MMM yyyy")
    End Sub

    ''' <summary>
    ''' Disabled while copying so a second click cannot start another export.
    ''' </summary>
    Private Sub butExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butExport.Click
        butExport.Enabled = False

        Dim xlExportApp As New Microsoft.Office.Interop.Excel.Application
        Dim xlWorkBook As Microsoft.Office.Interop.Excel.Workbook
        Dim xlWorkSheet As Microsoft.Office.Interop.Excel.Worksheet
        xlWorkBook = xlExportApp.Workbooks.Add()
        xlWorkSheet = xlWorkBook.Sheets(1)

        With xlWorkSheet
            ' Row 1 gets the column names and the grid rows start at row 2. Appending "" turns
            ' missing cell values into empty text.
            For q = 0 To dgvHP.Columns.Count - 1
                .Cells(1, q + 1) = dgvHP.Columns(q).Name & ""
            Next
            For i = 0 To dgvHP.Columns.Count - 1
                For Q1 = 0 To dgvHP.Rows.Count - 1
                    .Cells(Q1 + 2, i + 1) = dgvHP.Rows(Q1).Cells(i).Value & ""
                Next
            Next
        End With
        xlExportApp.Visible = True
        butExport.Enabled = True

    End Sub

    Private Sub butAbsenceSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butAbsenceSend.Click

    End Sub

    Private Sub cmbRound_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbRound.SelectedIndexChanged
        ' cmbRound and cmbRound2 both write CurrentRound, so the most recent selection in either
        ' combo is the one used.
        CurrentRound = lHTRs(cmbRound.SelectedIndex)
    End Sub

    Private Sub cmbRoundPrevious_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbRoundPrevious.SelectedIndexChanged
        If cmbRoundPrevious.SelectedIndex = 0 Then
            PreviousRound = 0
        Else
            ' Subtracts one to skip the inserted "No Previous Round" item. For example, index 3
            ' reads lHTRs(2).
            PreviousRound = lHTRs(cmbRoundPrevious.SelectedIndex - 1)
        End If
    End Sub

    Private Sub cmbRound2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbRound2.SelectedIndexChanged
        CurrentRound = lHTRs(cmbRound2.SelectedIndex)
    End Sub

    Private Sub tbHP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbHP.Click

    End Sub

End Class
