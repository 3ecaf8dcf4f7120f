Imports Microsoft.Office.Interop

''' <summary>
''' The printouts bwHTRs makes for the button in printout: the analysis page of a review round
''' (Word), the round's league tables (Excel), KA progress (KAAnalysis) and house-point totals
''' (Excel). A review's field value scores its place in the field's HTRFields.ListValues (1 for
''' the first); a pupil's score is the mean over the reviewed classes, each class counting once
''' ("Equal") or once per timetabled lesson ("By Lessons"). The pupils are those ticked in the
''' Students tree, or everyone in the round's years when none is ticked; lAbsent keeps the codes
''' of those without a scored review.
''' </summary>
Partial Public Class frmPrintouts

    ''' <summary>
    ''' Runs on the worker thread, so every control value it needs is first copied through Invoke on
    ''' the UI thread; the chosen printout is then built from those copies.
    ''' </summary>
    Private Sub bwHTRs_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        Dim top As Integer, byLessons As Boolean, whole As Boolean, d1 As Date, d2 As Date
        Dim students As New HashSet(Of String), subjects As New List(Of String)
        Invoke(New Action(Sub()
                              ' Val gives 0 for text that isn't a number, which leaves the league
                              ' tables' top and bottom blocks empty.
                              top = Val(txtTop.Text)
                              byLessons = RadioButton1.Checked
                              whole = chkWholeYear.Checked
                              d1 = dtpHPFrom.Value.Date
                              d2 = dtpHPTo.Value.Date
                              ' The Students tree is three levels deep (year, form, pupil); each
                              ' ticked pupil's node name, minus its first character, is kept and
                              ' matched against STUDCODE.
                              For Each y As TreeNode In tvwStudents.Nodes("XStudents").Nodes
                                  For Each f As TreeNode In y.Nodes
                                      For Each s As TreeNode In f.Nodes
                                          If s.Checked Then students.Add(Mid(s.Name, 2))
                                      Next
                                  Next
                              Next
                              ' Subjects are two levels deep and are kept by their displayed text,
                              ' which HousePointTotals compares with Classes.Subject.
                              For Each f As TreeNode In tvSubjects2.Nodes("XSubjects").Nodes
                                  For Each b As TreeNode In f.Nodes
                                      If b.Checked Then subjects.Add(b.Text)
                                  Next
                              Next
                          End Sub))
        ' printout holds the name of the button that started the run.
        Select Case printout
            Case "butAnalysis"
                wordapp = New Word.Application
                AnalysisPage(students)
            Case "butLeague"
                xlapp = New Excel.Application
                ' A Word instance left from an earlier run is reused.
                If wordapp Is Nothing Then wordapp = New Word.Application
                LeagueTables(students, top, byLessons)
            Case "butKAAnalysis"
                KAAnalysis()
            Case "butHPs"
                HousePointTotals(subjects, whole, d1, d2)
        End Select
        ' Setting e.Cancel lets RunWorkerCompleted see a cancelled run through e.Cancelled;
        ' AnalysisPage and LeagueTables stop at their next year when cancellation is pending.
        e.Cancel = bwHTRs.CancellationPending
    End Sub

    ''' <summary>
    ''' The reviews of round r for the pupils (all when none), with each pupil's mean score in
    ''' scores and those in the round's years without one in lAbsent. years gets the round's years.
    ''' </summary>
    Private Function RoundReviews(ByVal r As Integer, ByVal students As HashSet(Of String), ByVal byLessons As Boolean, ByRef scores As Dictionary(Of String, Double), ByRef years As List(Of Integer)) As DataTable
        ' Fetches only current pupils' reviews in round r, each joined to its class's subject and
        ' the pupil's name and form.
        Dim t As DataTable = GetDatabaseTable("SELECT HTRs.*, Classes.Subject AS ClassSubject, Students.Surname AS SName, Students.Forename AS FName, Students.RegistrationGroup AS RGroup FROM (HTRs INNER JOIN Classes ON HTRs.CLSSCODE = Classes.CLSSCODE) INNER JOIN Students ON HTRs.STUDCODE = Students.STUDCODE WHERE HTRs.DatesID = " & r & " AND Students.CurrentStudent = true ORDER BY Students.Surname, Students.Forename", dcSchool)
        Dim lessons As New Dictionary(Of String, Integer)
        If byLessons Then
            ' A class's lesson count is its number of Timetable rows, which becomes the class's
            ' weight when byLessons is set.
            For Each l As DataRow In GetDatabaseTable("SELECT CLSSCODE, Count(*) AS n FROM Timetable GROUP BY CLSSCODE", dcSchool).Rows
                lessons(l("CLSSCODE") & "") = l("n")
            Next
        End If
        years = New List(Of Integer)
        ' The round's Years text is split on slashes; for example, 7/8/9 gives 7, 8 and 9, and any
        ' piece that isn't a positive number is dropped.
        For Each y As String In (LookUpInfo("SELECT Years FROM HTRDates WHERE HTRDatesID = " & r, 0, 0, dcSchool) & "").Split("/"c)
            If Val(y) > 0 Then years.Add(Val(y))
        Next
        t.Columns.Add("Score", GetType(Double))
        Dim fields As Dictionary(Of String, List(Of String)) = ReviewFields()
        Dim sum As New Dictionary(Of String, Double), weight As New Dictionary(Of String, Double)
        ' Runs backwards so that removing a row doesn't shift the rows still to be visited.
        For i As Integer = t.Rows.Count - 1 To 0 Step -1
            Dim row As DataRow = t.Rows(i)
            If students.Count > 0 AndAlso Not students.Contains(row("STUDCODE") & "") Then
                t.Rows.RemoveAt(i)
                Continue For
            End If
            Dim s As Double = 0, n As Integer = 0
            For Each f As KeyValuePair(Of String, List(Of String)) In fields
                ' The value is upper-cased to match the upper-cased list, so case doesn't matter;
                ' a field that HTRs lacks, or a value not in the list, adds nothing.
                If t.Columns.Contains(f.Key) AndAlso f.Value.IndexOf(UCase(row(f.Key) & "")) >= 0 Then
                    s += f.Value.IndexOf(UCase(row(f.Key) & "")) + 1
                    n += 1
                End If
            Next
            ' A review with no scored field keeps a blank Score and counts towards no pupil's
            ' mean.
            If n = 0 Then Continue For
            row("Score") = s / n
            Dim w As Double = 1
            ' Under By Lessons, a class with no Timetable rows weighs 0, so its reviews drop out
            ' of the mean.
            If byLessons Then w = If(lessons.ContainsKey(row("CLSSCODE") & ""), lessons(row("CLSSCODE") & ""), 0)
            Dim k As String = row("STUDCODE") & ""
            ' For example, a pupil scoring 2 in a class with 3 lessons and 4 in a class with 1
            ' lesson gets (6 + 4) / 4 = 2.5 by lessons, but (2 + 4) / 2 = 3 with equal weighting.
            sum(k) = If(sum.ContainsKey(k), sum(k), 0) + w * s / n
            weight(k) = If(weight.ContainsKey(k), weight(k), 0) + w
        Next
        scores = New Dictionary(Of String, Double)
        For Each k As String In sum.Keys
            ' A total weight of 0 gives no score, so that pupil is listed in lAbsent below.
            If weight(k) > 0 Then scores(k) = sum(k) / weight(k)
        Next
        ' lAbsent is shared with the printout methods and rebuilt on each call, so it reflects the
        ' last round asked for.
        lAbsent.Clear()
        For Each p As DataRow In GetDatabaseTable("SELECT STUDCODE, RegistrationGroup FROM Students WHERE CurrentStudent = true ORDER BY Surname, Forename", dcSchool).Rows
            ' The year is Val of the registration group, so 9A gives 9 and 10B gives 10, and it
            ' must be one of the round's years.
            If years.Contains(Val(p("RegistrationGroup") & "")) AndAlso (students.Count = 0 OrElse students.Contains(p("STUDCODE") & "")) AndAlso Not scores.ContainsKey(p("STUDCODE") & "") Then lAbsent.Add(p("STUDCODE") & "")
        Next
        Return t
    End Function

    ''' <summary>The review fields that take a value from a list, with their values in order (upper case).</summary>
    Private Function ReviewFields() As Dictionary(Of String, List(Of String))
        Dim d As New Dictionary(Of String, List(Of String))
        For Each f As DataRow In GetDatabaseTable("SELECT FieldName, ListValues FROM HTRFields WHERE ListValues > '' ORDER BY DisplayOrder", dcSchool).Rows
            ' A field name listed twice keeps its last row's values; empty pieces between slashes
            ' are dropped, so positions count only real values.
            d(f("FieldName") & "") = New List(Of String)(UCase(CStr(f("ListValues") & "")).Split(New Char() {"/"c}, StringSplitOptions.RemoveEmptyEntries))
        Next
        Return d
    End Function

    Private Function RoundName(ByVal r As Integer) As String
        Dim t As DataTable = GetDatabaseTable("SELECT HTRRound, StartDate, EndDate FROM HTRDates WHERE HTRDatesID = " & r, dcSchool)
        ' An unknown round gives an empty name.
        If t.Rows.Count = 0 Then Return ""
        Return "Round " & t.Rows(0)("HTRRound") & " (" & Format(t.Rows(0)("StartDate"), "d MMM yyyy") & " to " & Format(t.Rows(0)("EndDate"), "d MMM yyyy") & ")"
    End Function

    Private Sub WordLine(ByVal doc As Word.Document, ByVal text As String, ByVal bold As Boolean)
        ' Paragraphs.Add appends a paragraph at the end of the document, which the text then
        ' fills.
        Dim p As Word.Paragraph = doc.Paragraphs.Add()
        p.Range.Text = text
        p.Range.Font.Bold = bold
    End Sub

    ''' <summary>
    ''' Per year of the round, a table of subjects with their number of reviews, the mean score of
    ''' each review field and the causes for concern, then the pupils not reviewed.
    ''' </summary>
    Private Sub AnalysisPage(ByVal students As HashSet(Of String))
        Dim scores As Dictionary(Of String, Double) = Nothing, years As List(Of Integer) = Nothing
        ' The analysis always weights classes equally; the pupils' scores here serve only to count
        ' who was reviewed.
        Dim t As DataTable = RoundReviews(CurrentRound, students, False, scores, years)
        Dim fields As Dictionary(Of String, List(Of String)) = ReviewFields()
        Dim doc As Word.Document = wordapp.Documents.Add()
        WordLine(doc, "Review Analysis: " & RoundName(CurrentRound), True)
        pbrmax = years.Count
        pbrcount = 0
        For Each y As Integer In years
            If bwHTRs.CancellationPending Then Exit Sub
            pbrcount += 1
            lblc = "Year " & y
            ' Progress is the share of years done; for example, the second of four years reports
            ' 50.
            bwHTRs.ReportProgress(100 * pbrcount / Math.Max(pbrmax, 1))
            ' Sorting by ClassSubject makes the distinct subjects below come out in alphabetical
            ' order.
            Dim rows As List(Of DataRow) = t.Select("", "ClassSubject").Where(Function(r) Val(r("RGroup") & "") = y).ToList
            Dim subj As List(Of String) = rows.Select(Function(r) CStr(r("ClassSubject") & "")).Distinct.ToList
            ' Counts the pupils who have a score and at least one review in this year's rows.
            WordLine(doc, "Year " & y & ": " & scores.Keys.Where(Function(k) rows.Exists(Function(r) r("STUDCODE") & "" = k)).Count & " pupils reviewed", True)
            ' Rows are the header, one per subject and an All subjects total; columns are Subject,
            ' Reviews, one per field and CFC. For example, 4 subjects and 3 fields make a 6 by 6
            ' table.
            Dim tb As Word.Table = doc.Tables.Add(doc.Paragraphs.Add().Range, subj.Count + 2, fields.Count + 3)
            tb.Cell(1, 1).Range.Text = "Subject"
            tb.Cell(1, 2).Range.Text = "Reviews"
            tb.Cell(1, fields.Count + 3).Range.Text = "CFC"
            ' The pass where i equals subj.Count is the All subjects row, taken over every review
            ' of the year.
            For i As Integer = 0 To subj.Count
                Dim these As List(Of DataRow) = If(i < subj.Count, rows.FindAll(Function(r) r("ClassSubject") & "" = subj(i)), rows)
                tb.Cell(i + 2, 1).Range.Text = If(i < subj.Count, subj(i), "All subjects")
                tb.Cell(i + 2, 2).Range.Text = these.Count
                Dim c As Integer = 3
                For Each f As KeyValuePair(Of String, List(Of String)) In fields
                    ' The header cell is rewritten on each pass with the same text.
                    tb.Cell(1, c).Range.Text = f.Key
                    ' Each value scores its list position plus one; values not in the list give 0
                    ' and are left out of the mean.
                    Dim v As List(Of Integer) = these.Where(Function(r) t.Columns.Contains(f.Key)).Select(Function(r) f.Value.IndexOf(UCase(r(f.Key) & "")) + 1).Where(Function(x) x > 0).ToList
                    If v.Count > 0 Then tb.Cell(i + 2, c).Range.Text = Format(v.Average, "0.0")
                    c += 1
                Next
                ' Counts reviews whose CFC field isn't blank, so HTRs must have a CFC column.
                tb.Cell(i + 2, c).Range.Text = these.Where(Function(r) r("CFC") & "" > "").Count
            Next
        Next
        ' Each absent pupil's name and form are looked up with one query per pupil.
        If lAbsent.Count > 0 Then WordLine(doc, "Not reviewed: " & String.Join(", ", lAbsent.Select(Function(s) LookUpInfo("SELECT Forename & ' ' & Surname & ' (' & RegistrationGroup & ')' FROM Students WHERE STUDCODE = " & ToSqLTextOLE(s, "String"), 0, 0, dcSchool) & "")), False)
    End Sub

    ''' <summary>
    ''' A sheet per year of the round: the top and the bottom pupils by score (lowest first), with
    ''' the previous round's score and the change (a fall in score is a rise), then those not reviewed.
    ''' </summary>
    Private Sub LeagueTables(ByVal students As HashSet(Of String), ByVal top As Integer, ByVal byLessons As Boolean)
        Dim old As Dictionary(Of String, Double) = Nothing, scores As Dictionary(Of String, Double) = Nothing, years As List(Of Integer) = Nothing
        ' The previous round is read first because RoundReviews rewrites lAbsent and years on each
        ' call; reading the current round last leaves both set for the current round.
        If PreviousRound > 0 Then RoundReviews(PreviousRound, students, byLessons, old, years)
        Dim t As DataTable = RoundReviews(CurrentRound, students, byLessons, scores, years)
        Dim xlbk As Excel.Workbook = xlapp.Workbooks.Add
        ' The new workbook is cut down to one sheet; each year's sheet is then added after the
        ' last one.
        Do While xlbk.Worksheets.Count > 1
            xlbk.Worksheets(xlbk.Worksheets.Count).Delete()
        Loop
        pbrmax = years.Count
        pbrcount = 0
        For Each y As Integer In years
            If bwHTRs.CancellationPending Then Exit Sub
            pbrcount += 1
            lblc = "Year " & y
            bwHTRs.ReportProgress(100 * pbrcount / Math.Max(pbrmax, 1))
            Dim sh As Excel.Worksheet = xlbk.Worksheets.Add(, xlbk.Worksheets(xlbk.Worksheets.Count))
            sh.Name = "Year " & y
            sh.Cells(1, 1) = "Year " & y & " league table, " & RoundName(CurrentRound) & ", " & If(byLessons, "weighted by lessons", "subjects weighted equally")
            Dim head As String() = {"Position", "Name", "Form", "Score", "Previous", "Change"}
            For c As Integer = 0 To 5
                sh.Cells(2, c + 1) = head(c)
            Next
            ' A pupil belongs to year y when any of their review rows has that form year; sorting
            ' ascending puts the lowest score at position 1.
            Dim ranked As List(Of String) = scores.Keys.Where(Function(k) t.Select("STUDCODE = '" & k.Replace("'", "''") & "'").Any(Function(r) Val(r("RGroup") & "") = y)).OrderBy(Function(k) scores(k)).ToList
            Dim shown As New List(Of Integer)
            For i As Integer = 0 To ranked.Count - 1
                ' Keeps the first and last top positions without repeats; for example, 10 pupils
                ' with top 3 show indexes 0, 1, 2, 7, 8 and 9, while 5 pupils with top 3 show all
                ' five once.
                If i < top Or i >= ranked.Count - top Then shown.Add(i)
            Next
            Dim row As Integer = 3
            For Each i As Integer In shown
                ' The Bottom label goes before the entry at place top in shown; for example, with
                ' 10 pupils and top 3 it comes just before position 8 (index 7).
                If i >= top And shown.IndexOf(i) = top Then
                    sh.Cells(row, 1) = "Bottom " & top
                    row += 1
                End If
                ' Name and form come from the pupil's first review row.
                Dim p As DataRow = t.Select("STUDCODE = '" & ranked(i).Replace("'", "''") & "'")(0)
                sh.Cells(row, 1) = i + 1
                sh.Cells(row, 2) = p("FName") & " " & p("SName")
                sh.Cells(row, 3) = p("RGroup") & ""
                sh.Cells(row, 4) = Math.Round(scores(ranked(i)), 2)
                If old IsNot Nothing AndAlso old.ContainsKey(ranked(i)) Then
                    sh.Cells(row, 5) = Math.Round(old(ranked(i)), 2)
                    ' For example, a previous score of 2.5 and a current score of 2.0 give a
                    ' change of 0.5.
                    sh.Cells(row, 6) = Math.Round(old(ranked(i)) - scores(ranked(i)), 2)
                End If
                row += 1
            Next
            For Each s As String In lAbsent
                Dim p As DataTable = GetDatabaseTable("SELECT Forename & ' ' & Surname AS N, RegistrationGroup FROM Students WHERE STUDCODE = " & ToSqLTextOLE(s, "String"), dcSchool)
                ' lAbsent holds every year's unreviewed pupils, so only those in year y are listed
                ' on this sheet.
                If p.Rows.Count = 0 OrElse Val(p.Rows(0)(1) & "") <> y Then Continue For
                sh.Cells(row, 1) = "Not reviewed"
                sh.Cells(row, 2) = p.Rows(0)(0) & ""
                sh.Cells(row, 3) = p.Rows(0)(1) & ""
                row += 1
            Next
            ' Math.Max keeps the formatted range to at least the header row when no pupil is
            ' listed.
            FormatExcel(sh.Range(sh.Cells(2, 1), sh.Cells(Math.Max(row - 1, 2), 6)))
        Next
    End Sub

    ''' <summary>
    ''' House points (FormFile.HP) in the chosen subjects (all when none) over the year or the
    ''' chosen dates: a row per subject, a column per year group and a total.
    ''' </summary>
    Private Sub HousePointTotals(ByVal subjects As List(Of String), ByVal whole As Boolean, ByVal d1 As Date, ByVal d2 As Date)
        ' Without the whole-year tick, only house points dated from d1 to d2, both days included,
        ' are summed.
        Dim t As DataTable = GetDatabaseTable("SELECT Classes.Subject, Students.RegistrationGroup, Sum(FormFile.HP) AS HPs FROM (FormFile INNER JOIN Classes ON FormFile.CLSSCODE = Classes.CLSSCODE) INNER JOIN Students ON FormFile.STUDCODE = Students.STUDCODE" &
                                              If(whole, "", " WHERE FormFile.FFDate >= " & ToSqLTextOLE(d1, "Date") & " AND FormFile.FFDate <= " & ToSqLTextOLE(d2, "Date")) &
                                              " GROUP BY Classes.Subject, Students.RegistrationGroup ORDER BY Classes.Subject", dcSchool)
        xlapp = New Excel.Application
        Dim sh As Excel.Worksheet = xlapp.Workbooks.Add.Worksheets(1)
        sh.Cells(1, 1) = "House points by subject and year" & If(whole, "", " from " & Format(d1, "d MMM yyyy") & " to " & Format(d2, "d MMM yyyy"))
        sh.Cells(2, 1) = "Subject"
        ' Years 7 to 13 take columns 2 to 8, as column y − 5; for example, Y9 is column 4.
        For y As Integer = 7 To 13
            sh.Cells(2, y - 5) = "Y" & y
        Next
        sh.Cells(2, 9) = "Total"
        Dim row As Integer = 2
        Dim last As String = Nothing
        ' Rows come ordered by subject, so each subject's groups are adjacent and a new sheet row
        ' starts whenever the subject changes; the subject filter is applied here rather than in
        ' the query.
        For Each r As DataRow In t.Rows
            If subjects.Count > 0 AndAlso Not subjects.Contains(r("Subject") & "") Then Continue For
            If r("Subject") & "" <> last Then
                row += 1
                last = r("Subject") & ""
                sh.Cells(row, 1) = last
                sh.Cells(row, 9) = 0
            End If
            Dim y As Integer = Val(r("RegistrationGroup") & "")
            ' Forms of the same year add into one cell, so 9A and 9B both go into column 4; a year
            ' outside 7 to 13 gets no column but still counts in the total below.
            If y >= 7 And y <= 13 Then sh.Cells(row, y - 5) = Val(sh.Cells(row, y - 5).value & "") + Val(r("HPs") & "")
            sh.Cells(row, 9) = Val(sh.Cells(row, 9).value & "") + Val(r("HPs") & "")
        Next
        FormatExcel(sh.Range(sh.Cells(2, 1), sh.Cells(row, 9)))
        ' Excel is shown only once the sheet is complete.
        xlapp.Visible = True
    End Sub
End Class
