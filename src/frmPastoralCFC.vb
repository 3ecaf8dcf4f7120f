''' <summary>
''' Shows the HTR records whose CFC text is not empty in the dgvCFC grid, filtered by registration
''' group, surname and resolved state, and can write that grid to an Excel sheet. Load fills both
''' combo boxes and sets each to index 0, and the year and surname combos plus the Hide Resolved
''' check box all run one handler. That handler builds the filter text that LoadData adds to its
''' query. ConstructExcelDocument reads the grid as it is loaded, so the export follows the current
''' filters.
''' </summary>
Public Class frmPastoralCFC

    Private Sub frmPastoralCFC_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Database.FillListControl(cmbYear, "Select distinct " & Database.SQLVal("RegistrationGroup", 0) & " as y from students where CURRENTSTUDENT=true order by " & Database.SQLVal("RegistrationGroup", 0), Database.dcSchool, 0, "All")
        cmbYear.SelectedIndex = 0
        Database.FillListControl(cmbSurname, "SELECT  distinct    " & _
       "Students.Surname " & _
"FROM     ((  " & _
"  HTRs INNER JOIN HTRDates ON HTRs.DatesID = HTRDates.HTRDatesID " & _
") INNER JOIN Students ON HTRs.STUDCODE = Students.STUDCODE " & _
") INNER JOIN Classes ON HTRs.CLSSCODE = Classes.CLSSCODE " & _
"WHERE     (HTRs.CFC > '') " & _
" ORDER BY Students.Surname", Database.dcSchool, 0, "All")

        cmbSurname.SelectedIndex = 0
        ' Clicking the check box runs the combo handler with the check box as sender, so the grid
        ' reloads but the surname list is not rebuilt.
        AddHandler chkHideResolved.Click, AddressOf cmbYear_SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' w must be empty or start with " and ", because it is added straight after the CFC condition
    ''' in the WHERE clause.
    ''' </summary>
    Private Sub LoadData(w As String)

        Database.FillTable(dgvCFC, "SELECT     Students.STUDCODE as [Student Code], HTRDates.HTRRound as Round, HTRDates.EndDate as [End Date], Students.RegistrationGroup as Form, Students.Surname, Students.Forename, Classes.Subject, HTRs.CFC, HTRs.Strategy, " & _
                         " HTRs.StrategyDate as [Strategy Date], HTRs.CFCResolved as Resolved " & _
        "FROM     ((    HTRs INNER JOIN HTRDates ON HTRs.DatesID = HTRDates.HTRDatesID) " & _
                         "INNER JOIN Students ON HTRs.STUDCODE = Students.STUDCODE ) " & _
                         "INNER JOIN Classes ON HTRs.CLSSCODE = Classes.CLSSCODE " & _
        "WHERE     (HTRs.CFC > '') " & w & _
          "  ORDER BY " & Database.SQLVal("RegistrationGroup", 0) & ", Students.RegistrationGroup, Students.Surname, Students.Forename, Classes.SUBJECT, HTRDates.HTRRound", Database.dcSchool)

        With dgvCFC
            ' Hiding the Student Code column only affects the screen, because the Excel export
            ' loops over every column and includes this one.
            .Columns(0).Visible = False
            .Columns("CFC").Width = 1000
            .Columns("Strategy").Width = 1000
            .Columns("CFC").DefaultCellStyle.WrapMode = DataGridViewTriState.True
            .Columns("Strategy").DefaultCellStyle.WrapMode = DataGridViewTriState.True

        End With

    End Sub

    Private Sub cmbYear_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbYear.SelectedIndexChanged, cmbSurname.SelectedIndexChanged
        ' Only a year change rebuilds the surname list, limiting it to surnames in that group, and
        ' then resets the surname choice to the first entry.
        If sender Is cmbYear Then
            Database.FillListControl(cmbSurname, "SELECT  distinct    " & _
          "Students.Surname " & _
        "FROM    " & _
         "   ((  " & _
        "HTRs INNER JOIN HTRDates ON HTRs.DatesID = HTRDates.HTRDatesID) " & _
        "INNER JOIN Students ON HTRs.STUDCODE = Students.STUDCODE) " & _
        "INNER JOIN Classes ON HTRs.CLSSCODE = Classes.CLSSCODE" & _
        " WHERE     (HTRs.CFC > '')   " & IIf(cmbYear.Text = "All", "", " and " & Database.SQLVal("RegistrationGroup", 0) & " = " & Val(cmbYear.Text)) & _
        " ORDER BY Students.Surname", Database.dcSchool, 0, "All")
            cmbSurname.SelectedIndex = 0
        End If
        ' Builds up to three " and" conditions, for example year "9" with Hide Resolved checked
        ' gives " and <group expr> = 9 and cfcresolved = 0". Val turns non-numeric year text into
        ' 0.
        LoadData(IIf(cmbYear.Text = "All", "", " and " & Database.SQLVal("RegistrationGroup", 0) & " = " & Val(cmbYear.Text)) & _
                                    IIf(cmbSurname.Text = "All", "", " and surname = " & Database.ToSqLTextOLE(cmbSurname.Text, "String")) & _
                                    IIf(chkHideResolved.Checked, " and cfcresolved = 0", ""))

    End Sub

    Public Overrides Sub ExportChangeChoice(d As DialogWord)
    End Sub

    Public Sub CreatePrintData(d As DialogWord, x As String)
    End Sub
    ''' <summary>
    ''' Acts only when the chosen export is "CFCs": the title goes in row 1, the column names in row
    ''' 2 and the grid rows from row 3.
    ''' </summary>
    Public Sub ConstructExcelDocument(d As DialogWord, x As String, ByVal oSheet As Microsoft.Office.Interop.Excel.Worksheet)
        Select Case d.cmbWhat.Text
            Case "CFCs"
                With oSheet
                    .Cells(1, 1) = "CFCs as of " & Format(Now.Date, "d MMM yyyy")
                    ' DoEvents lets the form handle pending window messages while the sheet is
                    ' being filled.
                    System.Windows.Forms.Application.DoEvents()

                    ' r is the 1-based sheet column and r - 1 is the matching grid column.
                    For r As Integer = 1 To dgvCFC.Columns.Count
                        .Cells(2, r) = dgvCFC.Columns(r - 1).Name
                        For i As Integer = 1 To dgvCFC.Rows.Count
                            .Cells(i + 2, r) = dgvCFC.Rows(i - 1).Cells(r - 1).Value
                        Next
                        ' Columns 8 and 9 are CFC and Strategy in the query's column order, so
                        ' they get a fixed width of 30 instead of AutoFit. Reordering the SELECT
                        ' would move this width onto other columns.
                        If r < 8 Or r > 9 Then
                            .Range(.Cells(2, r), .Cells(dgvCFC.Rows.Count + 2, r)).Columns.AutoFit()
                        Else
                            .Range(.Cells(2, r), .Cells(dgvCFC.Rows.Count + 2, r)).Columns.ColumnWidth = 30
                        End If
                    Next

                    .Range(.Cells(2, 1), .Cells(2, dgvCFC.Columns.Count)).Rows.AutoFit()
                    If d.chkGrids.Checked Then
                        ' When grids are chosen, FormatExcel is applied to the header and data
                        ' block, then separately to the header row.
                        Database.FormatExcel(.Range(.Cells(2, 1), .Cells(dgvCFC.Rows.Count + 2, dgvCFC.Columns.Count)))
                        Database.FormatExcel(.Range(.Cells(2, 1), .Cells(2, dgvCFC.Columns.Count)))
                    End If
                End With


        End Select

    End Sub
End Class
