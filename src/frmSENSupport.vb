''' <summary>
''' Shows and edits SEN support records for one student at a time, in a grid filled from the
''' SENSupport table between two dates. Load builds the grid's columns from the table's own column
''' order and fills the student combo. Choosing a student or changing either date calls FillRecords,
''' which reloads the rows and gives each row fresh subject and staff combo cells. Each validated
''' cell is written straight back to the database, using the SENSupportID held in column 0.
''' CheckPatterns then recolours the mark columns from index 7 onward: values above 0 and below 6
''' turn yellow, and three or more such values for one subject in one column turn light salmon. The
''' add, remove and export buttons insert a record, delete the selected records, or copy the grid
''' into a new Excel workbook.
''' </summary>
Public Class frmSENSupport
    ''' <summary>
    ''' Student codes, read by cmbStudents.SelectedIndex to get the studcode for the selected
    ''' student; filled alongside the combo in Load.
    ''' </summary>
    Dim lStudents As New List(Of String)
    Dim lStaff As New List(Of String)
    Dim fieldList As DataTable
    Private Sub frmSENSupport_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        ' Load fills the combo without selecting anything. Picking the first student here raises
        ' SelectedIndexChanged, which loads that student's records.
        If cmbStudents.Items.Count > 0 And cmbStudents.SelectedIndex = -1 Then
            cmbStudents.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Adds one grid column per SENSupport column, in table order. Grid column indexes therefore
    ''' match the DataTable field indexes used by FillRecords and by the update queries in
    ''' CellValidated.
    ''' </summary>
    Private Sub frmSENSupport_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        fieldList = GetDatabaseTable("Select * from SENSupport where studcode='xx'", dcSchool)

        ' set column headers 
        Dim c As New DataGridViewComboBoxCell
        Dim strStud As String = ""
        Dim studName As String = ""

        If cmbStudents.SelectedIndex >= 0 Then strStud = lStudents(cmbStudents.SelectedIndex)


        Dim subjectsDT As DataTable = GetDatabaseTable("Select distinct Subject from classes", dcSchool)

        For i As Integer = 0 To subjectsDT.Rows.Count - 1
            c.Items.Add(subjectsDT.Rows(i)(0) & "")
        Next


        ' get columns for headers
        Dim dt As DataTable
        ' The rows are not used here; only the column schema is read. Positions 0 to 5 are treated
        ' specially below, so the table's column order matters.
        dt = GetDatabaseTable("Select * from SENSupport ", dcSchool)

        With dgvRecords

            .Columns.Clear()

            Dim colHeadMaxLen As Integer = 0

            For i As Integer = 0 To dt.Columns.Count - 1

                Dim colName As String = dt.Columns(i).ColumnName
                Dim colnameSplit As String = ""

                ' Puts a space before each character coded 65 to 92, so "SupportDate" becomes "
                ' Support Date", with a leading space.
                For Each ch As Char In colName

                    If Asc(ch) >= 65 And Asc(ch) <= 92 Then

                        'capital letter
                        colnameSplit = colnameSplit + " " & ch

                    Else
                        'not capital letter
                        colnameSplit = colnameSplit & ch
                    End If

                Next


                ' Columns 4 and 5 start as text columns; FillRecords swaps their cells for combo
                ' cells row by row. Column 3 uses CalendarColumn for date entry.
                If i = 4 Or i = 5 Then
                    Dim col1 As New DataGridViewTextBoxColumn
                    col1.Name = dt.Columns(i).ColumnName
                    col1.HeaderText = colnameSplit & " "
                    .Columns.Add(col1)
                ElseIf i = 3 Then
                    Dim col2 As New CalendarColumn
                    col2.Name = dt.Columns(i).ColumnName
                    col2.HeaderText = colnameSplit & " "
                    .Columns.Add(col2)
                Else
                    .Columns.Add(dt.Columns(i).ColumnName, colnameSplit)
                End If


                ' Tracks the widest raw column name. Mark headers are drawn rotated in
                ' CellPainting, so the header height must fit the text length.
                If colHeadMaxLen <= TextRenderer.MeasureText(dt.Columns(i).ColumnName, dgvRecords.ColumnHeadersDefaultCellStyle.Font).Width Then colHeadMaxLen = TextRenderer.MeasureText(dt.Columns(i).ColumnName, dgvRecords.ColumnHeadersDefaultCellStyle.Font).Width

                ' Columns 0 to 2 are hidden, but column 0 still supplies the SENSupportID for
                ' updates, deletes and reselection.
                If i < 3 Then
                    .Columns(i).Visible = False
                End If

                ' Date, subject and staff columns are frozen so they stay in view while the wide
                ' set of mark columns scrolls.
                If i = 3 Then
                    .Columns(i).Width = 120
                    .Columns(i).Frozen = True
                End If

                If i = 4 Then
                    .Columns(i).Width = 200
                    .Columns(i).Frozen = True
                End If

                If i = 5 Then
                    .Columns(i).Width = 100
                    .Columns(i).Frozen = True
                End If

            Next

            ' adjust column header height
            .ColumnHeadersHeight = colHeadMaxLen + 20

        End With

        ' Lists students at senstage S, E, K or O as forename, middle initial when present, then
        ' surname, sorted by surname, forename and middle names.
        FillListControlwithStringID(cmbStudents, "Select studcode, forename + ' ' + iif( middlenames is null , '' , mid(middlenames,1,1) + ' '   ) + surname  from students where (senstage='S' or senstage='E' or senstage='K' or senstage='O') order by surname,forename,middlenames", dcSchool, 1, lStudents)

        ' Setting the start date a week back raises ValueChanged, which reloads the grid for
        ' whichever student is selected.
        dtpFrom.Value = DateAdd(DateInterval.Day, -7, Now.Date)

    End Sub

    Private Sub cmbStudents_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbStudents.SelectedIndexChanged
        FillRecords(False, 0)
    End Sub

    ''' <summary>
    ''' Reloads the selected student's records into the grid. The record whose SENSupportID equals i
    ''' sorts after all others (99 versus 0), so after butAdd the new record lands on the last row.
    ''' If no record has that ID, rows are ordered by date, then period, both descending.
    ''' </summary>
    Private Sub FillRecords(ByVal n As Boolean, ByVal i As Integer)
        Dim CBClass As New DataGridViewComboBoxCell
        Dim strStud As String = ""
        Dim studName As String = ""

        If cmbStudents.SelectedIndex >= 0 Then strStud = lStudents(cmbStudents.SelectedIndex)


        ' Subject choices are limited to classes the student is linked to through reps.
        Dim subjectsDT As DataTable = GetDatabaseTable("Select distinct Subject from classes inner join reps on classes.clsscode=reps.clsscode where reps.studcode=" & ToSqLTextOLE(strStud, "String"), dcSchool)
        CBClass.DisplayStyle = DataGridViewComboBoxDisplayStyle.ComboBox

        For k As Integer = 0 To subjectsDT.Rows.Count - 1
            CBClass.Items.Add(subjectsDT.Rows(k)(0) & "")
        Next

        Dim cStaff As New DataGridViewComboBoxCell
        ' Staff choices are the codes of staff holding the SEN or SENCO role.
        Dim stafflist As DataTable = GetDatabaseTable("Select distinct  staff.Stffcode from Staff inner join Staffroles on staff.stffcode = staffroles.stffcode where staffroles.role = 'SEN' or staffroles.role = 'SENCO'  order by staff.stffcode", dcSchool)
        cStaff.DisplayStyle = DataGridViewComboBoxDisplayStyle.ComboBox
        For k As Integer = 0 To stafflist.Rows.Count - 1
            cStaff.Items.Add(stafflist.Rows(k)(0) & "")
        Next

        Dim dt As DataTable
        ' Both date bounds are inclusive.
        dt = GetDatabaseTable("Select * from SENSupport where  (supportdate >= " & ToSqLTextOLE(CStr(dtpFrom.Value), "DAte") & " AND supportdate <= " & ToSqLTextOLE(CStr(dtpTo.Value), "Date") & ") AND  studcode=" & ToSqLTextOLE(strStud, "String") & "  ORDER BY iif( SENSupportID = " & i & " , 99 , 0  ) ,Supportdate desc,period desc", dcSchool)

        With dgvRecords
            .Rows.Clear()

            If dt.Rows.Count > 0 Then

                ' Adds all empty rows first, then fills the cells by row and column index.
                .Rows.Add(dt.Rows.Count)

                For r As Integer = 0 To dt.Rows.Count - 1
                    ' Each row gets its own clone, so a value added to one row's items below does
                    ' not change other rows or the templates.
                    .Rows(r).Cells(4) = CBClass.Clone
                    .Rows(r).Cells(5) = cStaff.Clone

                    For j As Integer = 0 To .Columns.Count - 1
                        ' And binds tighter than Or here. A subject or staff code missing from its
                        ' combo's items is first added to that cell's own items, because a combo
                        ' cell whose value is not in Items raises a DataError.
                        If j = 4 And CBClass.Items.IndexOf(dt.Rows(r)(j) & "") = -1 Or j = 5 And cStaff.Items.IndexOf(dt.Rows(r)(j) & "") = -1 Then
                            CType(.Rows(r).Cells(j), DataGridViewComboBoxCell).Items.Add(dt.Rows(r)(j) & "")
                            .Rows(r).Cells(j).Value = dt.Rows(r)(j) & ""
                        Else
                            .Rows(r).Cells(j).Value = dt.Rows(r)(j) & ""

                            ' Columns from 7 on are marks. For example, a value of 3 turns yellow,
                            ' while 0 or 6 does not.
                            If j >= 7 Then

                                If Val(dt.Rows(r)(j) & "") < 6 And Val(dt.Rows(r)(j) & "") > 0 Then
                                    .Rows(r).Cells(j).Style.BackColor = Color.Yellow
                                End If
                            End If

                        End If
                    Next

                Next

            End If

            ' The last column takes up whatever width is left.
            With .Columns(.Columns.Count - 1)
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            End With


            ' Runs pattern colouring for every row in every mark column, so light salmon groups
            ' show right after loading.
            For col As Integer = 7 To .Columns.Count - 1

                For k As Integer = 0 To .Rows.Count - 1
                    CheckPatterns(k, col)
                Next

            Next


        End With

    End Sub

    Private Sub dgvRecords_CellContextMenuStripNeeded(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellContextMenuStripNeededEventArgs) Handles dgvRecords.CellContextMenuStripNeeded

    End Sub

    Private Sub dgvRecords_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvRecords.CellEnter

    End Sub

   ''' <summary>
   ''' Draws the header cells of columns 6 to the second-to-last column with rotated text on blue.
   ''' Setting e.Handled stops the default header painting for those cells. The header height grows
   ''' to fit the longest text, and the column width is fixed at 30 when the column name contains
   ''' "Y" and 35 otherwise.
   ''' </summary>
   Private Sub dgvRecords_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles dgvRecords.CellPainting

        If e.RowIndex = -1 AndAlso e.ColumnIndex >= 6 And e.ColumnIndex < dgvRecords.Columns.Count - 1 And Not IsNothing(e.Value) Then

            Dim newFont As Font = New Font(Me.Font.FontFamily, Me.Font.Size, FontStyle.Regular)

            e.PaintBackground(e.ClipBounds, True)

            Dim cellbounds As Rectangle = dgvRecords.GetColumnDisplayRectangle(e.ColumnIndex, True)

            Dim size As Size = TextRenderer.MeasureText(e.Value.ToString(), e.CellStyle.Font)

            ' Get the height of the widest header and set the column headers 
            ' height to this height.

            If dgvRecords.ColumnHeadersHeight < size.Width Then
                dgvRecords.ColumnHeadersHeight = size.Width
            End If

            ' Change the text  orientation.

            e.Graphics.TranslateTransform(0, size.Width)
            ' Moving the origin down by the text length and then turning -90 degrees makes the
            ' text run from bottom to top. That is why the draw point below passes cellbounds Y
            ' and X swapped.
            e.Graphics.RotateTransform(-90)


            e.Graphics.FillRectangle(Brushes.Blue, cellbounds)

            ' Draw the text.

            e.Graphics.DrawString(e.Value.ToString(), e.CellStyle.Font, Brushes.Black, New PointF(cellbounds.Y + 1, cellbounds.X + 10))

            ' Reverses the rotation and then the shift, in reverse order, so later painting uses
            ' normal coordinates.
            e.Graphics.RotateTransform(90)
            e.Graphics.TranslateTransform(0, -size.Width)

            newFont.Dispose()

            e.Handled = True

            If dgvRecords.Columns(e.ColumnIndex).Name.Contains("Y") Then
                dgvRecords.Columns(e.ColumnIndex).Width = 30
            Else
                dgvRecords.Columns(e.ColumnIndex).Width = 35
            End If

        End If

    End Sub

    ''' <summary>
    ''' Saves the validated cell to the SENSupport column of the same name, for the record whose ID
    ''' is in column 0. Column 3 is sent as a date and every other column as a string. This runs on
    ''' every cell validation, including cells that did not change.
    ''' </summary>
    Private Sub dgvRecords_CellValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvRecords.CellValidated

        If e.ColumnIndex = 3 Then
            'date
            ExecuteQuery("Update SENSupport set [" & dgvRecords.Columns(e.ColumnIndex).Name & "] = " & ToSqLTextOLE(CStr(dgvRecords.Rows(e.RowIndex).Cells(e.ColumnIndex).Value), "Date") & " where sensupportid = " & dgvRecords.Rows(e.RowIndex).Cells(0).Value, dcSchool, False)
        Else
            'default
            ExecuteQuery("Update SENSupport set [" & dgvRecords.Columns(e.ColumnIndex).Name & "] = " & ToSqLTextOLE(CStr(dgvRecords.Rows(e.RowIndex).Cells(e.ColumnIndex).Value), "String") & " where sensupportid = " & dgvRecords.Rows(e.RowIndex).Cells(0).Value, dcSchool, False)


            'check SIMS pattern
            If e.ColumnIndex = 4 Then
                ' A subject change moves rows between subject groups, so every mark cell from
                ' column 7 to the second-to-last column is checked again.
                For i As Integer = 0 To dgvRecords.Rows.Count - 1
                    For j As Integer = 7 To dgvRecords.Columns.Count - 2
                        CheckPatterns(i, j)
                    Next
                Next
            End If

            ' Edits to a mark column set the single cell's colour first; CheckPatterns then
            ' regroups that column for the row's subject.
            If e.ColumnIndex >= 7 Then

                If Val(dgvRecords.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) > 0 And Val(dgvRecords.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) < 6 Then
                    dgvRecords.Rows(e.RowIndex).Cells(e.ColumnIndex).Style.BackColor = Color.Yellow
                Else
                    dgvRecords.Rows(e.RowIndex).Cells(e.ColumnIndex).Style.BackColor = dgvRecords.DefaultCellStyle.BackColor
                End If

                CheckPatterns(e.RowIndex, e.ColumnIndex)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Recolours column c for all rows sharing row r's subject. Each such cell is first reset, and
    ''' marks from 1 to 5 turn yellow. If three or more qualify, all of them become light salmon.
    ''' For example, Maths rows holding 2, 4 and 5 in one column are all salmon, while two such rows
    ''' stay yellow.
    ''' </summary>
    Private Sub CheckPatterns(ByVal r As Integer, ByVal c As Integer)

        'check SIMS pattern

        With dgvRecords

            ' The subject is read from the column named "Subject", not by index.
            Dim subjectName As String = .Rows(r).Cells("Subject").Value
            Dim count As Integer = 0
            Dim row As New List(Of Integer)

            For j As Integer = 0 To .Rows.Count - 1
                If .Rows(j).Cells("Subject").Value = subjectName Then
                    .Rows(j).Cells(c).Style.BackColor = .DefaultCellStyle.BackColor 'reset color

                    If Val(.Rows(j).Cells(c).Value) < 6 And Val(.Rows(j).Cells(c).Value) > 0 Then
                        row.Add(j)
                        count = count + 1
                        .Rows(j).Cells(c).Style.BackColor = Color.Yellow
                    End If
                End If
            Next


            If count >= 3 Then
                For Each j As Integer In row
                    .Rows(j).Cells(c).Style.BackColor = Color.LightSalmon
                Next


            End If

            If .Rows(r).Cells(c).Style.BackColor <> Color.LightSalmon Then
                If Val(.Rows(r).Cells(c).Value) > 0 And Val(.Rows(r).Cells(c).Value) < 6 Then
                    .Rows(r).Cells(c).Style.BackColor = Color.Yellow
                End If
            End If

        End With

    End Sub

    ''' <summary>
    ''' Inserts a record dated today for the selected student and the current stffcode. The
    ''' student's highest SENSupportID is taken as the new record and passed to FillRecords so it
    ''' sorts to the last row, and the subject cell of that row is focused. If today falls outside
    ''' the chosen date range, the new record is not loaded.
    ''' </summary>
    Private Sub butAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butAdd.Click
        ' When the add button is clicked , a new record is authomatically added
        If cmbStudents.SelectedIndex < 0 Then Exit Sub
        ExecuteQuery("Insert Into SENSupport ( SupportDate , Studcode,stffcode) VALUES (" & ToSqLTextOLE(CStr(Now.Date), "Date") & "," & ToSqLTextOLE(lStudents(cmbStudents.SelectedIndex), "String") & "," & ToSqLTextOLE(stffcode, "String") & ")", dcSchool, False)
        Dim recI As Integer = CInt(LookUpInfo("Select SENSupportID from SENSupport where studcode=" & ToSqLTextOLE(lStudents(cmbStudents.SelectedIndex), "String") & " order by SENSupportID DESC ", 0, 0, dcSchool))
        FillRecords(True, recI)

        If dgvRecords.Rows.Count > 0 Then dgvRecords.CurrentCell = dgvRecords.Item(4, dgvRecords.Rows.Count - 1)

    End Sub

    Private Sub butRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butRemove.Click
        'Remove last selected record
        Dim toselect As Integer
        ' The prompt wording switches between singular and plural, and No is the default button.
        If dgvRecords.SelectedRows.Count > 0 AndAlso MsgBox("Do you wish to remove th" & IIf(dgvRecords.SelectedRows.Count > 1, "ese " & dgvRecords.SelectedRows.Count & " records?", "is " & dgvRecords.SelectedRows.Count & " record?"), MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Critical) = MsgBoxResult.Yes Then

            For Each r As DataGridViewRow In dgvRecords.SelectedRows

                ' Each selected record is deleted by its ID before the grid reloads.
                ExecuteQuery("Delete from SENSupport where SENSupportID = " & r.Cells(0).Value, dcSchool, False)

                ' The ID of the row after each deleted row is kept. The last one assigned wins and
                ' is selected after the grid reloads.
                If r.Index + 1 < dgvRecords.Rows.Count Then
                    toselect = CInt(dgvRecords.Rows(r.Index + 1).Cells(0).Value)
                End If

            Next

            ' After reloading, the row whose ID matches toselect becomes current. If no following
            ' row was recorded, toselect stays 0.
            FillRecords(False, 0)

            For Each row As DataGridViewRow In dgvRecords.Rows
                If CStr(row.Cells(0).Value) = CStr(toselect) Then dgvRecords.CurrentCell = row.Cells(4)
            Next

        End If

    End Sub


    Private Sub dgvRecords_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvRecords.CellContentClick

    End Sub

    ''' <summary>
    ''' Either date picker reloads the grid through the same path as a student change.
    ''' </summary>
    Private Sub dtpFrom_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpFrom.ValueChanged, dtpTo.ValueChanged
        cmbStudents_SelectedIndexChanged(sender, e)
    End Sub

    ''' <summary>
    ''' Copies the grid, from column 3 onward, into a new Excel workbook: headers go in row 1 and
    ''' data from row 2, with grid column 3 becoming sheet column 1. Each value is prefixed with an
    ''' apostrophe so Excel stores it as text. The header row is turned 90 degrees, every column
    ''' except the last is auto-fitted, and the workbook is left open and visible without being
    ''' saved.
    ''' </summary>
    Private Sub butExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butExport.Click

        Dim xlApp As Microsoft.Office.Interop.Excel.Application
        Dim xlWorkBook As Microsoft.Office.Interop.Excel.Workbook
        Dim xlWorkSheet As Microsoft.Office.Interop.Excel.Worksheet

        Dim i As Integer
        Dim j As Integer

        xlApp = New Microsoft.Office.Interop.Excel.Application
        xlWorkBook = xlApp.Workbooks.Add
        xlWorkSheet = xlWorkBook.Worksheets(1)

        For i = 3 To dgvRecords.Columns.Count - 1 ' columns
            xlWorkSheet.Cells(1, i - 2) = dgvRecords.Columns(i).HeaderText
        Next

        For i = 0 To dgvRecords.Rows.Count - 1 'rows
            For j = 3 To dgvRecords.Columns.Count - 1
                xlWorkSheet.Cells(i + 2, j - 2) = "'" & dgvRecords.Item(j, i).Value
            Next
        Next

        xlWorkSheet.Rows("1:1").Select()

        With xlApp.Selection
            .HorizontalAlignment = Microsoft.Office.Interop.Excel.Constants.xlBoth
            .VerticalAlignment = Microsoft.Office.Interop.Excel.Constants.xlBottom
            .WrapText = False
            .Orientation = 90
            .AddIndent = False
            .IndentLevel = 0
            .ShrinkToFit = False
            .ReadingOrder = Microsoft.Office.Interop.Excel.Constants.xlContext
            .MergeCells = False
        End With

        For k As Integer = 3 To dgvRecords.Columns.Count - 2
            xlWorkSheet.Columns(k - 2).EntireColumn.AutoFit()
        Next

        xlApp.Visible = True

    End Sub
End Class
