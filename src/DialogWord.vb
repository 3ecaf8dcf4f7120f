' Runs a print and export dialog that adapts itself to the form that opened it. The caller sets
' frmSource, MainForm and related fields. cmbWhat_SelectedIndexChanged then fills the checked list
' clbItems with rooms, classes, statement banks or templates for that source, ticking the item the
' caller already has selected. The date combos set d1 and d2 and load the school dates between
' them, and the first of those dates becomes the date cursor cd. When printing, BeginPrint rewinds
' cd and each PrintPage call draws one bitmap from DrawMyPage; for room bookings that call moves
' cd on one day per column, so the next page continues where the last one stopped.
Imports System.Drawing.Printing

Public Class DialogWord

#Region "Variables"
    ''' <summary>
    ''' Page counter shared by PrintPage and DrawMyPage. It is declared without a type, so it starts
    ''' as Nothing, which the first addition in PrintPage treats as zero, giving page 1.
    ''' </summary>
    Dim CurrentPageNr
    ''' <summary>
    ''' Page limit for every layout except the room booking grid, which stops on the date cursor
    ''' instead.
    ''' </summary>
    Dim CountOfPages As Integer = 5

    Public lbl1, lbl2, lbl3 As Label
    Public l1, l2, l3
    ''' <summary>
    ''' Cast to the calling form's type in each branch of cmbWhat_SelectedIndexChanged, so it must
    ''' be an instance of the form named in frmSource.
    ''' </summary>
    Public MainForm As Form
    ''' <summary>
    ''' Used only by the staff reviews branch, which passes this dialog to it.
    ''' </summary>
    Public SubForm As SAForm
    Public lst1 As New List(Of String)
    Dim p1 As Integer
    ''' <summary>
    ''' d1 and d2 bound the date range and are both inclusive in the school date query. cd is the
    ''' cursor the room booking grid draws from and advances, and it is shared between the pages of
    ''' one print job.
    ''' </summary>
    Public d1, d2, cd As Date
    Dim PrintAreaHeight, PrintAreaWidth, marginLeft, marginTop As Integer
    ''' <summary>
    ''' School dates from d1 to d2 in order; only its first row is read, to reset cd.
    ''' </summary>
    Dim daylist As DataTable
    ''' <summary>
    ''' Name of the calling form; it picks the list contents in cmbWhat_SelectedIndexChanged and the
    ''' page layout in DrawMyPage and PrintPage.
    ''' </summary>
    Public frmSource As String
    ''' <summary>
    ''' Set by the KA setup and room template branches to name what the checked items are.
    ''' </summary>
    Public TypeDescription As String
    Dim PrintingFlag As Boolean
    Public t, t2, t3, t4, t5 As DataTable
    Dim hm, wm As Single
    Dim ct As Integer
    Private currentsheet As Integer = 0
    ' Instantiate an Application object.
    Dim oWord As Microsoft.Office.Interop.Word.Application
    ' Instantiate a Document object.
    Dim oDoc As Microsoft.Office.Interop.Word.Document
    Dim oTable As Microsoft.Office.Interop.Word.Table
    Private oExcel As Microsoft.Office.Interop.Excel.Application
    Private oBook As Microsoft.Office.Interop.Excel.Workbook
    Private oSheet As Microsoft.Office.Interop.Excel.Worksheet
    Private r2 As Microsoft.Office.Interop.Excel.Range
    Public datafilter As String
    Public PN As Integer
    Public SC As String
    ''' <summary>
    ''' Indexed by cmbWhat.SelectedIndex for frmStaffKASetup: column 0 is the type description and
    ''' column 1 the single list entry.
    ''' </summary>
    Public PrintOptions As String(,)
    ''' <summary>
    ''' Handed to each FillListControlwithID call alongside clbItems.
    ''' </summary>
    Public listIDs As New List(Of Integer)
    Public listStringIDs As List(Of String)

#End Region

    Private SheetColumnsAM, SheetColumnsPM As Integer
    Dim tcols As String(,)

    Public Sub New()
        InitializeComponent()
        ' The OK button is wired here, after InitializeComponent has created it, rather than with
        ' a Handles clause.
        AddHandler OK_Button.Click, AddressOf PrintExport
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click

        lblPages.Text = "Cancelling.. Please wait"
        PrintingFlag = False
        ' Setting DialogResult on a modal form already hides it; Close then ends it outright.
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Close()
    End Sub

    Private Sub MyPrintDocument_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs)
        ' Each job starts again from the first school date of the range.
        If Not daylist Is Nothing AndAlso daylist.Rows.Count > 0 Then cd = daylist.Rows(0)(0)
    End Sub
    Private Sub MyPrintDocument_EndPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs)

    End Sub
    ''' <summary>
    ''' The counter is raised before drawing, so the first call draws page 1. HasMorePages stays
    ''' True while CurrentPageNr &lt; CountOfPages. With CountOfPages = 5, calls 1 to 4 ask for
    ''' another page and the fifth call ends the job. The room booking layout instead asks for
    ''' another page while days up to d2 remain.
    ''' </summary>
    Private Sub MyPrintDocument_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        ' Display units are 1/100 inch on printers, so the bitmap drawn at 0,0 is placed in those
        ' units from the page's top left.
        e.Graphics.PageUnit = GraphicsUnit.Display
        'draw a page on the image
        CurrentPageNr = CurrentPageNr + 1
        ' DrawMyPage builds a fresh bitmap of PrintAreaWidth by PrintAreaHeight for this page
        ' number. For room bookings it also moves cd forward, and the test below reads that new
        ' value.
        e.Graphics.DrawImage(DrawMyPage(CurrentPageNr, PrintAreaHeight, PrintAreaWidth), 0, 0)
        'Are there more Pages to print?
        If If(frmSource = "frmRoomBooking", cd <= d2, CurrentPageNr < CountOfPages) Then
            'yes -> with HasMorePages = True a new call of PrintPage will Initiated
            e.HasMorePages = True
        Else
            'no -> End of print action

        End If
    End Sub


    ' Rooms
    Private Function DrawMyPage(ByVal n As Integer, ByVal h As Integer, ByVal w As Integer) As System.Drawing.Image
        ' The blank bitmap is converted through a GDI handle into the Image that is drawn on and
        ' returned; h and w come from the print area.
        Dim bmp As New System.Drawing.Bitmap(w, h)
        Dim img As System.Drawing.Image
        img = System.Drawing.Image.FromHbitmap(bmp.GetHbitmap)
        Dim gr As System.Drawing.Graphics
        gr = System.Drawing.Graphics.FromImage(img)

        Dim whitePen As New System.Drawing.Pen(Color.Black, 1)
        Dim whiteBrush As New System.Drawing.SolidBrush(Color.White)
        ' r first covers the whole image so it can be painted white, then is reused for every grid
        ' cell.
        Dim r As New Rectangle(0, 0, img.Width, img.Height)
        Dim f As New Font("Times New Roman", 10)
        gr.FillRectangle(whiteBrush, r)
        Dim y, x As Integer
        Dim ddtlessons, ddtBookings As DataTable
        ' The layout is chosen by frmSource. frmRoomBooking gets a drawn grid and the screens listed
        ' below their rows; any other form prints a picture loaded from a path relative to the
        ' current working directory.
        Select Case frmSource
            Case "frmRoomBooking"
                ' Lessons of pattern 1, in lesson order, give the row labels of the left column.
                ddtlessons = GetDatabaseTable("Select * from lessons where patternid=1 order by lesson", dcSchool)

                ' The loop runs to Rows.Count inclusive: row 0 is the header cell and row y shows
                ' lesson y - 1. With 6 lessons that is 7 cells of 50 units, with tops from 0 to
                ' 300.
                For y = 0 To ddtlessons.Rows.Count
                    r = New Rectangle(x, y * 50, 100, 50)
                    gr.DrawRectangle(whitePen, r)
                    If y = 0 Then
                        gr.DrawString("Date", f, System.Drawing.Brushes.Black, New Point(x + 10, (y * 50) + 5))
                    Else
                        gr.DrawString(ddtlessons.Rows(y - 1).Item("Description"), f, System.Drawing.Brushes.Black, New Point(x + 10, (y * 50) + 5))
                    End If
                Next


                ' Day columns start after the 100 wide label column.
                x = x + 100
                ' A column is drawn only if it fits whole and its date is within range. With a 750
                ' wide image the limit is 650, so columns sit at 100 to 600, six days, and 700
                ' stops the loop. And evaluates both tests each time.
                Do While x <= img.Width - 100 And cd <= d2
                    ' The left join keeps every lesson, booked or not, because the Date and Room
                    ' tests sit in the joined query. The room comes from clbItems.Text, the selected
                    ' entry's text.
                    ddtBookings = GetDatabaseTable("select lessons.* from lessons left join (select * from booking where [Date]= " & ToSqLTextOLE(cd, "Date") & " AND Room = " & ToSqLTextOLE(clbItems.Text, "String") & ") as b on lessons.lesson = b.period order by lessons.lesson", dcSchool)
                    ' Same inclusive loop: the first cell shows the date and the rest show each
                    ' lesson's Description from the joined query, in lesson order, so the rows
                    ' line up with the label column.
                    For y = 0 To ddtBookings.Rows.Count
                        r = New Rectangle(x, y * 50, 100, 50)
                        gr.DrawRectangle(whitePen, r)
                        If y = 0 Then
                            gr.DrawString(FormatDateTime(cd, DateFormat.ShortDate), f, System.Drawing.Brushes.Black, New Point(x + 10, (y * 50) + 5))
                        Else
                            gr.DrawString(ddtBookings.Rows(y - 1).Item("Description"), f, System.Drawing.Brushes.Black, New Point(x + 10, (y * 50) + 5))
                        End If
                    Next
                    x = x + 100
                    ' cd moves one calendar day per column, not to the next row of daylist. It
                    ' keeps its value after the page ends, so the next page starts on the
                    ' following day.
                    cd = DateAdd(DateInterval.Day, 1, cd)
                Loop

            Case "frmPastoralCFC", "frmStaffReviews", "frmStaffTimetable", "frmRoomTimetable", "frmStaffReports", "frmStaffUCAS", "frmStudentsShow", "frmAdmissionsSeatingPlans", "frmClassesStudents", "frmAdmissionsRoomTemplates", "frmStaffKAs", "frmStaffKASetup", "frmTimetablingSummary"
                ' These forms share a row layout drawn by DrawRows for page n.
                DrawRows(gr, n)
            Case Else
                img = System.Drawing.Image.FromFile(".\pictures\map.png")
        End Select

        Return img
    End Function


#Region "Controls"

    Private Sub hsPrint_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs)

    End Sub

    Private Sub hsPrint_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Public Sub ChangeStartDate(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles cmbDateFrom.SelectedIndexChanged, cmbDateTo.SelectedIndexChanged
        ' One handler serves both combos and tells them apart by control name through late
        ' binding.
        Select Case sender.name
            Case "cmbDateFrom"
                d1 = CDate(CType(sender, ListControl).Text)
            Case "cmbDateTo"
                d2 = CDate(CType(sender, ListControl).Text)
        End Select

        ' Both ends of the range are reapplied on each change. Until the other combo has been set,
        ' its date is still the default Date value, so picking only the From date gives an empty
        ' range and leaves cd as it was.
        daylist = GetDatabaseTable("Select distinct schooldate from timetabledates where schooldate>=" & ToSqLTextOLE(d1, "Date") & " AND  schooldate<=" & ToSqLTextOLE(d2, "Date") & " order by schooldate", dcSchool)

        ' With no school dates in range, cd keeps its previous value.
        If daylist.Rows.Count > 0 Then
            cd = daylist.Rows(0)(0)
        End If
    End Sub

    Private Sub butPrinter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butPrinter.Click
        ' The dialog's result is not checked, so the label shows the current printer name after OK
        ' or Cancel alike.
        pdPrint.ShowDialog()
        lblPrinter.Text = pdPrint.PrinterSettings.PrinterName
    End Sub

    Private Sub chkRevealList_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRevealList.CheckedChanged
        ' The full list and the single choice label are shown in turn, never both.
        gbItems.Visible = chkRevealList.Checked
        lblChoice.Visible = Not chkRevealList.Checked
    End Sub
    ''' <summary>
    ''' One handler serves three buttons; the branch is picked for each item by the sender's name.
    ''' </summary>
    Private Sub butAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butAll.Click, butInvert.Click, butNone.Click
        For n = 0 To clbItems.Items.Count - 1
            Select Case sender.name
                Case "butAll"
                    clbItems.SetItemChecked(n, True)
                Case "butNone"
                    clbItems.SetItemChecked(n, False)
                Case "butInvert"
                    ' Invert reads each item's own state from CheckedItems just before changing
                    ' it, so changes made earlier in the loop do not flip later items.
                    clbItems.SetItemChecked(n, Not (clbItems.CheckedItems.Contains(clbItems.Items(n))))
            End Select
        Next
    End Sub
#End Region

    Private Sub lblPages_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblPages.Click

    End Sub

    ''' <summary>
    ''' Refills clbItems for the chosen output, branching first on the calling form and then on
    ''' cmbWhat. Most branches tick the item matching what the calling form currently shows. When
    ''' that item is absent, they open the list with gbItems so the user can choose.
    ''' </summary>
    Private Sub cmbWhat_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbWhat.SelectedIndexChanged
        Dim listChoices As String
        Dim listWhere As String

        Select Case frmSource
            Case "frmStaffReviews"
                ' Staff reviews hand the whole change over to the subform, passing this dialog.
                SubForm.ExportChangeChoice(Me)
            Case "frmStudentsShow"
                clbItems.Items.Clear()

                Select Case cmbWhat.SelectedIndex
                    Case 0, 1, 2
                        ' Choices 0 to 2 list the same students in the same order as lstStudents,
                        ' so its SelectedIndex can be reused directly for clbItems.
                        For Each i As String In CType(MainForm, frmStudentsShow).UcStudents.lstStudents.Items
                            clbItems.Items.Add(i)
                        Next
                        ' The student selected in lstStudents is ticked; with none selected nothing is.
                        If CType(MainForm, frmStudentsShow).UcStudents.lstStudents.SelectedIndex >= 0 Then
                            clbItems.SetItemChecked(CType(MainForm, frmStudentsShow).UcStudents.lstStudents.SelectedIndex, True)
                            lblChoice.Text = CType(MainForm, frmStudentsShow).UcStudents.lstStudents.SelectedItem
                        End If


                End Select
            Case "frmStaffFTReviews"
            Case "frmStaffReports"
                clbItems.Items.Clear()
                Select Case cmbWhat.SelectedIndex
                    Case 0, 1
                        lblDescription.Text = "Class: " & CType(MainForm, frmStaffReports).cmbClasses.Text
                        lblChoice.Text = CType(MainForm, frmStaffReports).cmbClasses.Text
                        gbItems.Text = "Reports"
                        clbItems.Items.Clear()

                        ' StartFlag sets the scope. A gives all report classes that have report
                        ' rows, F classes in faculties headed by stffcode, D classes in
                        ' departments headed by stffcode, and S classes whose report rows belong
                        ' to stffcode.
                        Select Case CType(MainForm, frmStaffReports).StartFlag
                            Case "A"
                                ' The label prefixes classes whose code starts with a digit: code
                                ' 10X1 in Maths gives Year 10 Maths (10X1), while a code starting
                                ' with a letter gives just the subject and code.
                                FillListControlwithID(clbItems, "  Select distinct  classesid, iif( reps.clsscode LIKE '[0-9]%' , 'Year ' & val(mid(reps.clsscode,1,2)) &' ' , ''   )  " &
                            " & subject &' (' & reps.clsscode & ')',classes.clsscode,classes.subject from classes inner join reps on classes.clsscode=reps.clsscode where  classes.report=true order by classes.subject, classes.clsscode",
                                     dcSchool, 1, listIDs)
                            Case "F"
                                FillListControlwithID(clbItems, "  Select distinct  classesid, iif( clsscode LIKE '[0-9]%' , 'Year ' & val(mid(classes.clsscode,1,2)) &' ' , ''   )  " &
                            " & CLASSES.subject &' (' & clsscode & ')',classes.clsscode from (Classes inner join subjects on classes.subject=subjects.subject) " &
                            "inner join faculties on subjects.faculty=faculties.facultyname where [report] = true   AND faculties.headID = " & ToSqLTextOLE(stffcode, "String") & "  order by classes.clsscode",
                                     dcSchool, 1, listIDs)
                            Case "D"
                                FillListControlwithID(clbItems, "  Select distinct  classesid, iif( clsscode LIKE '[0-9]%' , 'Year ' & val(mid(classes.clsscode,1,2)) &' ' , ''   )  " &
                            " & CLASSES.subject &' (' & clsscode & ')',classes.clsscode from (Classes inner join subjects on classes.subject = subjects.subject) " &
                            "inner join departments on subjects.department=departments.departmentname where [report] = true AND departments.headID = " & ToSqLTextOLE(stffcode, "String") & " order by classes.clsscode",
                                     dcSchool, 1, listIDs)
                            Case "S"
                                FillListControlwithID(clbItems, "  Select distinct  classesid, iif( reps.clsscode LIKE '[0-9]%' , 'Year ' & val(mid(reps.clsscode,1,2)) &' ' , ''   )    & subject &' (' & reps.clsscode & ')',classes.clsscode " &
                                        "from classes inner join reps on classes.clsscode=reps.clsscode " &
                                        "where stffcode =  " & ToSqLTextOLE(stffcode, "String") & " AND classes.report=true order by classes.clsscode",
                                                      dcSchool, 1, listIDs)
                        End Select
                        ' The class shown on the reports form is ticked and selected if it is in
                        ' the list; otherwise gbItems opens so a class can be ticked by hand.
                        If clbItems.Items.Contains(CType(MainForm, frmStaffReports).cmbClasses.Text) Then
                            clbItems.SetItemCheckState(clbItems.Items.IndexOf(CType(MainForm, frmStaffReports).cmbClasses.Text), CheckState.Checked)
                            clbItems.SelectedIndex = clbItems.Items.IndexOf(CType(MainForm, frmStaffReports).cmbClasses.Text)
                        Else
                            gbItems.Visible = True
                        End If

                    Case 2
                        lblDescription.Text = "Statement Bank: " & CType(MainForm, frmStaffReports).cmbBanks.Text
                        lblChoice.Text = CType(MainForm, frmStaffReports).cmbBanks.Text
                        gbItems.Text = "Statement Banks"
                        ' Statement banks owned by stffcode, in id order.
                        FillListControlwithID(clbItems,
                             "Select distinct statementcategoryid,statementcategory " &
                             "from statementcategory " &
                             "where statementcategory.stffcode=" & ToSqLTextOLE(stffcode, "String") & " order by statementcategoryid",
                             dcSchool, 1, listIDs)

                        If clbItems.Items.Contains(CType(MainForm, frmStaffReports).cmbBanks.Text) Then
                            clbItems.SetItemCheckState(clbItems.Items.IndexOf(CType(MainForm, frmStaffReports).cmbBanks.Text), CheckState.Checked)
                        End If

                    Case 3, 4
                        lblDescription.Text = "Class: " & CType(MainForm, frmStaffReports).cmbClasses.Text
                        lblChoice.Text = CType(MainForm, frmStaffReports).cmbClasses.Text
                        gbItems.Text = "FT Subject Reports"
                        clbItems.Items.Clear()
                        ' FT subject reports keep only the staff member's report classes with
                        ' priority 200 or more.
                        FillListControlwithID(clbItems,
                                       "  Select distinct  classesid, iif( reps.clsscode LIKE '[0-9]%' , 'Year ' & val(mid(reps.clsscode,1,2)) &' ' , ''   )   " &
                            " & subject &' (' & reps.clsscode & ')',classes.clsscode " &
                        "from classes inner join reps " &
                        "on classes.clsscode=reps.clsscode " &
                        "where stffcode =  " & ToSqLTextOLE(stffcode, "String") &
                        " AND classes.report=true and classes.priority>=200 order by classes.clsscode",
                                     dcSchool, 1, listIDs)

                        If clbItems.Items.Contains(CType(MainForm, frmStaffReports).cmbClasses.Text) Then
                            clbItems.SetItemCheckState(clbItems.Items.IndexOf(CType(MainForm, frmStaffReports).cmbClasses.Text), CheckState.Checked)
                            clbItems.SelectedIndex = clbItems.Items.IndexOf(CType(MainForm, frmStaffReports).cmbClasses.Text)
                        Else

                            gbItems.Visible = True

                        End If
                End Select

            Case "frmStaffUCAS"
                clbItems.Items.Clear()
                Select Case cmbWhat.SelectedIndex
                    Case 0, 1
                        lblDescription.Text = "Class: " & CType(MainForm, frmStaffUCAS).cmbClasses.Text
                        lblChoice.Text = CType(MainForm, frmStaffUCAS).cmbClasses.Text
                        gbItems.Text = "Reports"
                        clbItems.Items.Clear()

                        ' Same four scopes as the reports branch, but drawn from the UCAS table
                        ' instead of reps.
                        Select Case CType(MainForm, frmStaffUCAS).StartFlag
                            Case "A"
                                FillListControlwithID(clbItems, "  Select distinct  classesid, iif( UCAS.clsscode LIKE '[0-9]%' , 'Year ' & val(mid(UCAS.clsscode,1,2)) &' ' , ''   )  " &
                            " & subject &' (' & UCAS.clsscode & ')',classes.clsscode,classes.subject from classes inner join UCAS on classes.clsscode=UCAS.clsscode where  classes.report=true order by classes.subject, classes.clsscode",
                                     dcSchool, 1, listIDs)
                            Case "F"
                                FillListControlwithID(clbItems, "  Select distinct  classesid, iif( clsscode LIKE '[0-9]%' , 'Year ' & val(mid(classes.clsscode,1,2)) &' ' , ''   ) " &
                            " & CLASSES.subject &' (' & clsscode & ')',classes.clsscode from (Classes inner join subjects on classes.subject=subjects.subject) " &
                            "inner join faculties on subjects.faculty=faculties.facultyname where [report] = true  AND faculties.headID = " & ToSqLTextOLE(stffcode, "String") & "  order by classes.clsscode",
                                     dcSchool, 1, listIDs)
                            Case "D"
                                FillListControlwithID(clbItems, "  Select distinct  classesid, iif( clsscode LIKE '[0-9]%' , 'Year ' & val(mid(classes.clsscode,1,2)) &' ' , ''   )   " &
                            " & CLASSES.subject &' (' & clsscode & ')',classes.clsscode from (Classes inner join subjects on classes.subject = subjects.subject) " &
                            "inner join departments on subjects.department=departments.departmentname where [report] = true AND departments.headID = " & ToSqLTextOLE(stffcode, "String") & " order by classes.clsscode",
                                     dcSchool, 1, listIDs)
                            Case "S"
                                FillListControlwithID(clbItems, "  Select distinct  classesid, iif( UCAS.clsscode LIKE '[0-9]%' , 'Year ' & val(mid(UCAS.clsscode,1,2)) &' ' , ''   )    & subject &' (' & UCAS.clsscode & ')',classes.clsscode " &
                                        "from classes inner join UCAS on classes.clsscode=UCAS.clsscode " &
                                        "where stffcode =  " & ToSqLTextOLE(stffcode, "String") & " AND classes.report=true order by classes.clsscode",
                                                      dcSchool, 1, listIDs)
                        End Select
                        If clbItems.Items.Contains(CType(MainForm, frmStaffUCAS).cmbClasses.Text) Then
                            clbItems.SetItemCheckState(clbItems.Items.IndexOf(CType(MainForm, frmStaffUCAS).cmbClasses.Text), CheckState.Checked)
                            clbItems.SelectedIndex = clbItems.Items.IndexOf(CType(MainForm, frmStaffUCAS).cmbClasses.Text)
                        Else
                            gbItems.Visible = True
                        End If

                    Case 2, 3
                        lblDescription.Text = "Class: " & CType(MainForm, frmStaffUCAS).cmbClasses.Text
                        lblChoice.Text = CType(MainForm, frmStaffUCAS).cmbClasses.Text
                        gbItems.Text = "FT Subject Reports"
                        clbItems.Items.Clear()
                        ' Form Tutor classes with UCAS rows, for every staff member; this query
                        ' joins text with + rather than &.
                        FillListControlwithID(clbItems,
                                       "  Select distinct  classesid, iif( UCAS.clsscode LIKE '[0-9]%'  , 'Year ' & val(mid(UCAS.clsscode,1,2)) &' ' , ''   )    " &
                        "+ subject +' (' + UCAS.clsscode + ')',classes.clsscode " &
                        "from classes inner join UCAS " &
                        "on classes.clsscode=UCAS.clsscode " &
                              "where subject ='Form Tutor' order by classes.clsscode",
                                     dcSchool, 1, listIDs)

                        If clbItems.Items.Contains(CType(MainForm, frmStaffUCAS).cmbClasses.Text) Then
                            clbItems.SetItemCheckState(clbItems.Items.IndexOf(CType(MainForm, frmStaffUCAS).cmbClasses.Text), CheckState.Checked)
                            clbItems.SelectedIndex = clbItems.Items.IndexOf(CType(MainForm, frmStaffUCAS).cmbClasses.Text)
                        Else
                            gbItems.Visible = True
                        End If
                End Select
            Case "frmStaffKAs"

                clbItems.Items.Clear()
                ' Branches on the item text rather than its index.
                Select Case cmbWhat.SelectedItem
                    Case "KA List for Class", "KA Summary for Class"

                        ' Only the first character of StartFlag picks the scope.
                        Dim sf = Mid(CType(MainForm, frmStaffKAs).StartFlag, 1, 1)
                        Select Case sf
                            Case "S"
                                listChoices = " " & SQLVal("clsscode", 2) & " &  ' ' &   classes.Subject &  ' (' &  clsscode &  ')' "
                                ' listWhere finishes the second join and adds a filter and an
                                ' order. S filters on stffcode, while D and F filter on the
                                ' department or faculty head.
                                listWhere = " departments on subjects.department= departments.departmentName where stffcode= " & ToSqLTextOLE(stffcode, "String") & " ORDER BY " & SQLVal("clsscode", 2) & ",classes.subject,classes.clsscode"
                            Case "D"
                                listChoices = " " & SQLVal("clsscode", 2) & " &  ' ' &   classes.Subject &  ' (' &  clsscode &  ')' "
                                listWhere = " departments on subjects.department= departments.departmentName where Headid= " & ToSqLTextOLE(stffcode, "String") & " ORDER BY " & SQLVal("clsscode", 2) & ", classes.subject, classes.clsscode"
                            Case "F"
                                listChoices = " " & SQLVal("clsscode", 2) & " &  ' ' &   classes.Subject &  ' (' &  clsscode &  ')' "
                                listWhere = " faculties on subjects.Faculty= faculties.facultyname where Headid= " & ToSqLTextOLE(stffcode, "String") & " ORDER BY " & SQLVal("clsscode", 2) & ", classes.subject, classes.clsscode"
                            Case "A"

                                listChoices = " " & SQLVal("clsscode", 2) & "  &  ' ' &   classes.Subject &  ' (' &  clsscode &  ')' "
                                ' A has neither a filter nor an ORDER BY, so all classes come back
                                ' in the database's own order.
                                listWhere = " departments on subjects.department= departments.departmentName "
                            Case Else

                                listChoices = " " & SQLVal("clsscode", 2) & "  &  ' ' &   classes.Subject &  ' (' &  clsscode &  ')' "

                                listWhere = " departments on subjects.department =" &
                                " departments.departmentName  ORDER BY " &
                                SQLVal("clsscode", 2) & ", classes.subject, classes.clsscode"
                        End Select
                        FillListControl(clbItems,
                                        "SELECT " & listChoices &
                                        " from (classes inner join subjects on classes.subject = subjects.subject) inner join  " & listWhere, dcSchool, 0)
                        ' The class on the KA form is turned into the same label text the list
                        ' uses, so the two can be matched.
                        lblDescription.Text = LookUpInfo(" Select " & listChoices & " from classes where clsscode = " & ToSqLTextOLE(CType(MainForm, frmStaffKAs).cmbClass.Text, "String"), 0, 0, dcSchool)

                        ' Setting Text on a list control selects the item with that exact text, if
                        ' one exists, and the check below ticks it. When no item matches,
                        ' SelectedIndex stays -1 and nothing is ticked.
                        clbItems.Text = lblDescription.Text
                        clbItems.CheckOnClick = True
                        If clbItems.SelectedIndex >= 0 Then
                            clbItems.SetItemChecked(clbItems.SelectedIndex, True)
                            lblChoice.Text = clbItems.Items(clbItems.SelectedIndex)
                        End If


                    Case Else

                End Select

            Case "frmStaffKASetup"
                clbItems.Items.Clear()
                ' PrintOptions must have a row for each cmbWhat entry; the list gets that row's
                ' single item, ticked.
                TypeDescription = PrintOptions(cmbWhat.SelectedIndex, 0)
                clbItems.Items.Add(PrintOptions(cmbWhat.SelectedIndex, 1))
                lblDescription.Text = PrintOptions(cmbWhat.SelectedIndex, 0)
                lblChoice.Text = PrintOptions(cmbWhat.SelectedIndex, 1)
                clbItems.SetItemChecked(0, True)


            Case "frmAdmissionsSeatingPlans"
                clbItems.Items.Clear()
                lblDescription.Text = "Room"
                ' Checking the box runs chkRevealList_CheckedChanged, which shows gbItems and
                ' hides lblChoice, provided the box was not already checked.
                chkRevealList.Checked = True
                chkRevealList.Text = "Show All Rooms"
                gbItems.Text = "Rooms"
                ' Rooms of the seating plan's school, in fill order, labelled as description
                ' (room); none is ticked.
                FillListControl(clbItems, "Select description + ' (' + Room + ')' from Rooms where School = " & ToSqLTextOLE(CType(MainForm, frmAdmissionsSeatingPlans).SC, "String") & " order by FillOrder  ", dcAdmissions, 0)
            Case "frmAdmissionsRoomTemplates"
                clbItems.Items.Clear()
                Select Case cmbWhat.Text
                    Case "Room Plans"
                        lblChoice.Visible = True
                        chkRevealList.Visible = True
                        lblDescription.Text = "Room"
                        chkRevealList.Text = "Show All Rooms"
                        gbItems.Text = "Rooms"

                        FillListControl(clbItems,
                                        "SELECT  Rooms.Room, " &
                                        "Templates.TemplateName, " &
                                        "Templates.Columns, " &
                                        "Templates.Rows, " &
                                        "Templates.StartRow, " &
                                        "Templates.StartCol " &
                                        "FROM         Rooms INNER JOIN " &
                                        "Templates ON Rooms.Template = Templates.templatesid where School = " & ToSqLTextOLE(CType(MainForm, frmAdmissionsRoomTemplates).currentschool, "String") & " order by Rooms.room", dcAdmissions, 0)
                        ' The first room is ticked by default when any exist.
                        If clbItems.Items.Count > 0 Then
                            clbItems.SetItemCheckState(0, CheckState.Checked)
                            lblChoice.Text = clbItems.Items(0)
                        End If
                        clbItems.Visible = True
                        TypeDescription = "Room"

                    Case "Templates"
                        lblChoice.Visible = True
                        chkRevealList.Visible = True
                        lblDescription.Text = "Template"
                        chkRevealList.Text = "Show All Templates"
                        gbItems.Text = "Templates"
                        FillListControl(clbItems,
                                        "SELECT  Templates.TemplateName, " &
                                        "Templates.Columns, " &
                                        "Templates.Rows, " &
                                        "Templates.StartRow, " &
                                        "Templates.StartCol " &
                                        "FROM        Templates " &
                                        "order by TemplateName ", dcAdmissions, 0)
                        If clbItems.Items.Count > 0 Then
                            clbItems.SetItemCheckState(0, CheckState.Checked)
                            lblChoice.Text = clbItems.Items(0)
                        End If
                        clbItems.Visible = True
                        TypeDescription = "Template"
                    Case "Room Template Summary"
                        lblDescription.Text = "Summary"
                        chkRevealList.Text = "Show Room Template Summary"
                        gbItems.Text = "Template Summary"
                        gbItems.Visible = False
                        chkRevealList.Visible = False
                        lblChoice.Text = ""
                        clbItems.Visible = False
                        ' The summary has no real items, so one empty entry is added and ticked,
                        ' leaving exactly one checked item behind the hidden list.
                        TypeDescription = "Template Summary"
                        lblChoice.Visible = False
                        clbItems.Items.Clear()
                        clbItems.Items.Add("")
                        clbItems.SetItemCheckState(0, CheckState.Checked)

                End Select
        End Select


    End Sub

    Private Sub TableLayoutPanel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles TableLayoutPanel1.Paint

    End Sub

    ''' <summary>
    ''' Activated fires every time the dialog regains focus, so with cmbWhat empty the dialog closes
    ''' after the message rather than showing it again.
    ''' </summary>
    Private Sub DialogWord_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' With cmbWhat empty, the dialog has nothing to offer.
        If cmbWhat.Items.Count = 0 Then
            MsgBox("There are no items to export or print. Exiting")
            Close()
        End If
    End Sub

    Private Sub DialogWord_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub gbWhat_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gbWhat.Enter

    End Sub
End Class
