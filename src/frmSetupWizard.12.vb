' Event handlers for a setup form that edits school data through the dcSchool connection: the
' faculty, department and subject tree and grid, review periods in HTRDates, houses, and
' CurrentSchool fields. Each grid's CellValidated handler writes the edited cell straight back to
' its table with an UPDATE keyed by the row's ID, so there is no separate save step. The subjects
' grid keeps subjectsid in its last column, while the reviews and houses grids keep their ID in
' column 0. Removal handlers delete rows and then redraw through FillSubjects,
' tvFaculties_AfterSelect or LoadReviewsReports. The timetabling buttons each open a child window
' inside frmMenu.
Imports System.Data.OleDb
Partial Public Class frmSetupWizard
    Inherits SAForm

    ''' <summary>
    ''' The clicked button's Text decides which level is deleted. The tree node's Name carries the
    ''' record ID after its first character. Rows are then deleted by name rather than by ID, so
    ''' every row that shares that name goes.
    ''' </summary>
    Private Sub butRemoveFaculty_Click(sender As ToolStripButton, e As EventArgs)
        Dim maxFaculties As Integer
        Dim facultyName As String
        Dim departments As DataTable
        Dim departmentRow, deleteRow As DataRow
        Dim departmentName, subjectName As String
        Dim action As String = sender.Text
        If action = "Remove Faculty" Then
            If MsgBox("Are you sure you want to remove the faculty " & tvFaculties.SelectedNode.Text & ". This will remove all departments and subjects under that faculty!", MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Critical Or MsgBoxStyle.DefaultButton2, "Faculty Removal") = MsgBoxResult.Yes Then
                ' Mid(...,2) drops the node Name's leading character, so a Name such as x12 looks
                ' up faculty 12.
                facultyName = Database.LookUpInfo("Select facultyname from faculties where facultiesid =" & Mid(tvFaculties.SelectedNode.Name, 2), 0, 0, Database.dcSchool)
                departments = Database.GetDatabaseTable("Select distinct department from subjects where faculty=" & Database.ToSqLTextOLE(facultyName, "String"), Database.dcSchool)
                maxFaculties = 0
                ' Finds the largest number of distinct faculties that any of this faculty's
                ' departments appears under. For example, if department A is only here but B is
                ' also under another faculty, the counts are 1 and 2, so maxFaculties becomes 2
                ' and the removal is refused. A faculty with no subjects has no departments,
                ' leaves maxFaculties at 0 and is removed.
                For Each departmentRow In departments.Rows
                    maxFaculties = Math.Max(maxFaculties, Database.FindRecords("Select distinct faculty from subjects where department=" & Database.ToSqLTextOLE(departmentRow("department"), "String"), Database.dcSchool))
                Next
                ' Departments are deleted only when each one belongs to this faculty alone, so a
                ' department shared with another faculty is never removed along with this one.
                If maxFaculties <= 1 Then
                    For Each deleteRow In departments.Rows
                        Database.ExecuteQuery("Delete from departments where departmentname=" & Database.ToSqLTextOLE(deleteRow("department"), "String"), Database.dcSchool, False)
                    Next
                    Database.ExecuteQuery("Delete from faculties where facultyname=" & Database.ToSqLTextOLE(facultyName, "String"), Database.dcSchool, False)
                    ' Subjects are matched on the faculty name, so every subject row under this
                    ' faculty goes, whatever its department.
                    Database.ExecuteQuery("Delete from subjects where faculty=" & Database.ToSqLTextOLE(facultyName, "String"), Database.dcSchool, False)
                Else
                    MsgBox("You have departments in this faculty that are also in other faculties. Please correct before removing the faculty", MsgBoxStyle.OkOnly)
                End If
            End If
        ElseIf action = "Remove Department" Then
            If MsgBox("Are you sure you want to remove the department " & tvFaculties.SelectedNode.Text & ". This will remove all subjects under that department!", MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Critical Or MsgBoxStyle.DefaultButton2, "Department Removal") = MsgBoxResult.Yes Then
                ' The department's subjects are deleted by department name only, so matching
                ' subjects under any faculty are removed too.
                departmentName = Database.LookUpInfo("Select departmentname from departments where departmentsid =" & Mid(tvFaculties.SelectedNode.Name, 2), 0, 0, Database.dcSchool)
                Database.ExecuteQuery("Delete from departments where departmentname=" & Database.ToSqLTextOLE(departmentName, "String"), Database.dcSchool, False)
                Database.ExecuteQuery("Delete from subjects where department=" & Database.ToSqLTextOLE(departmentName, "String"), Database.dcSchool, False)
            End If
        ElseIf action = "Remove Subject" AndAlso MsgBox("Are you sure you want to remove the subject " & tvFaculties.SelectedNode.Text & ". ", MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Critical Or MsgBoxStyle.DefaultButton2, "Subject Removal") = MsgBoxResult.Yes Then
            subjectName = Database.LookUpInfo("Select subject from subjects where subjectsid =" & Mid(tvFaculties.SelectedNode.Name, 2), 0, 0, Database.dcSchool)
            ' Deletes by subject name, so every subjects row with that name goes, not only the
            ' selected ID.
            Database.ExecuteQuery("Delete from subjects where subject=" & Database.ToSqLTextOLE(subjectName, "String"), Database.dcSchool, False)
        End If
        ' Runs on every path, including a declined confirmation, redrawing with flag 'N' rather
        ' than the 'O' that the sort and filter controls pass.
        FillSubjects("N"c)
    End Sub

    Private Sub chkTeachingSubjects_Click(sender As Object, e As EventArgs) Handles rbName.Click, rbPriority.Click, chkTeachingSubjects.Click
        ' The name/priority options and the teaching-subjects box all share this handler, so any
        ' of them redraws the subject list with flag 'O'.
        FillSubjects("O"c)
    End Sub

    Private Sub dgvSubjects_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvSubjects.CellClick
        ' Only columns 1 and 2 start a colour change, and row index -1 (the header) is excluded.
        If (e.ColumnIndex = 1 Or e.ColumnIndex = 2) And e.RowIndex >= 0 Then
            ChangeColours(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' The grid column's Name is used as the subjects field name, so grid column names must match
    ''' the table's fields. The last column supplies subjectsid for the WHERE clause.
    ''' </summary>
    Private Sub dgvSubjects_CellValidated(sender As Object, e As DataGridViewCellEventArgs) Handles dgvSubjects.CellValidated
        Select Case e.ColumnIndex
            ' Columns 3, 4 and 8 are written unquoted and only when IsNumeric passes, so a
            ' non-numeric entry leaves the stored value unchanged.
            Case 3, 4, 8
                Dim cellValue As Object = dgvSubjects(e.ColumnIndex, e.RowIndex).Value
                If IsNumeric(cellValue) Then
                    Database.ExecuteQuery("update subjects set " & dgvSubjects.Columns(e.ColumnIndex).Name & " = " & cellValue & " WHERE subjectsid =" & Database.ToSqLTextOLE(dgvSubjects(dgvSubjects.Columns.Count - 1, e.RowIndex).Value & "", "integer"), Database.dcSchool, False)
                End If
            Case 0, 5, 6
                Database.ExecuteQuery("update subjects set " & dgvSubjects.Columns(e.ColumnIndex).Name & " = " & Database.ToSqLTextOLE(dgvSubjects(e.ColumnIndex, e.RowIndex).Value & "", "String") & " WHERE subjectsid =" & Database.ToSqLTextOLE(dgvSubjects(dgvSubjects.Columns.Count - 1, e.RowIndex).Value & "", "integer"), Database.dcSchool, False)
            ' Val turns the entry into a number first, so "12abc" is saved as 12 and "abc" as 0.
            Case 7
                Database.ExecuteQuery("update subjects set " & dgvSubjects.Columns(e.ColumnIndex).Name & " = " & Database.ToSqLTextOLE(Val(dgvSubjects(e.ColumnIndex, e.RowIndex).Value & ""), "Integer") & " WHERE subjectsid =" & Database.ToSqLTextOLE(dgvSubjects(dgvSubjects.Columns.Count - 1, e.RowIndex).Value & "", "integer"), Database.dcSchool, False)
        End Select
    End Sub

    Private Sub dgvSubjects_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvSubjects.CellContentClick
    End Sub

    Private Sub rbHeader_CheckedChanged(sender As Object, e As EventArgs) Handles rbHeader.CheckedChanged
    End Sub

    Private Sub rbLogo_CheckedChanged(sender As Object, e As EventArgs) Handles rbLogo.CheckedChanged
    End Sub

    ''' <summary>
    ''' Each timetabling button follows the same pattern: create the form, parent it to frmMenu,
    ''' show it, then register it with AddChildWindow under a fixed number of its own.
    ''' </summary>
    Private Sub butStaffSubjectChange_Click(sender As Object, e As EventArgs) Handles butStaffSubjectChange.Click
        Dim frm As New frmTimetablingStaffSubjects
        frm.MdiParent = My.Forms.frmMenu
        frm.Show()
        Database.AddChildWindow(frm, 1137)
    End Sub

    Private Sub butBlocksChange_Click(sender As Object, e As EventArgs) Handles butBlocksChange.Click
        Dim frm As New frmTimetablingBlocks
        frm.MdiParent = My.Forms.frmMenu
        frm.Show()
        Database.AddChildWindow(frm, 1150)
    End Sub

    Private Sub butVIMatrix_Click(sender As Object, e As EventArgs) Handles butVIMatrix.Click
        Dim frm As New frmTimetablingMatrix
        frm.MdiParent = My.Forms.frmMenu
        frm.Show()
        Database.AddChildWindow(frm, 1222)
    End Sub

    Private Sub butOverview_Click(sender As Object, e As EventArgs) Handles butOverview.Click
        Dim frm As New frmTimetablingStaffGrid
        frm.MdiParent = My.Forms.frmMenu
        frm.Show()
        Database.AddChildWindow(frm, 1268)
    End Sub

    Private Sub butAssign_Click(sender As Object, e As EventArgs) Handles butAssign.Click
        Dim frm As New frmTimetablingBlocksAssign
        frm.MdiParent = My.Forms.frmMenu
        frm.Show()
        Database.AddChildWindow(frm, 1169)
    End Sub

    Private Sub butFitBlocks_Click(sender As Object, e As EventArgs) Handles butFitBlocks.Click
        Dim frm As New frmTimetablingBlockFit
        frm.MdiParent = My.Forms.frmMenu
        frm.Show()
        Database.AddChildWindow(frm, 1162)
    End Sub

    Private Sub butPopulate_Click(sender As Object, e As EventArgs) Handles butPopulate.Click
        Dim frm As New frmTimetablingClasses
        frm.MdiParent = My.Forms.frmMenu
        frm.Show()
        Database.AddChildWindow(frm, 1250)
    End Sub

    Private Sub butSummary_Click(sender As Object, e As EventArgs) Handles butSummary.Click
        Dim frm As New frmTimetablingSummary
        frm.MdiParent = My.Forms.frmMenu
        ' StartFlag is set before Show, so it is already in place when the form loads.
        frm.StartFlag = "A"
        frm.Show()
        Database.AddChildWindow(frm, 1140)
    End Sub

    Private Sub butAdmin_Click(sender As Object, e As EventArgs) Handles butAdmin.Click
        Dim frm As New frmTimetablingAdmin
        frm.MdiParent = My.Forms.frmMenu
        frm.Show()
        Database.AddChildWindow(frm, 1246)
    End Sub

    Private Sub txtSchool1_Validated(sender As Object, e As EventArgs) Handles txtSchool9.Validated, txtSchool7.Validated, txtSchool6.Validated, txtSchool5.Validated, txtSchool2.Validated, txtSchool4.Validated, txtSchool3.Validated, txtSchool8.Validated, txtSchool1.Validated
        ' Each of the nine text boxes keeps its CurrentSchool field name in Tag. The UPDATE has no
        ' WHERE clause, so it writes to every row in CurrentSchool.
        Database.ExecuteQuery("Update CurrentSchool set [" & sender.tag & "] = " & Database.ToSqLTextOLE(sender.text, "String"), Database.dcSchool, True)
    End Sub

    Private Sub dgvReviews_CellValidated(sender As Object, e As DataGridViewCellEventArgs) Handles dgvReviews.CellValidated
        ' Columns from 5 onward are tick boxes, one per year group, whose Name after its first
        ' character is the year. They are joined into a slash-delimited list. For example, columns
        ' x7, x8 and x9 with 7 and 9 ticked give "/7/9/", and none ticked gives "/".
        If e.ColumnIndex >= 5 Then
            Dim years As String = "/"
            For col As Integer = 5 To dgvReviews.Columns.Count - 1
                ' IIf evaluates both arms and uses the cell's Value as the Boolean condition.
                years = years & IIf(dgvReviews.Rows(e.RowIndex).Cells(col).Value, Mid(dgvReviews.Columns(col).Name, 2) & "/", "")
            Next
            If years = "/" Then
                Database.ExecuteQuery("Update htrdates set Years=" & Database.ToSqLText(years, "String") & " WHERE HTRDATESID = " & dgvReviews.Rows(e.RowIndex).Cells(0).Value, Database.dcSchool, False)
            Else
                Database.ExecuteQuery("Update htrdates set Years=" & Database.ToSqLText(years, "String") & " WHERE HTRDATESID = " & dgvReviews.Rows(e.RowIndex).Cells(0).Value, Database.dcSchool, False)
            End If
        ElseIf Not IsDBNull(dgvReviews.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) Then
            Database.ExecuteQuery("Update htrdates set [" & dgvReviews.Columns(e.ColumnIndex).Name & "] = " & Database.ToSqLText(dgvReviews.Rows(e.RowIndex).Cells(e.ColumnIndex).Value, IIf(e.ColumnIndex = 4, "integer", "Date")) & " WHERE HTRDATESID = " & dgvReviews.Rows(e.RowIndex).Cells(0).Value, Database.dcSchool, False)
        End If
    End Sub

    ''' <summary>
    ''' A right-click first makes the clicked cell current, so CurrentRow points at that row when
    ''' the Remove Subject item runs.
    ''' </summary>
    Private Sub dgvSubjects_CellMouseDown(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgvSubjects.CellMouseDown
        Dim departments As DataTable
        Dim row As DataRow
        If e.Button = MouseButtons.Right AndAlso e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then
            dgvSubjects.CurrentCell = dgvSubjects(e.ColumnIndex, e.RowIndex)
            dgvSubjects.CurrentCell.ReadOnly = True
            ' The menu is rebuilt on each right-click so its department list matches the
            ' departments table at that moment.
            With mnuSubjects2
                .Items.Clear()
                .Items.Add(New ToolStripButton("Add Subject", Nothing, AddressOf mnuSubjectAdd_Click))
                .Items.Add(New ToolStripButton("Remove Subject", Nothing, AddressOf mnuSubjectRemove_Click))
                .Items.Add(New ToolStripLabel("Move To Department.."))
                .Items.Add(New ToolStripSeparator())
                departments = Database.GetDatabaseTable("sELECT DISTINCT departmentname from departments order by departmentname", Database.dcSchool)
                For Each row In departments.Rows
                    .Items.Add(New ToolStripButton(CStr(row("Departmentname")), Nothing, AddressOf SwapDepartment2))
                    ' The button Name is set to the department name, giving SwapDepartment2 the
                    ' target department.
                    .Items(.Items.Count - 1).Name = CStr(row("Departmentname"))
                Next
            End With
            ' The menu opens 10 pixels right of and below the mouse pointer.
            mnuSubjects2.Show(MousePosition + New Size(10, 10))
            dgvSubjects.CurrentCell.ReadOnly = False
        End If
    End Sub

    Private Sub mnuSubjectAdd_Click(sender As Object, e As EventArgs) Handles mnuSubjectAdd.Click
        Dim dlg As New dlgTableInput
        dlg.dc = Database.dcSchool
        ' ConstructFields builds the dialog's input fields from the Subjects table on dcSchool,
        ' which must be set first.
        dlg.ConstructFields("Subjects")
        dlg.ShowDialog()
    End Sub

    Private Sub mnuSubjectRemove_Click(sender As Object, e As EventArgs) Handles mnuSubjectRemove.Click
        ' Column 0 gives the subject name shown in the prompt, and the last column gives the
        ' subjectsid that is deleted.
        If MsgBox("Remove " & dgvSubjects.CurrentRow.Cells(0).Value & "?", MsgBoxStyle.YesNo Or MsgBoxStyle.Critical Or MsgBoxStyle.DefaultButton2, "Subject Removal") = MsgBoxResult.Yes Then
            Database.ExecuteQuery("Delete from subjects where subjectsid=" & dgvSubjects(dgvSubjects.Columns.Count - 1, dgvSubjects.CurrentRow.Index).Value, Database.dcSchool, False)
            ' Calls the tree's AfterSelect handler with the current node so the subjects grid
            ' reloads without the deleted row.
            tvFaculties_AfterSelect(tvFaculties, New TreeViewEventArgs(tvFaculties.SelectedNode))
        End If
    End Sub

    ''' <summary>
    ''' The dialog's controls are built here at runtime: three labelled calendars at x 10, 200 and
    ''' 390, and a checked list of year groups. They are later found again by Name, so calStart,
    ''' calFinish, calPublish and chkYears must stay in step with those lookups.
    ''' </summary>
    Private Sub butReviewAdd_Click(sender As Object, e As EventArgs) Handles butReviewAdd.Click
        Dim dlg As New dlgChange
        dlg.Height = 500
        Dim invalid As Boolean
        Dim years, yearGroup As String
        Dim lbl As Label
        Dim cal As MonthCalendar
        Dim chk As CheckedListBox
        With dlg.Controls
            lbl = New Label
            lbl.Text = "Start Date"
            lbl.Width = 150
            lbl.Location = New Point(10, 80)
            lbl.Font = New Font("Verdana", 12, FontStyle.Bold)
            .Add(lbl)
        End With
        With dlg.Controls
            lbl = New Label
            lbl.Text = "Finish Date"
            lbl.Width = 150
            lbl.Location = New Point(200, 80)
            lbl.Font = New Font("Verdana", 12, FontStyle.Bold)
            .Add(lbl)
        End With
        With dlg.Controls
            lbl = New Label
            lbl.Text = "Publish Date"
            lbl.Width = 150
            lbl.Location = New Point(390, 80)
            lbl.Font = New Font("Verdana", 12, FontStyle.Bold)
            .Add(lbl)
        End With
        With dlg.Controls
            cal = New MonthCalendar
            cal.Name = "calStart"
            cal.Location = New Point(10, 110)
            .Add(cal)
        End With
        With dlg.Controls
            cal = New MonthCalendar
            cal.Name = "calFinish"
            cal.Location = New Point(200, 110)
            .Add(cal)
        End With
        With dlg.Controls
            cal = New MonthCalendar
            cal.Name = "calPublish"
            cal.Location = New Point(390, 110)
            .Add(cal)
        End With
        With dlg.Controls
            lbl = New Label
            lbl.Text = "Years"
            lbl.Width = 150
            lbl.Location = New Point(10, 280)
            lbl.Font = New Font("Verdana", 12, FontStyle.Bold)
            .Add(lbl)
        End With
        With dlg.Controls
            chk = New CheckedListBox
            chk.Name = "chkYears"
            chk.CheckOnClick = True
            chk.Location = New Point(10, 300)
            chk.Height = 160
            .Add(chk)
        End With
        ' Fills chkYears with the distinct registration groups of current students, using the
        ' expression Database.SQLVal gives for that field.
        Database.FillListControl(dlg.Controls("chkYears"), "Select distinct " & Database.SQLVal("registrationgroup", 0) & " from students where currentstudent=true ", Database.dcSchool, 0, New String() {})
        dlg.lblInstructions.Text = "Change Start, Finish and Publish Dates and choose which year groups are to be reviewed and then press OK"
        dlg.lblInstructions.Height = 60
        ' Cancelling the dialog leaves without adding a review; otherwise only input that passes
        ' both checks ends the loop.
        ' Start, Finish and Publish must fall in that order, though equal dates pass, and at least
        ' one year must be ticked.
        Do
            invalid = False
            ' The dialog is shown again on each pass, so the user keeps the dates and ticks
            ' already entered when correcting them.
            If dlg.ShowDialog() = DialogResult.Cancel Then
                dlg.Dispose()
                Exit Sub
            End If
            If CType(dlg.Controls("calStart"), MonthCalendar).SelectionStart > CType(dlg.Controls("calFinish"), MonthCalendar).SelectionStart Or CType(dlg.Controls("calFinish"), MonthCalendar).SelectionStart > CType(dlg.Controls("calPublish"), MonthCalendar).SelectionStart Then
                invalid = True
            End If
            If CType(dlg.Controls("chkYears"), CheckedListBox).CheckedItems.Count = 0 Then
                invalid = True
            End If
        Loop While invalid
        ' Builds the same slash-delimited form that dgvReviews_CellValidated writes, for example
        ' "/10/11/" when 10 and 11 are ticked.
        years = "/"
        For Each yearGroup In CType(dlg.Controls("chkYears"), CheckedListBox).CheckedItems
            years = years & yearGroup & "/"
        Next
        ' Each calendar's SelectionStart, the first day of its selection, becomes the stored date.
        Database.ExecuteQuery("Insert into HTRDates ( startdate,EndDate,PublishDate,Years) values (" & Database.ToSqLText(CType(dlg.Controls("calStart"), MonthCalendar).SelectionStart, "DAte") & "," & Database.ToSqLText(CType(dlg.Controls("calFinish"), MonthCalendar).SelectionStart, "DAte") & "," & Database.ToSqLText(CType(dlg.Controls("calPublish"), MonthCalendar).SelectionStart, "DAte") & "," & Database.ToSqLTextOLE(years, "String") & ")", Database.dcSchool, False)
        dlg.Dispose()
        ' Reloads the reviews grid so the new row appears with its ID in column 0, which later
        ' edits and removal rely on.
        LoadReviewsReports()
    End Sub

    Private Sub butReviewRemove_Click(sender As Object, e As EventArgs) Handles butReviewRemove.Click
        ' The CurrentRow check comes first, and AndAlso means no confirmation box appears when no
        ' row is selected. StartDate is shown as day, full month name and year.
        If dgvReviews.CurrentRow IsNot Nothing AndAlso dgvReviews.CurrentRow.Index >= 0 AndAlso MsgBox("Do you wish to remove the review dated " & Format(dgvReviews.CurrentRow.Cells("StartDate").Value, "dd MMMM yyyy") & "?", MsgBoxStyle.YesNo Or MsgBoxStyle.Critical Or MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then
            Database.ExecuteQuery("Delete from HTRDates where HTRDatesID=" & dgvReviews.CurrentRow.Cells(0).Value, Database.dcSchool, False)
            LoadReviewsReports()
        End If
    End Sub

    Private Sub dgvHouseColour_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvHouseColour.CellClick
        ' Colour columns are found by Name (FC and BC) rather than by position. The ColumnIndex
        ' check excludes the row-header column, whose index is -1.
        Dim colourColumns() As String = {"FC", "BC"}
        If e.ColumnIndex >= 0 AndAlso Array.IndexOf(colourColumns, dgvHouseColour.Columns(e.ColumnIndex).Name) >= 0 Then
            ChangeColours(sender, e)
        End If
    End Sub

    Private Sub dgvHouseColour_CellValidated(sender As Object, e As DataGridViewCellEventArgs) Handles dgvHouseColour.CellValidated
        Dim textColumns() As String = {"House", "ShortName"}
        ' Only the House and ShortName columns are saved, each into the Houses field of the same
        ' name, keyed by the ID in column 0.
        If Array.IndexOf(textColumns, dgvHouseColour.Columns(e.ColumnIndex).Name) >= 0 Then
            Database.ExecuteQuery("Update Houses Set " & dgvHouseColour.Columns(e.ColumnIndex).Name & " =" & Database.ToSqLTextOLE(dgvHouseColour.Rows(e.RowIndex).Cells(e.ColumnIndex).Value, "String") & " where housesid= " & dgvHouseColour.Rows(e.RowIndex).Cells(0).Value, Database.dcSchool, False)
        End If
    End Sub
End Class
