' Drives the staff, student and day-pattern pages of the setup wizard against the school OleDb
' connection. LoadDayGrid shows each day with one check box column per lesson pattern. FillStaff
' and FillStudents fill a checked list box and a parallel ID list, and with the default argument
' rebuild the edit panel through ConstructFields, which makes one label and one text or check box
' per table column, tagged with the column name. Selecting a list item loads that record into the
' boxes by tag, and leaving a box writes its value straight back through SaveCheckbox. The create,
' delete and import buttons are shared by both pages and tell them apart by sender.
Imports System.Data.OleDb
Partial Public Class frmSetupWizard
    Inherits EvbeTo.SAForm

    ''' <summary>
    ''' Rebuilds the grid from scratch with three fixed columns (hidden DaysID, Day, DayID) and then
    ''' one check box column per LessonPattern row, so pattern columns start at index 3, which the
    ''' inner loop below depends on.
    ''' </summary>
    Private Sub LoadDayGrid()
        'Load up with current information.
        dgvDays.CurrentCell = Nothing
        dgvDays.Columns.Clear()
        dgvDays.Columns.Add("DaysID", "DaysID")
        dgvDays.Columns("DaysID").Visible = False
        dgvDays.Columns.Add("Day", "Day")
        dgvDays.Columns.Add("DayID", "DayID")

        ' Frozen columns stay in view when the many pattern columns are scrolled sideways.
        dgvDays.Columns("Day").Frozen = True
        dgvDays.Columns("DayID").Frozen = True

        Dim chk As New DataGridViewCheckBoxColumn
        Dim lgDays As DataTable = GetDatabaseTable("Select * from LessonPattern order by LessonPatternID", dcSchool)
        For Each drwPatterns As DataRow In lgDays.Rows
            ' Each pattern gets its own check box column, named by LessonPatternID and titled by
            ' its description.
            Dim chkClone As DataGridViewCheckBoxColumn = New DataGridViewCheckBoxColumn
            chkClone.Name = CStr(drwPatterns("LessonPatternID"))
            chkClone.HeaderText = CStr(drwPatterns("PatternDescription"))
            dgvDays.Columns.Add(chkClone)
        Next
        ' The alias gives the day's own pattern ID one clear name, because days.* and
        ' lessonpattern.* both carry a lessonpatternid column.
        Dim dtDays As DataTable = GetDatabaseTable("Select days.*,lessonpattern.*,days.lessonpatternid as DayPatternID from days inner join lessonpattern on days.lessonpatternid = lessonpattern.lessonpatternid order by dayid", dcSchool)

        For n As Integer = 0 To dtDays.Rows.Count - 1
            dgvDays.Rows.Add()
            dgvDays.Rows(n).Cells("DaysID").Value = dtDays.Rows(n)("DaysID")
            ' Day and Week are joined with a space, so Day "Monday" and Week "A" show as "Monday
            ' A".
            dgvDays.Rows(n).Cells("Day").Value = dtDays.Rows(n)("Day") & " " & dtDays.Rows(n)("Week")
            ' Val makes the ID numeric, so a non-numeric value shows as 0.
            dgvDays.Rows(n).Cells("DayID").Value = Val(dtDays.Rows(n)("dayid"))
            For o As Integer = 3 To dgvDays.Columns.Count - 1
                ' Only the column whose Name holds the day's pattern ID is ticked, and that cell is
                ' made read-only below. The other pattern cells stay editable.
                dgvDays.Rows(n).Cells(o).Value = dgvDays.Columns(o).Name = dtDays.Rows(n)("DayPatternID").ToString
                ' Names are compared as text: a column named "4" matches a DayPatternID of 4 and
                ' gets True for both Value and ReadOnly, while every other pattern column gets
                ' False.
                dgvDays.Rows(n).Cells(o).ReadOnly = dgvDays.Columns(o).Name = dtDays.Rows(n)("DayPatternID").ToString
            Next
        Next

    End Sub
    ''' <summary>
    ''' Sets the shared dc, TableName, DisplayField and OrderField that the other handlers read.
    ''' Passing anything but "N" skips rebuilding the panel controls, which is how create and delete
    ''' refresh the list without recreating them.
    ''' </summary>
    Private Sub FillStaff(Optional ByVal f As Char = "N")
        dc = dcSchool
        TableName = "Staff"
        ' Access expression for the list text, for example "ABC: Jane SMITH".
        DisplayField = "stffcode & ': ' & forename & ' ' & ucase(surname) "
        OrderField = "surname, forename"
        If f = "N" Then
            ConstructFields(TableName)
        End If
        ' The ID is selected first and the display text second, and the handlers treat lStaff(k)
        ' as the StaffID of list item k.
        FillListControlwithID(clbStaffRecords, "Select " & TableName & "ID, " & DisplayField & " From " & TableName & " order  by " & OrderField, dcSchool, 1, lStaff)
        ' Setting the index raises SelectedIndexChanged, which loads the first record into the
        ' fields. An empty table sets CloseFlag instead.
        If clbStaffRecords.Items.Count > 0 Then
            clbStaffRecords.SelectedIndex = 0
        Else
            CloseFlag = True
        End If
    End Sub

    ''' <summary>
    ''' Same flow as FillStaff for the Students table, with list text such as "Jane SMITH (S123)".
    ''' </summary>
    Private Sub FillStudents(Optional ByVal f As Char = "N")
        dc = dcSchool
        TableName = "Students"
        DisplayField = "forename & ' ' & ucase(surname) & ' (' & studcode & ')' "
        OrderField = "surname, forename"
        If f = "N" Then
            ConstructFields(TableName)
        End If

        FillListControlwithID(clbStudentRecords, "Select " & TableName & "ID, " & DisplayField & " From " & TableName & " order  by " & OrderField, dcSchool, 1, lStudents)
        If clbStudentRecords.Items.Count > 0 Then
            clbStudentRecords.SelectedIndex = 0
        Else
            CloseFlag = True
        End If
    End Sub

    Public Sub ConstructFields(ByVal t As String)
        'Dynamically constructs fields in multi-line textboxes. This includes retrieving maximum lengths of strings and 
        'setting fields as not-null.
        Dim pnl As Panel = IIf(t = "Staff", pnlStaffFields, pnlStudentFields)
        pnl.Controls.Clear()
        Dim i As Integer
        If t = "Staff" Then i = 0 Else i = 1 'Sets location of dimensions for array storing dynamic information.
        Dim rwoffset As Integer
        ' fn is the row counter and first array index, so each rebuild starts again at the top of
        ' the panel.
        fn = 0
        'First find out what type of object the table is stored in. 
        Try
            'Get relevant information about this table
            If t = "" Then Exit Sub
            TableName = t
            Dim c As String
            c = "Select * from [" & t & "]"
            Dim cm As New OleDbCommand(c, dc)
            Dim drTest As OleDbDataReader = cm.ExecuteReader()
            ' The reader is opened only for its schema. Both queries are SELECT * on the same
            ' table, so schema row n describes tbl column n.
            Dim drTestSchema As System.Data.DataTable = drTest.GetSchemaTable
            drTest.Close()

            'Get information about the table itself
            tbl = GetDatabaseTable("Select * from [" & t & "]", dc)

            'Loop through each column, creating controls and labels.
            For n As Integer = 0 To tbl.Columns.Count - 1
                fieldlabel(fn, i) = New Label
                ' Each row sits 25 pixels below the last, plus rwoffset for tall boxes above. With
                ' no offset, the third field (fn = 2) sits at 55.
                fieldlabel(fn, i).Top = fn * 25 + 5 + rwoffset
                fieldlabel(fn, i).Left = 5
                fieldlabel(fn, i).AutoSize = True
                fieldlabel(fn, i).Text = tbl.Columns(n).ColumnName.ToString
                fieldlabel(fn, i).Parent = pnl
                fieldlabel(fn, i).Visible = True

                If drTestSchema.Rows(n).Item("DataType").ToString = "System.Boolean" Then
                    'Object is a checkbox
                    fieldbox(fn, i) = New CheckBox
                    ' Check boxes and text boxes both write back on Validated, when focus leaves
                    ' them with a valid value.
                    AddHandler CType(fieldbox(fn, i), CheckBox).Validated, AddressOf SaveCheckbox
                    fieldbox(fn, i).top = fn * 25 + 5 + rwoffset
                    fieldbox(fn, i).left = 270
                    fieldbox(fn, i).WIDTH = 30
                    fieldbox(fn, i).height = 22
                    fieldbox(fn, i).text = ""
                    CType(fieldbox(fn, i), CheckBox).Parent = pnl
                Else
                    'Object is not a checkbox
                    fieldbox(fn, i) = New TextBox
                    AddHandler CType(fieldbox(fn, i), TextBox).Validated, AddressOf SaveCheckbox

                    ' Unique columns are marked with a blue background.
                    If drTestSchema.Rows(n).Item("IsUnique") Then
                        CType(fieldbox(fn, i), TextBox).BackColor = Color.Blue
                    End If

                    ' A required column with no default gets a bold label and a salmon box. One
                    ' with a default turns yellow-green and is prefilled for date and boolean
                    ' types. "=Now()" gives today's date in day, short month, four-digit year
                    ' form.
                    If drTestSchema.Rows(n).Item("AllowDBNull") = False Then
                        If tbl.Columns(n).DefaultValue Is Nothing Or tbl.Columns(n).DefaultValue.ToString = "" Then
                            fieldlabel(fn, i).Font = New Font(fieldlabel(fn, i).Font, FontStyle.Bold)
                            fieldbox(fn, i).backcolor = Color.LightSalmon
                        Else
                            fieldbox(fn, i).backcolor = Color.YellowGreen
                            Select Case drTestSchema.Rows(n).Item("DataType").ToString
                                Case "System.DateTime"
                                    Select Case tbl.Columns(n).DefaultValue
                                        Case "", "=Null"
                                            fieldbox(fn, i).text = ""
                                        Case "=Now()"
                                            fieldbox(fn, i).text = Format(Now, "dd-MMM-yyyy")
                                        Case Else
                                            fieldbox(fn, i).text = tbl.Columns(n).DefaultValue
                                    End Select
                                Case "System.Boolean"
                                    fieldbox(fn, i).text = tbl.Columns(n).DefaultValue
                            End Select
                        End If
                        'I.e. field is always empty when set up.
                    End If
                    fieldbox(fn, i).top = fn * 25 + 5 + rwoffset
                    fieldbox(fn, i).left = 225
                    fieldbox(fn, i).anchor()
                    If drTestSchema.Rows(n).Item("DataType").ToString.Contains("String") Then
                        CType(fieldbox(fn, i), Windows.Forms.TextBox).MaxLength = drTestSchema.Rows(n).Item("ColumnSize")
                        ' Strings longer than 50 become full-width, multi-line boxes anchored left
                        ' and right. Below 300, the height is half the size: a size of 100 gives
                        ' height 50 and pushes later rows down 30. At 300 or above, the height is
                        ' fixed at 150 and later rows move down 130.
                        If drTestSchema.Rows(n).Item(2) > 50 Then
                            fieldbox(fn, i).width = pnl.Width - fieldbox(fn, i).left - 5
                            CType(fieldbox(fn, i), Windows.Forms.TextBox).Anchor = AnchorStyles.Left Or AnchorStyles.Right Or AnchorStyles.Top
                            If drTestSchema.Rows(n).Item(2) < 300 Then 'If large amount of text it is usually a note. 150 Char textboxes for most other things.
                                fieldbox(fn, i).height = drTestSchema.Rows(n).Item(2) / 2
                                rwoffset += drTestSchema.Rows(n).Item(2) / 2 - 20
                            Else
                                fieldbox(fn, i).height = 150
                                rwoffset += 130
                            End If
                            fieldbox(fn, i).multiline = True
                            CType(fieldbox(fn, i), Windows.Forms.TextBox).ScrollBars = ScrollBars.Vertical
                        Else
                            ' Short strings get a width of size times 12 plus 12, so a size of 10
                            ' gives 132. Non-string fields get 145.
                            fieldbox(fn, i).WIDTH = ((drTestSchema.Rows(n).Item(2)) * 12) + 12
                        End If
                    Else
                        fieldbox(fn, i).WIDTH = 145
                    End If
                    CType(fieldbox(fn, i), Windows.Forms.TextBox).Parent = pnl
                End If
                fieldbox(fn, i).visible = True
                ' The tag holds the column name, which SaveCheckbox and the selection handler use
                ' to match controls to fields.
                fieldbox(fn, i).tag = tbl.Columns(n).ColumnName.ToString
                'Set ID fields and unique fields as disabled.
                If tbl.Columns(n).ColumnName.ToString = t & "ID" Or drTestSchema.Rows(n).Item("IsKey") = True Then
                    fieldbox(fn, i).enabled = False
                End If
                fn = fn + 1
            Next
        Catch ex As Exception
            ' Any error shows its message and leaves the controls built so far in place.
            MsgBox(ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Picks the table by which panel contains the sender and the row by the ID at the list's
    ''' selected index. It rereads the table only to get the column's DataType for ToSqLTextOLE. For
    ''' example, a box tagged "surname" on the staff panel with item 3 selected runs Update [Staff]
    ''' Set [surname] = … WHERE [StaffID] = lStaff(3).
    ''' </summary>
    Private Sub SaveCheckbox(ByVal sender As Object, ByVal e As System.EventArgs)
        'Save information amended in the record on a temporary basis to the database.
        Dim tf As String = sender.tag
        Dim ts As String = sender.text
        Dim TableName As String = IIf(pnlStaffFields.Contains(sender), "Staff", "Students") ' the sender's table, not the last one built
        Dim chklb As CheckedListBox = IIf(TableName = "Staff", clbStaffRecords, clbStudentRecords)
        Dim l As List(Of Integer) = IIf(TableName = "Staff", lStaff, lStudents)
        ' With nothing selected there is no target row, so no update runs.
        If Not IIf(TableName = "Staff", pnlStaffFields, pnlStudentFields).Contains(sender) Or chklb.SelectedIndex < 0 Then Exit Sub

        tbl = GetDatabaseTable("Select * from [" & TableName & "]", dc)

        ' The type name decides whether Text or Checked is written.
        If sender.GetType.ToString = "System.Windows.Forms.TextBox" Then
            ExecuteQuery("Update [" & TableName & "] Set [" & tf & "] = " & ToSqLTextOLE(ts, tbl.Columns(tf).DataType.ToString) & " WHERE [" & TableName & "ID] = " & l(chklb.SelectedIndex), dcSchool, False)
        Else
            ExecuteQuery("Update [" & TableName & "] Set [" & tf & "] = " & ToSqLTextOLE(sender.Checked, tbl.Columns(tf).DataType.ToString) & " WHERE [" & TableName & "ID] = " & l(chklb.SelectedIndex), dcSchool, False)
        End If

    End Sub

    ''' <summary>
    ''' Serves both lists, and i picks the fieldbox column (0 staff, 1 students). Slots 0 to 200 are
    ''' scanned, and empty slots or tags that aren't columns of the table are skipped.
    ''' </summary>
    Private Sub clbStaffRecords_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles clbStaffRecords.SelectedIndexChanged, clbStudentRecords.SelectedIndexChanged
        Dim l As List(Of Integer) = IIf(sender Is clbStaffRecords, lStaff, lStudents)
        Dim chklb As CheckedListBox = sender
        Dim i As Integer = IIf(sender Is clbStaffRecords, 0, 1)
        Dim TableName As String = IIf(sender Is clbStaffRecords, "Staff", "Students") ' the sender's table, not the last one built

        If chklb.SelectedIndex >= 0 Then
            Dim tbl As DataTable = GetDatabaseTable("Select * from [" & TableName & "] where [" & TableName & "ID] = " & l(chklb.SelectedIndex), dcSchool)
            If tbl.Rows.Count > 0 Then
                For n As Integer = 0 To 200
                    Dim ctrl As Control = fieldbox(n, i)
                    If Not ctrl Is Nothing AndAlso tbl.Columns.Contains(CStr(ctrl.Tag)) Then
                        If ctrl.GetType.ToString = "System.Windows.Forms.TextBox" Then
                            ' Joining with "" turns a DBNull value into an empty string.
                            CType(ctrl, Windows.Forms.TextBox).Text = tbl.Rows(0).Item(ctrl.Tag) & ""
                        Else
                            CType(ctrl, Windows.Forms.CheckBox).Checked = tbl.Rows(0).Item(ctrl.Tag)
                        End If
                    End If
                Next
            End If
        End If
        pnlStaffFields.Refresh() : pnlStudentFields.Refresh()
    End Sub


    ''' <summary>
    ''' Opens dlgTableInput for the sender's table on the same connection. On OK it refills the list
    ''' with "O", so the existing edit controls are kept.
    ''' </summary>
    Private Sub butCreate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butStaffCreate.Click, butStudentCreate.Click
        If TableName = "" Then Exit Sub
        Dim l As List(Of Integer) = IIf(sender Is butStaffCreate, lStaff, lStudents)
        Dim chklb As CheckedListBox = IIf(sender Is butStaffCreate, clbStaffRecords, clbStudentRecords)

        'Open table edit dialog
        Dim dlg As New dlgTableInput
        dlg.dc = dc 'Pass on connection
        dlg.ConstructFields(IIf(sender Is butStaffCreate, "Staff", "Students"))
        dlg.ShowDialog()
        If dlg.DialogResult = Windows.Forms.DialogResult.OK Then
            If sender Is butStaffCreate Then
                FillStaff("O")
            Else
                FillStudents("O")
            End If
        End If
    End Sub


    ''' <summary>
    ''' When more than one item is checked, every checked record is deleted after one confirmation.
    ''' Otherwise only the selected item is deleted. After either path, the list is refilled and the
    ''' selection kept at the same position where possible.
    ''' </summary>
    Private Sub butDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butStaffDelete.Click, butStudentDelete.Click
        Dim l As List(Of Integer) = IIf(sender Is butStaffDelete, lStaff, lStudents)
        Dim chklb As CheckedListBox = IIf(sender Is butStaffDelete, clbStaffRecords, clbStudentRecords)
        Dim TableName As String = IIf(sender Is butStaffDelete, "Staff", "Students") ' the sender's table, not the last one built
        If chklb.CheckedItems.Count > 1 Then 'MULTIPLE DELETION
            If MsgBox("Are you sure you want to remove the " & chklb.CheckedItems.Count & " records ?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Record Deletion") = MsgBoxResult.Yes Then
                Dim i As Integer
                ' IDs are read from the list as it was before the deletes, and the refill comes
                ' only after the loop. i ends at the last checked position.
                For n As Integer = 0 To chklb.Items.Count - 1
                    If chklb.GetItemChecked(n) Then
                        ExecuteQuery("Delete from [" & TableName & "] where [" & TableName & "ID] = " & l(n), dcSchool, False)
                        i = n
                    End If
                Next
                If sender Is butStaffDelete Then
                    FillStaff("O")
                Else
                    FillStudents("O")
                End If
                ' The list is shorter now, so the old position is clamped: deleting the last of
                ' five items (index 4) leaves four, and index 3 is selected. The handler is then
                ' called directly to reload the fields.
                chklb.SelectedIndex = IIf(i < chklb.Items.Count, i, chklb.Items.Count - 1)
                clbStaffRecords_SelectedIndexChanged(chklb, e)
            End If

            ' Returns even when the user answers No, so a multi-item request never falls through
            ' to the single deletion below.
            Exit Sub
        End If

        ' With one or no items checked, the target is the selected item, not the checked one.
        If chklb.SelectedIndex < 0 Then Exit Sub

        If MsgBox("Are you sure you want to remove the record " & chklb.Text & "?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Record Deletion") = MsgBoxResult.Yes Then
            Dim d = chklb.SelectedIndex()
            ExecuteQuery("Delete from [" & TableName & "] where [" & TableName & "ID] = " & l(d), dcSchool, False)
            'Refresh
            If sender Is butStaffDelete Then
                FillStaff("O")
            Else
                FillStudents("O")
            End If
            chklb.SelectedIndex = IIf(d < chklb.Items.Count, d, chklb.Items.Count - 1)
            clbStaffRecords_SelectedIndexChanged(chklb, e)
        End If
    End Sub

    ''' <summary>
    ''' Shows the matching import group box above the other controls on the page.
    ''' </summary>
    Private Sub butStaffImport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butStaffImport.Click, butStudentImport.Click
        If sender Is butStaffImport Then
            gbStaffImport.Visible = True
            gbStaffImport.BringToFront()
        Else
            gbStudentImport.Visible = True
            gbStudentImport.BringToFront()
        End If
    End Sub

End Class
