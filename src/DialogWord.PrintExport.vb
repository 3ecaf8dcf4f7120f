Imports System.Data.OleDb
Imports System.Drawing.Printing

''' <summary>
''' OK: puts out the ticked items of the screen being printed or exported. Each item becomes one table of the rows the
''' screen shows for it; the caption ExportPrint gave the dialog picks a printed page, a Word document or an Excel sheet.
''' </summary>
Partial Public Class DialogWord

    ''' <summary>One printed line: its table, its row (-2 the title, -1 the headings) and where it is drawn.</summary>
    Public Structure PrintRow
        ''' <summary>
        ''' The table this line belongs to; it is also the key into PrintWidths for the line's
        ''' column widths.
        ''' </summary>
        Dim Table As DataTable
        ''' <summary>
        ''' Index into Table.Rows for data lines; -2 and -1 never index rows, and PrintText and
        ''' DrawRows branch on them instead.
        ''' </summary>
        Dim Row As Integer
        ''' <summary>
        ''' Top is measured down from the print area's top edge of the page, in the same units as
        ''' PrintAreaHeight; Height comes from RowHeight.
        ''' </summary>
        Dim Top, Height As Single
    End Structure

    ''' <summary>
    ''' Printed by PrintOut, which re-attaches the event handlers on each run.
    ''' </summary>
    Public MyPrintDocument As New PrintDocument
    ''' <summary>
    ''' One list per page, in print order; page n of DrawRows is index n - 1.
    ''' </summary>
    Public PrintPages As New List(Of List(Of PrintRow))
    ''' <summary>
    ''' Column widths per table, set by LayOutPages to fill the print area's width; DrawRows reads
    ''' them back.
    ''' </summary>
    Private ReadOnly PrintWidths As New Dictionary(Of DataTable, Single())
    ''' <summary>
    ''' Layout and drawing use the same two fonts, so the heights measured in LayOutPages match the
    ''' text DrawRows puts on the page.
    ''' </summary>
    Private ReadOnly PrintFont As New Font("Times New Roman", 10)
    Private ReadOnly PrintBold As New Font("Times New Roman", 10, FontStyle.Bold)

    ''' <summary>
    ''' Gathers the ticked items, builds one table per item, puts the screen back as it was, then
    ''' writes Excel, a print job or Word depending on the dialog.
    ''' </summary>
    Public Sub PrintExport(ByVal sender As Object, ByVal e As EventArgs)
        Dim items As New List(Of String)
        For Each i As Object In clbItems.CheckedItems
            ' The item's text is also what ShowItem looks up in the screen's lists and what names
            ' the Excel sheets.
            items.Add(i.ToString)
        Next
        If items.Count = 0 Then
            ' The dialog stays open so the user can tick an item and press OK again.
            lblPages.Text = "Tick at least one item"
            Exit Sub
        End If
        ' Screens that can't show the items one by one put out the grid they show, once.
        If Array.IndexOf({"frmStaffTimetable", "frmRoomTimetable", "frmClassesStudents", "frmStudentsShow", "frmStaffReports", "frmStaffKASetup", "frmTimetablingSummary", "frmStaffUCAS", "frmAdmissionsSeatingPlans", "frmAdmissionsRoomTemplates"}, frmSource) < 0 Then items.RemoveRange(1, items.Count - 1)
        ' The loop below checks this flag after each DoEvents, so anything that clears it while
        ' events are handled ends the preparing early.
        PrintingFlag = True
        ' Disabled so a second click cannot start another run while DoEvents lets the dialog take
        ' input.
        OK_Button.Enabled = False
        pbPages.Maximum = items.Count
        pbPages.Value = 0
        ' Remembered before ItemTable steps the screen through each item, so the screen can be put
        ' back afterwards.
        Dim shown As String = ShownItem()
        Dim shownTab As TabPage = If(frmSource = "frmStudentsShow", CType(SubForm, frmStudentsShow).tabStudents.SelectedTab, Nothing)
        Dim tables As New List(Of DataTable)
        For Each x As String In items
            lblPages.Text = "Preparing " & x
            ' Lets the label repaint and the dialog respond between items, which can take a while
            ' each.
            Application.DoEvents()
            If Not PrintingFlag Then Exit For
            tables.Add(ItemTable(x))
            pbPages.Value += 1
        Next
        ' ShownItem gives "" for screens it does not track, and for those no selection is
        ' restored.
        If shown > "" Then ShowItem(shown)
        If shownTab IsNot Nothing Then CType(SubForm, frmStudentsShow).tabStudents.SelectedTab = shownTab
        ' Stopped while preparing: nothing is written and the dialog stays open.
        If Not PrintingFlag Then Exit Sub
        lblPages.Text = "Writing " & tables.Count & " table" & IIf(tables.Count = 1, "", "s")
        Application.DoEvents()
        ' The dialog's caption decides Excel; otherwise the OK button's text decides between the
        ' printer and Word.
        If Me.Text.Contains("Excel") Then
            ExportExcel(tables, items)
        ElseIf OK_Button.Text = "Print" Then
            ' PrintOut has already put the printer's error in lblPages; OK is enabled again so the
            ' user can pick another printer and retry.
            If Not PrintOut(tables) Then
                OK_Button.Enabled = True
                Exit Sub
            End If
        Else
            ExportWord(tables)
        End If
        PrintingFlag = False
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Close()
    End Sub

    ''' <summary>The item the screen shows now, so that it can be shown again afterwards.</summary>
    Private Function ShownItem() As String
        Select Case frmSource
            Case "frmStaffTimetable"
                Return CType(SubForm, frmStaffTimetable).cmbStaff.Text
            Case "frmRoomTimetable"
                Return CType(SubForm, frmRoomTimetable).cmbRooms.Text
            Case "frmClassesStudents"
                ' The class gets a colon after it so that ShowItem, which cuts item text at the
                ' first colon, recovers the class code from it.
                Return If(CType(SubForm, frmClassesStudents).currentclass > "", CType(SubForm, frmClassesStudents).currentclass & ":", "")
            Case "frmStudentsShow"
                ' Concatenating with "" turns a missing selection (Nothing) into "".
                Return CType(SubForm, frmStudentsShow).UcStudents.lstStudents.SelectedItem & ""
            Case "frmAdmissionsSeatingPlans"
                Return CType(SubForm, frmAdmissionsSeatingPlans).lstRooms.Text
        End Select
        Return ""
    End Function

    ''' <summary>Makes the screen show item x through its own controls and returns the grid that holds it.</summary>
    Private Function ShowItem(ByVal x As String) As DataGridView
        Select Case frmSource
            Case "frmStaffTimetable"
                With CType(SubForm, frmStaffTimetable)
                    ' The selection only moves when x is in the list; otherwise the grid returned
                    ' still shows the current staff member.
                    If .cmbStaff.Items.IndexOf(x) >= 0 Then .cmbStaff.SelectedIndex = .cmbStaff.Items.IndexOf(x)
                    Return .dgvBookings
                End With
            Case "frmRoomTimetable"
                With CType(SubForm, frmRoomTimetable)
                    If .cmbRooms.Items.IndexOf(x) >= 0 Then .cmbRooms.SelectedIndex = .cmbRooms.Items.IndexOf(x)
                    Return .dgvBookings
                End With
            Case "frmClassesStudents"
                With CType(SubForm, frmClassesStudents)
                    ' The text before the first colon is the class code, so "AB1: x" gives "AB1".
                    .currentclass = Mid(x, 1, InStr(x, ":") - 1)
                    ' Runs the button's click handler through InvokeOnClick, as a user's click
                    ' would.
                    InvokeOnClick(.butAddFields, EventArgs.Empty)
                    Return .dgvList
                End With
            Case "frmStudentsShow"
                With CType(SubForm, frmStudentsShow)
                    ' Choose is 1-based, so index 0 picks the timetable tab and 1 the attendance
                    ' tab; any other index gives Nothing and the tab stays.
                    Dim tp As TabPage = Choose(cmbWhat.SelectedIndex + 1, .tabTimetable, .tabAttendance)
                    ' The tab is selected only while it is still among the control's pages.
                    If tp IsNot Nothing AndAlso .tabStudents.TabPages.Contains(tp) Then .tabStudents.SelectedTab = tp
                    If .UcStudents.lstStudents.Items.IndexOf(x) >= 0 Then .UcStudents.lstStudents.SelectedIndex = .UcStudents.lstStudents.Items.IndexOf(x)
                    Return LargestGrid(.tabStudents.SelectedTab)
                End With
            Case "frmPastoralCFC"
                Return CType(SubForm, frmPastoralCFC).dgvCFC
            Case "frmAdmissionsSeatingPlans"
                With CType(SubForm, frmAdmissionsSeatingPlans)
                    If .lstRooms.Items.IndexOf(x) >= 0 Then .lstRooms.SelectedIndex = .lstRooms.Items.IndexOf(x)
                    Return .dgvSeats
                End With
        End Select
        ' Any other screen falls back to its largest visible grid.
        Return LargestGrid(SubForm)
    End Function

    ''' <summary>The rows put out for one ticked item, named by its title.</summary>
    Private Function ItemTable(ByVal x As String) As DataTable
        ' t is shared with the screens' own code and is cleared first, so a table left from the
        ' previous item is never reused.
        t = Nothing
        Select Case frmSource
            Case "frmPastoralCFC"
                CType(SubForm, frmPastoralCFC).CreatePrintData(Me, x)
            Case "frmTimetablingSummary"
                CType(SubForm, frmTimetablingSummary).CreatePrintData(Me, x)
            Case "frmStaffReports", "frmStaffUCAS"
                t = ReportTable(x)
            Case "frmStaffKASetup"
                t = KATable(x)
            Case "frmAdmissionsRoomTemplates"
                t = TemplateTable(x)
        End Select
        ' Covers every screen without its own query and any CreatePrintData call that left t as
        ' Nothing.
        If t Is Nothing Then t = GridTable(ShowItem(x))
        ' Untitled tables are named "description: item"; KATable names its own tables, so they
        ' keep their titles.
        If t.TableName = "" Then t.TableName = IIf(TypeDescription > "", TypeDescription, cmbWhat.Text) & ": " & x
        Return t
    End Function

    ''' <summary>A grid's visible columns, in the order shown, and its rows as the text shown.</summary>
    Private Function GridTable(ByVal g As DataGridView) As DataTable
        Dim tb As New DataTable
        ' With no grid the result has no columns and no rows, and the writers put out only its
        ' title.
        If g Is Nothing Then Return tb
        Dim cols As New List(Of DataGridViewColumn)
        For Each c As DataGridViewColumn In g.Columns
            If c.Visible Then cols.Add(c)
        Next
        ' Sorting by DisplayIndex gives the order the user sees on screen, which can differ from
        ' the Columns collection's order.
        cols.Sort(Function(a, b) a.DisplayIndex.CompareTo(b.DisplayIndex))
        For Each c As DataGridViewColumn In cols
            ' The columns are named C0, C1 and so on, so duplicate or blank header texts cannot
            ' clash; the header is kept in Caption, which every writer uses for the headings.
            tb.Columns.Add("C" & tb.Columns.Count).Caption = c.HeaderText
        Next
        For Each r As DataGridViewRow In g.Rows
            ' Skips the grid's new-row placeholder and rows hidden by filtering.
            If r.IsNewRow OrElse Not r.Visible Then Continue For
            ' FormattedValue gives the text as displayed (a CalendarCell's short date, for
            ' example); & "" turns Nothing into "".
            tb.Rows.Add(cols.Select(Function(c) CStr(r.Cells(c.Index).FormattedValue & "")).ToArray)
        Next
        Return tb
    End Function

    ''' <summary>
    ''' Searches depth-first for the visible grid with the most cells, RowCount × ColumnCount; a
    ''' 10×4 grid (40) beats a 6×5 one (30), and on a tie the grid found first is kept.
    ''' </summary>
    Private Function LargestGrid(ByVal c As Control) As DataGridView
        Dim best As DataGridView = Nothing
        If c Is Nothing Then Return Nothing
        For Each x As Control In c.Controls
            ' Containers are searched recursively, but a grid's own child controls are not.
            Dim g As DataGridView = If(TypeOf x Is DataGridView, CType(x, DataGridView), LargestGrid(x))
            If g IsNot Nothing AndAlso g.Visible AndAlso (best Is Nothing OrElse g.RowCount * g.ColumnCount > best.RowCount * best.ColumnCount) Then best = g
        Next
        Return best
    End Function

    ''' <summary>
    ''' Draft reports or UCAS references of a class (all fields or just the comments), FT subject reports or references of a
    ''' tutor group, or a statement bank. UCAS references offer the same choices but Statements, and hold a predicted grade and a comment.
    ''' </summary>
    Private Function ReportTable(ByVal x As String) As DataTable
        ' r is both the table queried and the prefix of its fields.
        Dim r As String = IIf(frmSource = "frmStaffUCAS", "UCAS", "reps")
        ' UCAS lists no statement bank, so from its third choice on its index is one further
        ' along: UCAS index 2 gives w = 3, the same as reports index 3.
        Dim w As Integer = cmbWhat.SelectedIndex + IIf(r = "UCAS" And cmbWhat.SelectedIndex >= 2, 1, 0)
        ' Builds the display name in Access SQL as forename, middle initial only when there are
        ' middle names, surname, then the student code in brackets.
        Dim name As String = "students.forename & iif(students.middlenames > '', ' ' & left(students.middlenames, 1), '') & ' ' & students.surname & ' (' & students.studcode & ')' as Student"
        ' The code is the text inside the last brackets: for "Maths (10MA1)", InStrRev gives 7, so
        ' Mid(x, 8, 13 - 7 - 1) = "10MA1".
        Dim code As String = Mid(x, InStrRev(x, "(") + 1, Len(x) - InStrRev(x, "(") - 1)
        ' The grade boxes the screen shows for the class's year: KS3 in year 9, TG and PG from year 10.
        Dim y As Integer = Val(Mid(code, 1, 2))
        Dim grades As String = IIf(r = "UCAS", "UCAS.Attainment as [Predicted Grade], ", "reps.Attainment as CAP, reps.Effort, reps.Exam, " & IIf(y = 9, "reps.AT_Level as [KS3 TA], ", "") & IIf(y >= 10, "reps.TG, reps.PG, ", ""))
        ' For w 1 and 4 only the comment is selected.
        Dim fields As String = IIf(w = 1 Or w = 4, "", grades) & r & ".Comment"
        Select Case w
            Case 2
                ' listIDs runs parallel to clbItems, so the item's position there gives its
                ' statement category.
                Return Query("Select orderno as [No], statement as Statement from statements where categoryid = ? order by orderno", listIDs(clbItems.Items.IndexOf(x)))
            Case 3, 4
                ' Tutor-group choices: every report row of the group's current students, limited
                ' to classes flagged for reports whose priority is below the group class's; code
                ' is passed twice because OleDb fills ? placeholders by position.
                Return Query("Select " & name & ", classes.subject & ' (' & classes.stffcode & ')' as Subject, " & fields & " from (" & r & " inner join classes on " & r & ".clsscode = classes.clsscode) inner join students on " & r & ".studcode = students.studcode " &
                             "where " & r & ".studcode in (select studcode from " & r & " where clsscode = ?) and classes.report = true and classes.priority < (select priority from classes where clsscode = ?) and students.currentstudent = true " &
                             "order by students.surname, students.forename, students.middlenames, classes.subject", code, code)
        End Select
        ' Choices 0 and 1: the rows of the one class, for its current students only.
        Return Query("Select " & name & ", " & fields & " from " & r & " inner join students on " & r & ".studcode = students.studcode where " & r & ".clsscode = ? and students.currentstudent = true " &
                     "order by students.surname, students.forename, students.middlenames", code)
    End Function

    ''' <summary>The subject's NC strands, NC descriptors, KA list or KA descriptors, with the headings its import reads.</summary>
    Private Function KATable(ByVal x As String) As DataTable
        Dim s As String = CType(SubForm, frmStaffKASetup).cmbSubjects.Text
        Dim tb As DataTable
        Select Case x
            Case "NC Strands"
                tb = Query("Select NCStrandID, Subject, Strand, NCIndex from NCStrand where Subject = ? order by NCIndex, Strand, NCStrandID", s)
            Case "NC Descriptors"
                tb = Query("Select NCDescriptorID, Subject, NCLevel, Focus, NCDescriptor, StrandID from NCDescriptor where Subject = ? order by StrandID, NCLevel, NCDescriptorID", s)
            Case "KA Descriptors"
                tb = Query("Select KAD.KADID, KAD.[Year], KAD.Subject, KAD.KAIndex, KAD.Label, KAD.Description, KAD.Weighting, KAD.MaxScore, KADescriptor.KALevel, KADescriptor.Description as Description1, KADescriptor.KADescriptorID " &
                           "from KAD inner join KADescriptor on KAD.KADID = KADescriptor.KADID where KAD.Subject = ? order by KAD.[Year], KAD.KAIndex, KAD.KADID, KADescriptor.KALevel", s)
            Case Else
                ' "KA List", and any other item name, gets the plain KA list.
                tb = Query("Select KADID, [Year], Subject, KAIndex, Label, Description, Weighting, MaxScore from KAD where Subject = ? order by [Year], KAIndex, KADID", s)
        End Select
        ' Titled here, so ItemTable keeps this title.
        tb.TableName = x & ": " & s
        Return tb
    End Function

    ''' <summary>The layout the room templates screen shows for a template, for a room (its template's), or for every room of the school (the summary).</summary>
    Private Function TemplateTable(ByVal x As String) As DataTable
        Dim layout As String = "Templates.[Columns], Templates.[Rows], Templates.StartRow as [Start Row], Templates.StartCol as [Start Col]"
        ' On the templates view, the item is a template's name.
        If TypeDescription = "Template" Then Return Query(dcAdmissions, "Select TemplateName as Name, " & layout & " from Templates where TemplateName = ?", x)
        ' Otherwise the rooms of the current school: an item names one room, and when the item is
        ' blank the "? = ''" test is true for every row, so all rooms are listed; the three values
        ' fill the placeholders in order.
        Return Query(dcAdmissions, "Select Rooms.Room, Templates.TemplateName as Template, " & layout & " from Rooms inner join Templates on Rooms.Template = Templates.TemplatesID " &
                     "where Rooms.School = ? and (Rooms.Room = ? or ? = '') order by Rooms.Room", CType(SubForm, frmAdmissionsRoomTemplates).currentschool, x, x)
    End Function

    Private Function Query(ByVal sql As String, ByVal ParamArray values() As Object) As DataTable
        ' Runs against the school database; the admissions tables go through dcAdmissions by
        ' calling the overload below directly.
        Return Query(dcSchool, sql, values)
    End Function

    ''' <summary>
    ''' OleDb ignores parameter names, so each "?" is bound by the order values are given, which
    ''' must match the placeholders in the SQL.
    ''' </summary>
    Private Function Query(ByVal c As OleDbConnection, ByVal sql As String, ByVal ParamArray values() As Object) As DataTable
        Dim tb As New DataTable
        Using da As New OleDbDataAdapter(sql, c)
            For Each v As Object In values
                da.SelectCommand.Parameters.AddWithValue("?", v)
            Next
            ' DataAdapter.Fill opens a closed connection for the query and closes it again
            ' afterwards.
            da.Fill(tb)
        End Using
        Return tb
    End Function

    Private Function CellText(ByVal v As Object) As String
        ' A date at midnight shows only the date; one with a time shows both, so that date-only
        ' values do not print a time of 00:00.
        If TypeOf v Is Date Then Return IIf(CDate(v).TimeOfDay = TimeSpan.Zero, CDate(v).ToShortDateString, CDate(v).ToString)
        Return v & ""
    End Function

    ''' <summary>One sheet per table: its title in row 1, headings in row 2 and rows from row 3, unless the screen writes the sheet itself.</summary>
    Private Sub ExportExcel(ByVal tables As List(Of DataTable), ByVal items As List(Of String))
        ' A new Excel instance and workbook on each export; the workbook is shown to the user, not
        ' saved.
        oExcel = New Microsoft.Office.Interop.Excel.Application
        oBook = oExcel.Workbooks.Add
        For n As Integer = 1 To tables.Count
            currentsheet = n
            ' The workbook's starting sheets are reused first; after those, each new sheet is
            ' added after the previous one so sheet order follows table order.
            oSheet = If(n > oBook.Worksheets.Count, oBook.Worksheets.Add(After:=oSheet), oBook.Worksheets(n))
            Dim sn As String = items(n - 1)
            ' Excel refuses these characters in sheet names and allows at most 31 characters, so
            ' both are fixed before the name is set.
            For Each ch As Char In "[]:*?/\"
                sn = sn.Replace(ch, "_"c)
            Next
            oSheet.Name = Strings.Left(sn, 31)
            ' t and currentsheet are set before the screens' ConstructExcelDocument runs for the
            ' sheet.
            t = tables(n - 1)
            Select Case frmSource
                Case "frmPastoralCFC"
                    CType(SubForm, frmPastoralCFC).ConstructExcelDocument(Me, items(n - 1), oSheet)
                Case "frmTimetablingSummary"
                    CType(SubForm, frmTimetablingSummary).ConstructExcelDocument(Me, items(n - 1), oSheet)
            End Select
            ' An empty A1 means no screen wrote the sheet itself, so the generic title, headings
            ' and rows are written.
            If oSheet.Cells(1, 1).Value Is Nothing Then
                With oSheet
                    .Cells(1, 1) = t.TableName
                    For c As Integer = 1 To t.Columns.Count
                        .Cells(2, c) = t.Columns(c - 1).Caption
                        For r As Integer = 1 To t.Rows.Count
                            .Cells(r + 2, c) = t.Rows(r - 1)(c - 1)
                        Next
                    Next
                    ' Spans the headings to the last row; for 5 rows and 3 columns that is A2:C7,
                    ' and Math.Max keeps one column for a table with none.
                    r2 = .Range(.Cells(2, 1), .Cells(t.Rows.Count + 2, Math.Max(1, t.Columns.Count)))
                    r2.Columns.AutoFit()
                    If chkGrids.Checked Then FormatExcel(r2)
                End With
            End If
        Next
        ' Removes the starting sheets the tables did not use, from the last one back.
        Do While oBook.Worksheets.Count > tables.Count
            oBook.Worksheets(oBook.Worksheets.Count).Delete()
        Loop
        oExcel.Visible = True
    End Sub

    ''' <summary>Each table's title as a bold paragraph and its rows as a Word table with a heading row.</summary>
    Private Sub ExportWord(ByVal tables As List(Of DataTable))
        oWord = New Microsoft.Office.Interop.Word.Application
        oDoc = oWord.Documents.Add
        For Each tb As DataTable In tables
            ' Each Paragraphs.Add appends at the end, so the title paragraph comes first and the
            ' table goes on the next new paragraph.
            With oDoc.Paragraphs.Add.Range
                .Text = tb.TableName
                .Font.Bold = True
            End With
            ' One extra row for the headings, and at least one column, since a Word table cannot
            ' have none.
            oTable = oDoc.Tables.Add(oDoc.Paragraphs.Add.Range, tb.Rows.Count + 1, Math.Max(1, tb.Columns.Count))
            If chkGrids.Checked Then oTable.Borders.Enable = True
            For c As Integer = 1 To tb.Columns.Count
                oTable.Cell(1, c).Range.Text = tb.Columns(c - 1).Caption
                oTable.Cell(1, c).Range.Font.Bold = True
                For r As Integer = 1 To tb.Rows.Count
                    ' CellText gives the same date text as the printed pages.
                    oTable.Cell(r + 1, c).Range.Text = CellText(tb.Rows(r - 1)(c - 1))
                Next
            Next
        Next
        oWord.Visible = True
    End Sub

    ''' <summary>
    ''' Lays the tables out on pages of the printer picked in pdPrint and prints them; PrintPage draws page n through
    ''' DrawMyPage. False when there is no printer to print on.
    ''' </summary>
    Private Function PrintOut(ByVal tables As List(Of DataTable)) As Boolean
        ' Removing before adding leaves exactly one of each handler however many times PrintOut
        ' runs; removing a handler that is not attached does nothing.
        RemoveHandler MyPrintDocument.BeginPrint, AddressOf MyPrintDocument_BeginPrint
        RemoveHandler MyPrintDocument.PrintPage, AddressOf ShiftToMargins
        RemoveHandler MyPrintDocument.PrintPage, AddressOf MyPrintDocument_PrintPage
        RemoveHandler MyPrintDocument.EndPrint, AddressOf MyPrintDocument_EndPrint
        AddHandler MyPrintDocument.BeginPrint, AddressOf MyPrintDocument_BeginPrint
        ' Handlers run in the order they were added, so the shift to the margins is in place
        ' before MyPrintDocument_PrintPage draws.
        AddHandler MyPrintDocument.PrintPage, AddressOf ShiftToMargins
        AddHandler MyPrintDocument.PrintPage, AddressOf MyPrintDocument_PrintPage
        AddHandler MyPrintDocument.EndPrint, AddressOf MyPrintDocument_EndPrint
        Try
            With MyPrintDocument
                ' Takes the printer chosen in pdPrint and the orientation chosen in the dialog.
                .PrinterSettings = pdPrint.PrinterSettings
                .DefaultPageSettings.PrinterSettings = pdPrint.PrinterSettings
                .DefaultPageSettings.Landscape = rbLandscape.Checked
                ' The first table's title names the job in the print queue.
                .DocumentName = tables(0).TableName
                With .DefaultPageSettings
                    marginLeft = .Margins.Left
                    marginTop = .Margins.Top
                    ' In hundredths of an inch, which PrintPage draws DrawMyPage's bitmap in, a pixel each.
                    PrintAreaWidth = If(.Landscape, .PaperSize.Height, .PaperSize.Width) - .Margins.Left - .Margins.Right
                    ' In landscape the paper's width becomes the printable height: with paper 850
                    ' by 1100 and margins of 100, the area is 900 wide and 650 high.
                    PrintAreaHeight = If(.Landscape, .PaperSize.Width, .PaperSize.Height) - .Margins.Top - .Margins.Bottom
                End With
            End With
            ' The layout is made before printing, so the page count is known when the job starts.
            LayOutPages(tables)
            CountOfPages = PrintPages.Count
            ' Reset so that each run starts again from the first page.
            CurrentPageNr = 0
            MyPrintDocument.Print()
        Catch ex As InvalidPrinterException
            lblPages.Text = ex.Message
            Return False
        End Try
        Return True
    End Function

    ''' <summary>PrintPage draws at 0,0, which is made the top-left corner inside the margins.</summary>
    Private Sub ShiftToMargins(ByVal sender As Object, ByVal e As PrintPageEventArgs)
        ' Moving the origin to the margins lets every later drawing call use coordinates inside
        ' the print area.
        e.Graphics.TranslateTransform(marginLeft, marginTop)
    End Sub

    ''' <summary>
    ''' Each table starts a page with its title, its columns sized to their text and spread over the page's width; a row that
    ''' does not fit starts the next page under the headings again.
    ''' </summary>
    Private Sub LayOutPages(ByVal tables As List(Of DataTable))
        ' Cleared so that pages and widths from a previous run do not remain.
        PrintPages.Clear()
        PrintWidths.Clear()
        Dim w As Single = PrintAreaWidth, h As Single = PrintAreaHeight
        ' Measured on an image made the way DrawMyPage makes the page it draws on.
        Using bmp As New Bitmap(1, 1), img As Image = Image.FromHbitmap(bmp.GetHbitmap), g As Graphics = Graphics.FromImage(img)
            For Each tb As DataTable In tables
                ' At least one element, so a table with no columns still gets a width array.
                Dim wd(Math.Max(0, tb.Columns.Count - 1)) As Single
                For c As Integer = 0 To tb.Columns.Count - 1
                    wd(c) = g.MeasureString(tb.Columns(c).Caption, PrintBold).Width
                    For Each r As DataRow In tb.Rows
                        ' Each cell counts for at most half the print width, so one long cell
                        ' cannot take the whole page; the heading text is not capped.
                        wd(c) = Math.Max(wd(c), Math.Min(w / 2, g.MeasureString(CellText(r(c)), PrintFont).Width))
                    Next
                    ' Eight more for four units of padding each side, matching DrawRows' x + 4 and
                    ' wd(c) - 8.
                    wd(c) += 8
                Next
                If wd.Sum > w Then
                    ' Too wide: the widest columns are cut down to one width, so that narrow ones keep theirs.
                    Dim cap As Single = w / wd.Length
                    ' At most 50 rounds, stopping once the columns use all but one unit of the
                    ' width.
                    For i As Integer = 1 To 50
                        Dim used As Single = wd.Sum(Function(v) Math.Min(v, cap))
                        If used >= w - 1 Then Exit For
                        cap += (w - used) / wd.Count(Function(v) v > cap)
                    Next
                    wd = wd.Select(Function(v) Math.Min(v, cap)).ToArray
                Else
                    ' Narrow tables are stretched to the full width in proportion: a sum of 400 on
                    ' a 600 width gives k = 1.5; Math.Max avoids dividing by zero.
                    Dim k As Single = w / Math.Max(1, wd.Sum)
                    wd = wd.Select(Function(v) v * k).ToArray
                End If
                PrintWidths(tb) = wd
                Dim page As New List(Of PrintRow)
                PrintPages.Add(page)
                Dim y As Single = 0
                ' Row -2 is the title and -1 the headings, so each table starts on a fresh page
                ' with its title and headings at the top.
                For r As Integer = -2 To tb.Rows.Count - 1
                    Dim rh As Single = RowHeight(g, tb, r, wd, h)
                    ' Only data rows start a new page; the new page repeats the headings but not
                    ' the title.
                    If y + rh > h AndAlso r >= 0 Then
                        page = New List(Of PrintRow)
                        PrintPages.Add(page)
                        page.Add(New PrintRow With {.Table = tb, .Row = -1, .Top = 0, .Height = RowHeight(g, tb, -1, wd, h)})
                        y = page(0).Height
                    End If
                    page.Add(New PrintRow With {.Table = tb, .Row = r, .Top = y, .Height = rh})
                    y += rh
                Next
            Next
        End Using
    End Sub

    Private Function RowHeight(ByVal g As Graphics, ByVal tb As DataTable, ByVal r As Integer, ByVal wd As Single(), ByVal h As Single) As Single
        ' The title is wrapped to the table's width, with 8 added as padding.
        If r = -2 Then Return g.MeasureString(tb.TableName, PrintBold, CInt(wd.Sum)).Height + 8
        ' At least one line of the body font, even when every cell is empty.
        Dim rh As Single = PrintFont.GetHeight(g)
        For c As Integer = 0 To tb.Columns.Count - 1
            ' Each cell is wrapped to its column's inner width; Math.Max keeps that width at least
            ' 1.
            rh = Math.Max(rh, g.MeasureString(PrintText(tb, r, c), If(r < 0, PrintBold, PrintFont), CInt(Math.Max(1, wd(c) - 8))).Height)
        Next
        ' The extra 6 matches DrawRows' 3 units of padding above and below. Capping both headings
        ' and rows at half the page height means a heading plus any row always fit on a new page;
        ' taller text is cut off within its cell's rectangle.
        Return Math.Min(h / 2, rh + 6)
    End Function

    Private Function PrintText(ByVal tb As DataTable, ByVal r As Integer, ByVal c As Integer) As String
        ' Title and heading rows show the column captions; data rows show their cells through
        ' CellText.
        Return If(r < 0, tb.Columns(c).Caption, CellText(tb.Rows(Math.Max(0, r))(c)))
    End Function

    ''' <summary>Page n of the layout, drawn on DrawMyPage's bitmap.</summary>
    Private Sub DrawRows(ByVal gr As Graphics, ByVal n As Integer)
        ' Page numbers outside the layout draw nothing.
        If n < 1 OrElse n > PrintPages.Count Then Exit Sub
        For Each p As PrintRow In PrintPages(n - 1)
            Dim wd As Single() = PrintWidths(p.Table)
            If p.Row = -2 Then
                ' The title is drawn across the table's full width, wrapped as it was measured in
                ' RowHeight.
                gr.DrawString(p.Table.TableName, PrintBold, Brushes.Black, New RectangleF(0, p.Top, wd.Sum, p.Height))
                Continue For
            End If
            Dim x As Single = 0
            For c As Integer = 0 To p.Table.Columns.Count - 1
                ' Headings are shaded when colour is ticked, and every cell gets a border when
                ' grids is ticked.
                If p.Row = -1 And chkColour.Checked Then gr.FillRectangle(Brushes.LightSteelBlue, x, p.Top, wd(c), p.Height)
                If chkGrids.Checked Then gr.DrawRectangle(Pens.Black, x, p.Top, wd(c), p.Height)
                ' The text is inset 4 units from the left and 3 from the top, matching the padding
                ' counted in LayOutPages and RowHeight.
                gr.DrawString(PrintText(p.Table, p.Row, c), If(p.Row < 0, PrintBold, PrintFont), Brushes.Black, New RectangleF(x + 4, p.Top + 3, wd(c) - 8, p.Height - 6))
                x += wd(c)
            Next
        Next
    End Sub

End Class
