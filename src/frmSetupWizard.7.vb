' Runs the spreadsheet import on the staff and student tabs of the setup wizard and fills its LA
' and year lists. The load handler reads an Excel workbook whose cell A1 names the target table
' and whose row 2 holds column names. It fills a field checklist and a sample grid, and stores the
' table and its key column in the shared CurrentTable and PrimaryKeys. The import handler turns
' each ticked grid row into an INSERT, or into an UPDATE matched on the key when overwrite is
' ticked, so a load must come first. The other handlers only change control state, and
' QuoteIdentifier brackets names placed into SQL text.
Partial Public Class frmSetupWizard
    Inherits SAForm


    ''' <summary>
    ''' Serves both tabs, with the sender choosing which checklist, grid, progress bar and label are
    ''' used. Sheet layout is A1 for the table name, row 2 for column names and rows 3 onward for
    ''' data; the grid gets one extra last row that holds each column's type for butImport_Click.
    ''' </summary>
    Private Sub butLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butStaffLoad.Click, butStudentLoad.Click
        Dim ofd As New OpenFileDialog
        Dim ar As List(Of Integer) = IIf(sender Is butStaffLoad, lStaff, lStudents)
        Dim clb As CheckedListBox = IIf(sender Is butStaffLoad, clbStaffImport, clbStudentImport)
        Dim dgv As DataGridView = IIf(sender Is butStaffLoad, dgvStaffImportSample, dgvStudentImportSample)
        Dim PB As ProgressBar = IIf(sender Is butStaffLoad, pbrStaffLoad, pbrStudentsLoad)
        Dim lbl As Label = IIf(sender Is butStaffLoad, lblStaffLoadRecords, lblStudentsLoadRecords)

        ofd.Filter = "Excel 2007-2013(*.xlsx)|*.xlsx|Excel 2000-2003(*.xls)|*.xls "
        ofd.InitialDirectory = Application.StartupPath
        If ofd.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim ExcelObj = New Microsoft.Office.Interop.Excel.Application
            Dim xlWorkSheet1 As Microsoft.Office.Interop.Excel.Worksheet = Nothing
            Dim xlWorkBook As Microsoft.Office.Interop.Excel.Workbook = Nothing

            ' Both controls are unfrozen after the COM cleanup below, and that also runs after an
            ' error, because the Catch only shows the message.
            Database.FreezeControl(dgv)
            Database.FreezeControl(clb)

            Try
                clb.Items.Clear()
                ImportFile = ofd.FileName
                ' We start our work with the workbooks associated
                ' with the Excel application and open the worksheet to work on.
                xlWorkBook = ExcelObj.Workbooks.Open(ofd.FileName)
                xlWorkSheet1 = CType(xlWorkBook.Worksheets(1), Microsoft.Office.Interop.Excel.Worksheet)

                'User puts currenttable name in as A1!
                CurrentTable = (xlWorkSheet1.Cells(1, 1).value) & ""
                ' The query is run only to read the table's schema, and its reader is closed as
                ' soon as GetSchemaTable returns.
                Dim strSQL As String = "Select * from " & QuoteIdentifier(CurrentTable)
                Dim cmdCurrentTable As OleDb.OleDbCommand
                cmdCurrentTable = New OleDb.OleDbCommand(strSQL, dc)
                Dim drSchemaReaderCurrentTable As OleDb.OleDbDataReader
                drSchemaReaderCurrentTable = cmdCurrentTable.ExecuteReader()
                Dim schemaTable As DataTable = drSchemaReaderCurrentTable.GetSchemaTable

                drSchemaReaderCurrentTable.Close()
                PrimaryKeys.Clear()
                For Each dr As DataRow In schemaTable.Rows
                    ' A column counts as the key only when its name is the table name plus "ID",
                    ' so table Staff gives StaffID; PrimaryKeys therefore holds at most one name.
                    If dr("ColumnName") = CurrentTable & "ID" Then PrimaryKeys.Add(dr("ColumnName"))

                Next

                dgv.Columns.Clear()
                ' The last used cell gives the extent of the sheet, and the count includes the A1
                ' row and the header row. A sheet used up to J10 gives rows = 10 and columns = 10.
                Dim rows As Integer = xlWorkSheet1.Range("A1").SpecialCells(Microsoft.Office.Interop.Excel.XlCellType.xlCellTypeLastCell).Row
                Dim columns As Integer = xlWorkSheet1.Range("A1").SpecialCells(Microsoft.Office.Interop.Excel.XlCellType.xlCellTypeLastCell).Column

                If CurrentTable > "" Then
                    ' With rows = 2 there are headers but no data, so the only grid row added is
                    ' the type row.
                    If rows > 1 Then
                        ' set columns of DGV
                        dgv.Columns.Add(New DataGridViewCheckBoxColumn With {.Name = "Select"})
                        ' set dgv rows to match sheet rows
                        dgv.Rows.Add(rows - 1)


                        ' The bar runs up to the last sheet row number because the fill loop below
                        ' reports the sheet row, not a count of records.
                        PB.Value = 0
                        PB.Maximum = rows
                        ' Sheet column col maps to checklist index col - 1 and to grid column col,
                        ' because grid column 0 is the Select checkbox.
                        For col As Integer = 1 To columns
                            clb.Items.Add(xlWorkSheet1.Cells(2, col).value)
                            If PrimaryKeys.Contains(xlWorkSheet1.Cells(2, col).value) Then
                                clb.SetItemChecked(col - 1, True)
                                dgv.Columns.Add(xlWorkSheet1.Cells(2, col).value, xlWorkSheet1.Cells(2, col).value)
                                ' Index rows - 2 is the last of the rows - 1 grid rows, which is
                                ' the type row. With rows = 10, grid rows 0 to 7 take sheet rows 3
                                ' to 10 and row 8 holds types.
                                dgv.Rows(rows - 2).Cells(col).value = "Key"
                            Else
                                dgv.Columns.Add(xlWorkSheet1.Cells(2, col).value, xlWorkSheet1.Cells(2, col).value)
                                ' A one-column query per field reads that column's .NET type from
                                ' its schema, and an unknown column name raises an error that the
                                ' Catch reports.
                                Dim strCol As String = "Select " & QuoteIdentifier(xlWorkSheet1.Cells(2, col).value) & " from  " & QuoteIdentifier(CurrentTable)
                                Dim cmd As OleDb.OleDbCommand
                                cmd = New OleDb.OleDbCommand(strCol, dc)
                                Dim drSchemaReaderCol As OleDb.OleDbDataReader
                                drSchemaReaderCol = cmd.ExecuteReader()
                                Dim schemaTableCol As DataTable = drSchemaReaderCol.GetSchemaTable
                                drSchemaReaderCol.Close()

                                If schemaTableCol.Rows.Count > 0 Then
                                    ' The stored type name, for example System.String, is later
                                    ' uppercased and matched against the cases in butImport_Click.
                                    dgv.Rows(rows - 2).Cells(col).value = schemaTableCol.Rows(0)("DataType").ToString
                                End If
                            End If
                        Next

                        ' fill dgv
                        For row As Integer = 3 To rows
                            For col As Integer = 1 To columns
                                ' Cells are addressed by the header text, so sheet row r lands in
                                ' grid row r - 3 under the column created for that header.
                                dgv.Rows(row - 3).Cells.Item(xlWorkSheet1.Cells(2, col).value).Value = xlWorkSheet1.Cells(row, col).value
                            Next
                            PB.Value = row
                            lbl.Text = "Loading record " & row
                        Next
                        PB.Value = 0
                        lbl.Text = ""
                    End If
                    sender.Enabled = True
                End If


                dgv.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
                dgv.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCells
            Catch ex As Exception
                MsgBox(ex.Message)

            End Try

            ' Clean up.
            If xlWorkSheet1 IsNot Nothing AndAlso System.Runtime.InteropServices.Marshal.IsComObject(xlWorkSheet1) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(xlWorkSheet1)
            ' Worksheet, then workbook (closed without saving), then the application are released,
            ' so the Excel process does not keep the file open.
            If xlWorkBook IsNot Nothing Then
                xlWorkBook.Close(False)
                If System.Runtime.InteropServices.Marshal.IsComObject(xlWorkBook) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(xlWorkBook)
            End If
            ExcelObj.Quit()
            If System.Runtime.InteropServices.Marshal.IsComObject(ExcelObj) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(ExcelObj)
            Database.UnFreezeControl(dgv)
            Database.UnFreezeControl(clb)

        End If
    End Sub

    Private Sub butImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butStaffBulkImport.Click, butStudentBulkImport.Click
        ' CurrentTable is filled by a load and cleared after an import, so each import needs a
        ' fresh load of a Staff or Students sheet.
        If (CurrentTable = "Staff") Or (CurrentTable = "Students") Then
            Dim ar As List(Of Integer) = IIf(sender Is butStaffBulkImport, lStaff, lStudents)
            Dim dgv As DataGridView = IIf(sender Is butStaffBulkImport, dgvStaffImportSample, dgvStudentImportSample)
            Dim gb As GroupBox = IIf(sender Is butStaffBulkImport, gbStaffImport, gbStudentImport)
            Dim cbx As CheckBox = IIf(sender Is butStaffBulkImport, chkStaffOverwrite, chkStudentOverwrite)
            Dim clb As CheckedListBox = IIf(sender Is butStaffBulkImport, clbStaffImport, clbStudentImport)
            Dim hasPlacename As Boolean = False

            ' At least one key field must be ticked, because update mode matches rows on it.
            For Each key In PrimaryKeys
                If clb.CheckedItems.Contains(key) Then hasPlacename = True
            Next

            If hasPlacename Then
                sender.Text = "Importing..."
                sender.Enabled = False
                Dim strUpdate As String = ""
                Dim strInsert As String = ""
                ' The bound Count - 2 stops before the last grid row, which holds column types
                ' rather than data.
                For row As Integer = 0 To dgv.Rows.Count - 2
                    strUpdate = ""
                    strInsert = ""
                    ' Only rows whose Select checkbox is ticked are imported.
                    If dgv.Rows(row).Cells(0).Value = True Then
                        For col As Integer = 0 To clb.Items.Count - 1
                            If clb.GetItemChecked(col) Then
                                If Not PrimaryKeys.Contains(clb.Items(col)) Then
                                    ' Blank cells are left out, so in update mode they keep their
                                    ' stored value and in insert mode they are not listed.
                                    If (dgv.Rows(row).Cells(col + 1).Value & "") > "" Then
                                        If cbx.Checked Then
                                            ' The type comes from the last grid row. Date types go
                                            ' through DateValue and become NULL when the text is
                                            ' not a date, and types other than date, boolean or
                                            ' string are formatted as Integer.
                                            Select Case StrConv(CStr(dgv.Rows(dgv.Rows.Count - 1).Cells(col + 1).Value & ""), VbStrConv.Uppercase)
                                                Case "DATE", "DATETIME", "ADDATE", "SYSTEM.DATETIME"

                                                    If IsDate(dgv.Rows(row).Cells(col + 1).Value & "") Then
                                                        strUpdate = strUpdate & QuoteIdentifier(clb.Items(col)) & "=" & ToSqLTextOLE(DateValue(dgv.Rows(row).Cells(col + 1).Value & ""), "DateTime") & ","
                                                    Else
                                                        strUpdate = strUpdate & QuoteIdentifier(clb.Items(col)) & "=NULL,"

                                                    End If
                                                Case "SYSTEM.BOOLEAN"
                                                    strUpdate = strUpdate & QuoteIdentifier(clb.Items(col)) & "=" & ToSqLTextOLE(dgv.Rows(row).Cells(col + 1).Value, "Boolean") & ","

                                                Case "SYSTEM.STRING"
                                                    strUpdate = strUpdate & QuoteIdentifier(clb.Items(col)) & "=" & ToSqLTextOLE(dgv.Rows(row).Cells(col + 1).Value, "String") & ","

                                                Case Else
                                                    strUpdate = strUpdate & QuoteIdentifier(clb.Items(col)) & "=" & ToSqLTextOLE(dgv.Rows(row).Cells(col + 1).Value, "Integer") & ","

                                            End Select
                                        Else
                                            ' In insert mode strUpdate gathers the column list and
                                            ' strInsert gathers the matching values, in the same
                                            ' order.
                                            strUpdate = strUpdate & QuoteIdentifier(clb.Items(col)) & ","
                                            Select Case StrConv(CStr(dgv.Rows(dgv.Rows.Count - 1).Cells(col + 1).Value & ""), VbStrConv.Uppercase)
                                                Case "DATE", "DATETIME", "ADDATE", "SYSTEM.DATETIME"
                                                    If IsDate(dgv.Rows(row).Cells(col + 1).Value & "") Then
                                                        strInsert = strInsert & ToSqLTextOLE(DateValue(dgv.Rows(row).Cells(col + 1).Value & ""), "DateTime") & ","
                                                    Else
                                                        strInsert = strInsert & "NULL,"
                                                    End If
                                                Case "SYSTEM.BOOLEAN"
                                                    strInsert = strInsert & ToSqLTextOLE(dgv.Rows(row).Cells(col + 1).Value & "", "Boolean") & ","
                                                Case "SYSTEM.STRING"
                                                    strInsert = strInsert & ToSqLTextOLE(dgv.Rows(row).Cells(col + 1).Value & "", "String") & ","

                                                Case Else
                                                    strInsert = strInsert & ToSqLTextOLE(dgv.Rows(row).Cells(col + 1).Value & "", "Integer") & ","

                                            End Select
                                        End If
                                    End If

                                ElseIf cbx.Checked Then
                                    ' This builds the WHERE clause from each ticked key, as name,
                                    ' "=", two spaces and the value followed by " and ". Keys are
                                    ' never written in insert mode.
                                    strInsert = strInsert & QuoteIdentifier(clb.Items(col)) & Chr(61) & Chr(32) & Chr(32) & ToSqLTextOLE(dgv.Rows(row).Cells(col + 1).Value, "Integer") & " and "
                                End If
                            End If
                        Next
                        ' A row that gives no non-key value, or in update mode no ticked key, runs
                        ' no query.
                        If strUpdate > "" And strInsert > "" Then
                            If cbx.Checked Then
                                strUpdate = Mid(strUpdate, 1, strUpdate.Length - 1)
                                ' Dropping four characters removes the final "and " and leaves a
                                ' trailing space, so "[StaffID]=  5 and " becomes "[StaffID]=  5
                                ' ".
                                strInsert = Mid(strInsert, 1, strInsert.Length - 4)
                                ' The table name is concatenated without QuoteIdentifier, and it
                                ' can only be Staff or Students here because of the check above.
                                ExecuteQuery("Update " & CurrentTable & " Set " & strUpdate & " where " & strInsert, dc, False)
                            Else
                                strUpdate = Mid(strUpdate, 1, strUpdate.Length - 1)
                                strInsert = Mid(strInsert, 1, strInsert.Length - 1)
                                ExecuteQuery("Insert into  " & CurrentTable & " (" & strUpdate & ") " & "values (" & strInsert & ")", dc, False)

                            End If
                        End If
                        sender.Text = "Importing... Row " & row
                    End If
                Next

                ' The import state is reset so the button needs another load, and the lists are
                ' filled again with 'O'c so that they show the imported records.
                clb.Items.Clear()
                dgv.Columns.Clear()
                CurrentTable = ""
                gb.Visible = False

                If sender Is butStaffBulkImport Then FillStaff("O"c) Else FillStudents("O"c)

                sender.Text = "Import Selected Fields"
                sender.Enabled = True
            Else
                MsgBox("Must have at least one unique column")
            End If
        Else
            MsgBox("No Current Table", MsgBoxStyle.Critical)

        End If
    End Sub

    Private Sub butFieldsSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butStaffFieldsSelectAll.Click, butStaffFieldsSelectNone.Click, butStudentsFieldsSelectAll.Click, butStudentsFieldsSelectNone.Click
        ' The name prefix picks the tab, and whether the sender is the Select All button decides
        ' between ticking and clearing every field.
        If sender.name.ToString.StartsWith("butStaff") Then
            For i As Integer = 0 To clbStaffImport.Items.Count - 1
                clbStaffImport.SetItemChecked(i, sender Is butStaffFieldsSelectAll)
            Next

        Else
            For i As Integer = 0 To clbStudentImport.Items.Count - 1
                clbStudentImport.SetItemChecked(i, sender Is butStudentsFieldsSelectAll)
            Next
        End If
    End Sub

    Private Sub butRecordsSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butStaffRecordsSelectNone.Click, butStaffRecordsSelectAll.Click, butStudentsRecordsSelectNone.Click, butStudentsRecordsSelectAll.Click
        If sender.name.ToString.StartsWith("butStaff") Then
            For i As Integer = 0 To dgvStaffImportSample.Rows.Count - 1
                ' Clearing also applies to the type row in column 0, but the import loop never
                ' reads that row's checkbox.
                dgvStaffImportSample.Rows(i).Cells(0).Value = sender Is butStaffRecordsSelectAll
            Next
        Else
            For i As Integer = 0 To dgvStudentImportSample.Rows.Count - 1
                dgvStudentImportSample.Rows(i).Cells(0).Value = sender Is butStudentsRecordsSelectAll
            Next
        End If
    End Sub

    Private Sub butCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butStaffCancel.Click, butStudentsCancel.Click
        If sender Is butStaffCancel Then
            gbStaffImport.Visible = False
        Else
            gbStudentImport.Visible = False
        End If
    End Sub

    Private Sub optState_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optState.CheckedChanged
        ' Checking the state option fills the LA codes from the school list; any other state
        ' leaves "Independent" as the only choice.
        If optState.Checked Then
            SetupLists()
        Else
            cmbLA.Items.Clear()
            cmbLA.Items.Add("Independent")
            cmbLA.Text = "Independent"
        End If
    End Sub

    Private Sub SetupLists()
        Database.FillListControl(cmbLA, "Select Distinct LEA from SchoolList order by LEA", Database.dcSchool, 0, "[Choose an LA code]")
        ' Shows the first list entry after the fill.
        cmbLA.Text = cmbLA.Items(0)

        lstYears.Items.Clear()

        lstYears.Items.Add("N")
        ' The year list always ends up as "N" followed by 1 to 13, which is 14 entries.
        For i As Integer = 1 To 13
            lstYears.Items.Add(i)
        Next

    End Sub

    Private Shared Function QuoteIdentifier(ByVal name As String) As String
        ' Wraps the name in square brackets and doubles any "]" inside, so a]b becomes [a]]b]; &
        ' "" turns Nothing into an empty name, giving [].
        Return "[" & (name & "").Replace("]", "]]") & "]"
    End Function

End Class
