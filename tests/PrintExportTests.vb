Imports System.Drawing.Printing
Imports System.Reflection
Imports Microsoft.Office.Interop

Public Class PrintExportTests
    ''' <summary>
    ''' Opens the screen in the menu window, presses the toolbar's Print / Word / Excel caption and, once DialogWord is
    ''' shown, presses its OK (after <paramref name="before"/>); returns the dialog.
    ''' </summary>
    Private Shared Function Export(ByVal m As frmMenu, ByVal screen As String, ByVal caption As String, Optional ByVal before As Action(Of DialogWord) = Nothing, Optional ByVal flag As String = "") As DialogWord
        ' The form is made as the menu makes it, by name with "F" and the flag, and is made the
        ' menu's MDI child before ButtonClick runs.
        Dim f As SAForm = CType(CreateForm(screen, "F"), SAForm)
        f.StartFlag = flag
        f.MdiParent = m
        f.Show()
        Dim d As DialogWord = Nothing
        Dim failure As Exception = Nothing
        Dim h As EventHandler = Nothing
        ' ButtonClick shows DialogWord modally and blocks, but Application.Idle still fires inside
        ' the modal loop; once the dialog is visible this handler removes itself so it runs only
        ' once, applies before, then calls PrintExport as OK would.
        h = Sub(s, e)
                d = Application.OpenForms.OfType(Of DialogWord)().FirstOrDefault()
                If d Is Nothing OrElse Not d.Visible Then Exit Sub
                RemoveHandler Application.Idle, h
                Try
                    If before IsNot Nothing Then before(d)
                    d.PrintExport(d.OK_Button, EventArgs.Empty)
                Catch ex As Exception
                    ' The exception is kept and rethrown after ButtonClick returns, rather than
                    ' raised inside the modal loop.
                    failure = ex
                End Try
                ' Closing a dialog that PrintExport left open is what lets ButtonClick return.
                If d.Visible Then d.Close()
            End Sub
        AddHandler Application.Idle, h
        m.ButtonClick(New ToolStripButton With {.Text = caption}, EventArgs.Empty)
        ' Removed again for the case where no visible dialog ever appeared.
        RemoveHandler Application.Idle, h
        If failure IsNot Nothing Then Throw New Exception("PrintExport failed", failure)
        Assert.NotNull(d)
        Return d
    End Function

    Private Shared Function Field(ByVal d As DialogWord, ByVal name As String) As Object
        ' Reads a private instance field by name; a wrong name makes GetField return Nothing and
        ' GetValue throw a NullReferenceException.
        Return GetType(DialogWord).GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(d)
    End Function

    <Fact>
    Public Sub WordPutsOutTheClassListShownOnScreen()
        TestDatabase.Fresh()
        TestDatabase.Exec("Insert into classes (clsscode, subject, stffcode) values ('7A', 'Maths', 'ABC')")
        TestDatabase.Exec("Insert into students (studcode, surname, forename, registrationgroup, currentstudent) values ('00001', 'Smith', 'Ann', '7X', 1), ('00002', 'Jones', 'Bob', '7Y', 1)")
        TestDatabase.Exec("Insert into reps (studcode, clsscode) values ('00001', '7A'), ('00002', '7A')")
        Using m As New frmMenu
            m.Show()
            Dim d As DialogWord = Export(m, "frmClassesStudents", "... to Word")
            Assert.Equal(DialogResult.OK, d.DialogResult)
            Dim doc As Word.Document = CType(Field(d, "oDoc"), Word.Document)
            Assert.Equal("Class: 7A:  Y7 Maths (ABC)", doc.Paragraphs(1).Range.Text)
            Dim tb As Word.Table = doc.Tables(1)
            ' Students are listed by surname, written in upper case followed by the forename and a
            ' trailing space, so the second student inserted comes first.
            Assert.Equal({"Student Name", "JONES, Bob ", "SMITH, Ann "}, {tb.Cell(1, 1).Range.Text, tb.Cell(2, 1).Range.Text, tb.Cell(3, 1).Range.Text})
            Assert.Equal("7Y", tb.Cell(2, 2).Range.Text)
        End Using
    End Sub

    <Fact>
    Public Sub WordListsTheUcasClassesWithTheOneShownTickedAndPutsOutItsReferences()
        TestDatabase.Fresh()
        Database.stffcode = "ABC"
        TestDatabase.Exec("Insert into classes (clsscode, subject, stffcode, report) values ('12Ma1', 'Maths', 'ABC', 1), ('12Ph1', 'Physics', 'ABC', 1)")
        TestDatabase.Exec("Insert into students (studcode, surname, forename, currentstudent) values ('00001', 'Smith', 'Ann', 1)")
        TestDatabase.Exec("Insert into UCAS (studcode, clsscode, attainment, comment) values ('00001', '12Ma1', 'A', ''), ('00001', '12Ph1', 'B', '')")
        Using m As New frmMenu
            m.Show()
            ' Flag "S" opens the screen on 'ABC's classes; both classes with report set are
            ' offered, and only the one the screen shows, 12Ma1, is ticked.
            Dim d As DialogWord = Export(m, "frmStaffUCAS", "... to Word", flag:="S")
            Assert.Equal({"Year 12 Maths (12Ma1)", "Year 12 Physics (12Ph1)"}, d.clbItems.Items.Cast(Of String))
            Assert.Equal({"Year 12 Maths (12Ma1)"}, d.clbItems.CheckedItems.Cast(Of String))
            Dim tb As Word.Table = CType(Field(d, "oDoc"), Word.Document).Tables(1)
            Assert.Equal({"Student", "Predicted Grade", "Comment"}, {tb.Cell(1, 1).Range.Text, tb.Cell(1, 2).Range.Text, tb.Cell(1, 3).Range.Text})
            Assert.Equal({"Ann Smith (00001)", "A"}, {tb.Cell(2, 1).Range.Text, tb.Cell(2, 2).Range.Text})
        End Using
    End Sub

    <Fact>
    Public Sub WordListsTheFacultyAndDepartmentHeadsReportClassesWithTheOneShownTicked()
        TestDatabase.Fresh()
        Database.stffcode = "ABC"
        TestDatabase.Exec("Insert into faculties (facultyname, headid) values ('Science', 'ABC')")
        TestDatabase.Exec("Insert into departments (departmentname, headid) values ('Maths', 'ABC')")
        TestDatabase.Exec("Insert into subjects (subject, department, faculty) values ('Maths', 'Maths', 'Science')")
        TestDatabase.Exec("Insert into classes (clsscode, subject, stffcode, report) values ('9Ma1', 'Maths', 'XYZ', 1), ('10Ma2', 'Maths', 'XYZ', 1)")
        Using m As New frmMenu
            m.Show()
            ' 'ABC' heads both the Science faculty and the Maths department, so under either flag
            ' the Maths classes taught by 'XYZ' are offered.
            For Each flag As String In {"F", "D"}
                Dim d As DialogWord = Export(m, "frmStaffReports", "... to Word", flag:=flag)
                ' The labels are sorted as text, so "Year 10" comes before "Year 9".
                Assert.Equal({"Year 10 Maths (10Ma2)", "Year 9 Maths (9Ma1)"}, d.clbItems.Items.Cast(Of String))
                Assert.Equal({"Year 9 Maths (9Ma1)"}, d.clbItems.CheckedItems.Cast(Of String))
            Next
        End Using
    End Sub

    <Fact>
    Public Sub ExcelPutsOutTheCausesForConcernThroughTheScreensOwnSheet()
        TestDatabase.Fresh()
        TestDatabase.Exec("Insert into students (studcode, surname, forename, registrationgroup, currentstudent) values ('00001', 'Smith', 'Ann', '9X', 1)")
        TestDatabase.Exec("Insert into classes (clsscode, subject, stffcode) values ('9Ma1', 'Maths', 'ABC')")
        TestDatabase.Exec("Insert into htrdates (htrdatesid, htrround, startdate, enddate) values (1, 1, '2026-09-01 00:00:00', '2026-10-01 00:00:00')")
        TestDatabase.Exec("Insert into htrs (studcode, clsscode, datesid, cfc, strategy, cfcresolved) values ('00001', '9Ma1', 1, 'Homework missing', 'Detention', 0)")
        Using m As New frmMenu
            m.Show()
            Dim d As DialogWord = Export(m, "frmPastoralCFC", "... to Excel")
            Dim book As Excel.Workbook = CType(Field(d, "oBook"), Excel.Workbook)
            ' The screen's own sheet is the only one: the title is in row 1, headers in row 2, the
            ' first student in row 3, and the CFC text in column 8.
            Assert.Equal(1, book.Worksheets.Count)
            Dim sheet As Excel.Worksheet = book.Worksheets(1)
            Assert.StartsWith("CFCs as of ", CStr(sheet.Cells(1, 1).Value))
            Assert.Equal({"Student Code", "00001", "CFC", "Homework missing"}, {sheet.Cells(2, 1).Value, sheet.Cells(3, 1).Value, sheet.Cells(2, 8).Value, sheet.Cells(3, 8).Value})
        End Using
    End Sub

    <Fact>
    Public Sub SeatingPlansAndRoomTemplatesPutOutEachTickedRoom()
        TestDatabase.Fresh()
        Dim a As Action(Of String) = Sub(sql) Assert.True(Database.ExecuteQuery(sql, Database.dcAdmissions).Success, sql)
        a("Insert into Templates (TemplatesID, TemplateName, Columns, Rows, StartRow, StartCol) values (1, 'Pairs', 2, 1, 1, 1), (2, 'Row', 3, 1, 1, 1)")
        a("Insert into Rooms (Room, Description, School, FillOrder, Template) values ('H1', 'Main Hall', 'SGS', 1, 1), ('L2', 'Library', 'SGS', 2, 2)")
        a("Insert into aspnet_Children (FirstName, LastName, TestAt, TimeRequired) values ('Ann', 'Ash', 'SGS', 'AM'), ('Bob', 'Birch', 'SGS', 'AM'), ('Cy', 'Cole', 'SGS', 'AM')")
        ' Ticks the reveal option and presses All, so every room is put out, not only the one
        ' shown.
        Dim all As Action(Of DialogWord) = Sub(x)
                                               x.chkRevealList.Checked = True
                                               x.butAll.PerformClick()
                                           End Sub
        Using m As New frmMenu
            m.Show()
            Dim doc As Word.Document = CType(Field(Export(m, "frmAdmissionsSeatingPlans", "... to Word", all), "oDoc"), Word.Document)
            Assert.Equal(2, doc.Tables.Count)
            ' 'Pairs' has two columns, so the first two children fill Main Hall's table and the
            ' third starts Library's, numbered in seat order.
            Assert.Equal({"Ash, Ann (1)", "Birch, Bob (2)", "Cole, Cy (3)"}, {doc.Tables(1).Cell(2, 1).Range.Text, doc.Tables(1).Cell(2, 2).Range.Text, doc.Tables(2).Cell(2, 1).Range.Text})
            Dim book As Excel.Workbook = CType(Field(Export(m, "frmAdmissionsRoomTemplates", "... to Excel", all), "oBook"), Excel.Workbook)
            ' The second sheet belongs to the second room, L2, whose template 'Row' has 3 columns.
            Dim sheet As Excel.Worksheet = book.Worksheets(2)
            Assert.Equal({"Room: L2", "Template", "Row", "3"}, {sheet.Cells(1, 1).Value, sheet.Cells(2, 2).Value, sheet.Cells(3, 2).Value, CStr(sheet.Cells(3, 3).Value)})
        End Using
    End Sub

    <Fact>
    Public Sub WordFromStudentDetailsWithNoStudentPickedListsEachStudentOnceAfterAnotherChoice()
        TestDatabase.Fresh()
        TestDatabase.Exec("Insert into students (studcode, surname, forename, registrationgroup, currentstudent) values ('00001', 'Smith', 'Ann', '7X', 1), ('00002', 'Jones', 'Bob', '7Y', 1)")
        Using m As New frmMenu
            m.Show()
            ' Picking another entry in cmbWhat rebuilds the list; each of the two students must
            ' appear once, with none ticked because no student was picked.
            Dim d As DialogWord = Export(m, "frmStudentsShow", "... to Word", Sub(x) x.cmbWhat.SelectedIndex = 1)
            Assert.Equal(2, d.clbItems.Items.Count)
            Assert.Empty(d.clbItems.CheckedItems)
        End Using
    End Sub

    <Fact>
    Public Sub PrintDrawsTheStaffTimetableOnThePickedPrinter()
        TestDatabase.Fresh()
        TestDatabase.Exec("Insert into staff (stffcode, surname, forename, teaching) values ('ABC', 'Brown', 'Cal', 1)")
        TestDatabase.Exec("Insert into subjects (subject, code) values ('Maths', 'Ma')")
        TestDatabase.Exec("Insert into classes (clsscode, subject, stffcode) values ('9Ma1', 'Maths', 'ABC')")
        TestDatabase.Exec("Insert into timetable ([day], period, room, clsscode) values (1, 1, 'R1', '9Ma1')")
        Using m As New frmMenu
            m.Show()
            ' A PreviewPrintController, set before OK, renders the pages as images rather than
            ' sending them to the printer.
            Dim d As DialogWord = Export(m, "frmStaffTimetable", "Print", Sub(x) x.MyPrintDocument.PrintController = New PreviewPrintController)
            Dim pages As PreviewPageInfo() = CType(d.MyPrintDocument.PrintController, PreviewPrintController).GetPreviewPageInfo()
            If Not New PrinterSettings().IsValid Then
                ' Mono prints, even to a preview, only on a printer CUPS knows: without one the dialog says so and stays.
                Assert.NotEqual(DialogResult.OK, d.DialogResult)
                Assert.Empty(pages)
                Return
            End If
            Assert.Equal(DialogResult.OK, d.DialogResult)
            ' One preview page is expected for each entry in PrintPages.
            Assert.Equal(d.PrintPages.Count, pages.Length)
            Dim rows As List(Of DialogWord.PrintRow) = d.PrintPages(0)
            Assert.Equal("Timetable: ABC: Brown, Cal", rows(0).Table.TableName)
            Assert.Contains(rows(0).Table.Rows.Cast(Of DataRow), Function(r) r.ItemArray.Any(Function(v) CStr(v).Contains("9Ma1")))
            Dim img As Bitmap = CType(pages(0).Image, Bitmap)
            Dim ink As Integer = 0
            ' Every third pixel in each direction is sampled, and pixels with brightness below 0.5
            ' are counted as ink; more than 100 shows the timetable was drawn.
            For y As Integer = 0 To img.Height - 1 Step 3
                For x As Integer = 0 To img.Width - 1 Step 3
                    If img.GetPixel(x, y).GetBrightness < 0.5 Then ink += 1
                Next
            Next
            Assert.True(ink > 100, "ink " & ink)
        End Using
    End Sub
End Class
