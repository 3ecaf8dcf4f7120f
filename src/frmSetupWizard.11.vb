' Lets the setup wizard write grid edits and faculty-tree changes straight to the school database.
' When a cell in the days, timetable-dates or terms grid is validated, its column name is matched
' against per-grid typed lists and saved with an UPDATE keyed on the row's first cell. Nodes in
' the faculty tree are told apart by the first letter of their Name: X for the school root, F for
' a faculty, D for a department, and anything else for a subject. A right-click builds a context
' menu whose buttons add, remove or move items, reading the target from tvFaculties.SelectedNode,
' and each change ends with FillSubjects("N") to rebuild the tree.
Partial Public Class frmSetupWizard
    Inherits SAForm

    ''' <summary>
    ''' The grid's name decides which column names are saved and how ToSqLTextOLE formats the value;
    ''' a column that is in no list is not written. Example: editing StartDate in dgvTerms runs
    ''' "Update Terms SET StartDate = &lt;date&gt; WHERE TermsID=" followed by cell 0's value, so
    ''' the first cell must hold the row's key.
    ''' </summary>
    Private Sub dgvDays_CellValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvDays.CellValidated, dgvTimetableDates.CellValidated, dgvTerms.CellValidated
        Dim lsFields As New List(Of String)
        Dim lsFieldsNotStd As New List(Of String) 'No standard translations
        Dim lsFieldsDate As New List(Of String)
        Dim lsFieldsBoolean As New List(Of String)
        Select Case sender.name
            Case "dgvTimetableDates"
                lsFieldsDate.AddRange(New String() {"SchoolDate"})
                lsFieldsNotStd.AddRange(New String() {"Day", "Week"})
                lsFieldsBoolean.AddRange(New String() {"AMSession", "PMSession"})
            Case "dgvTerms"
                lsFieldsDate.AddRange(New String() {"StartDate", "FinishDate", "AttStart", "AttFinish", "ExcStart", "ExcFinish", "LAStart", "LAFinish"})
                lsFieldsNotStd.AddRange(New String() {"StartWeek", "Term"}) 'No standard translations neeed
            Case "dgvWeeks"
                lsFieldsNotStd.AddRange(New String() {"WeekCode", "WeekOrder"}) 'No standard translations neeed
        End Select
        ' The grid column name goes straight into the SET clause, so it must match the database
        ' field name exactly.
        Dim strData As String = CType(sender, DataGridView).Columns(e.ColumnIndex).Name
        Try
            If lsFieldsDate.Contains(strData) Then
                ' Mid with a start of 4 drops the "dgv" prefix, so "dgvTimetableDates" gives the
                ' table name TimetableDates and the key column TimetableDatesID.
                Database.ExecuteQuery("Update " & Mid(sender.name, 4) & " SET " & strData & " = " & Database.ToSqLTextOLE(CType(sender, DataGridView).Rows(e.RowIndex).Cells(e.ColumnIndex).Value, "Date") & " WHERE " & Mid(sender.name, 4) & "ID=" & CType(sender, DataGridView).Rows(e.RowIndex).Cells(0).Value, Database.dcSchool, False)
            End If
            If lsFieldsNotStd.Contains(strData) Then
                Database.ExecuteQuery("Update " & Mid(sender.name, 4) & " SET " & strData & " = " & Database.ToSqLTextOLE(CType(sender, DataGridView).Rows(e.RowIndex).Cells(e.ColumnIndex).Value, "String") & " WHERE " & Mid(sender.name, 4) & "ID=" & CType(sender, DataGridView).Rows(e.RowIndex).Cells(0).Value, Database.dcSchool, False)
            End If
            If lsFieldsBoolean.Contains(strData) Then
                Database.ExecuteQuery("Update " & Mid(sender.name, 4) & " SET " & strData & " = " & Database.ToSqLTextOLE(CType(sender, DataGridView).Rows(e.RowIndex).Cells(e.ColumnIndex).Value, "Boolean") & " WHERE " & Mid(sender.name, 4) & "ID=" & CType(sender, DataGridView).Rows(e.RowIndex).Cells(0).Value, Database.dcSchool, False)
            End If
            If lsFields.Contains(strData) Then
                Database.ExecuteQuery("Update " & Mid(sender.name, 4) & " SET " & strData & " = " & Database.ToSqLTextOLE(CType(sender, DataGridView).Rows(e.RowIndex).Cells(e.ColumnIndex).Value, "Integer") & " WHERE " & Mid(sender.name, 4) & "ID=" & CType(sender, DataGridView).Rows(e.RowIndex).Cells(0).Value, Database.dcSchool, False)
            End If
        Catch ex As Exception
            ' A failed update is only reported in a message box; the edited value stays in the
            ' grid even though it was not saved.
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub dgvDays_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvDays.SelectionChanged
        ' The button caption follows the selection count, e.g. three selected rows give "Remove 3
        ' Days" and one row gives "Remove Day".
        If dgvDays.SelectedRows.Count > 1 Then
            butDayRemove.Text = "Remove " & CStr(dgvDays.SelectedRows.Count) & " Days"
        Else
            butDayRemove.Text = "Remove Day"
        End If
    End Sub
    Private Sub dgvWeeksColours_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvWeeksColours.CellClick
        Dim strArr() As String = {"FC", "BC"}
        ' Column index -1 is the row header, so it is ruled out before Columns is indexed; only
        ' the FC and BC columns open the colour change.
        If e.ColumnIndex >= 0 AndAlso Array.IndexOf(strArr, dgvWeeksColours.Columns(e.ColumnIndex).Name) >= 0 Then
            ChangeColours(sender, e)
        End If
    End Sub
    Private Sub dgvWeeksColours_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvWeeksColours.CellContentClick

    End Sub
    Private Sub tvFaculties_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles tvFaculties.AfterSelect
        ' A keyboard or code selection reuses the click handler as a left click at (0,0), so it
        ' takes the non-right-click branch and refreshes the subjects.
        tvFaculties_NodeMouseClick(sender, New TreeNodeMouseClickEventArgs(e.Node, System.Windows.Forms.MouseButtons.Left, 0, 0, 0))
    End Sub
    ''' <summary>
    ''' The menu is cleared and rebuilt on every click, and the clicked node is made the selection
    ''' first because every menu handler reads tvFaculties.SelectedNode.
    ''' </summary>
    Private Sub tvFaculties_NodeMouseClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles tvFaculties.NodeMouseClick
        With mnuSubjects
            .Items.Clear()
            tvFaculties.SelectedNode = e.Node
            If e.Button = Windows.Forms.MouseButtons.Right Then
                ' Only the root node has no parent, and its one option reaches the X branch of
                ' butFacultyAdd_Click.
                If e.Node.Parent Is Nothing Then
                    .Items.Add(New ToolStripButton("Add Faculty", Nothing, AddressOf butFacultyAdd_Click))
                    mnuSubjects.Width = 100
                ElseIf e.Node.Parent.Name = "XSchool" Then
                    ' The "Unassigned Subjects" faculty adds no items, so an empty menu is shown
                    ' for it.
                    If e.Node.Text <> "Unassigned Subjects" Then
                        .Items.Add(New ToolStripButton("Add Department", Nothing, AddressOf butFacultyAdd_Click))
                        .Items.Add(New ToolStripButton("Remove Faculty", Nothing, AddressOf butRemoveFaculty_Click))
                    End If
                ElseIf e.Node.Name.StartsWith("D") Then
                    .Items.Add(New ToolStripButton("Add Subject", Nothing, AddressOf butFacultyAdd_Click))
                    .Items.Add(New ToolStripButton("Remove Department", Nothing, AddressOf butRemoveFaculty_Click))
                    .Items.Add(New ToolStripSeparator)
                    .Items.Add(New ToolStripLabel("Move To.."))
                    .Items.Add(New ToolStripSeparator)
                    For Each tv As TreeNode In tvFaculties.Nodes("XSchool").Nodes
                        If tv IsNot e.Node.Parent Then
                            .Items.Add(New ToolStripButton(tv.Text, Nothing, AddressOf SwapFaculty))
                            ' The button Name keeps the faculty text up to " (", e.g. "Science
                            ' (12)" gives "Science", and SwapFaculty writes that Name into
                            ' subjects.
                            .Items.Item(.Items.Count - 1).Name = Split(tv.Text, " (")(0)
                        End If
                    Next
                Else
                    ' A subject under "Unassigned Subjects" can only be moved, not added to or
                    ' removed.
                    If e.Node.Parent.Text <> "Unassigned Subjects" Then
                        .Items.Add(New ToolStripButton("Add Subject", Nothing, AddressOf butFacultyAdd_Click))
                        .Items.Add(New ToolStripButton("Remove Subject", Nothing, AddressOf butRemoveFaculty_Click))

                        .Items.Add(New ToolStripSeparator)
                    End If
                    .Items.Add(New ToolStripLabel("Move To.."))
                    .Items.Add(New ToolStripSeparator)
                    ' The move targets are every distinct department name; each button's Text and
                    ' Name both hold it, and SwapDepartment reads Text.
                    Dim dtTable As DataTable = GetDatabaseTable("sELECT DISTINCT departmentname from departments order by departmentname", Database.dcSchool)

                    For Each row As DataRow In dtTable.Rows
                        .Items.Add(New ToolStripButton(row.Item("Departmentname"), Nothing, AddressOf SwapDepartment))
                        .Items.Item(.Items.Count - 1).Name = row.Item("Departmentname")
                    Next
                End If
                mnuSubjects.Show(Control.MousePosition)
            Else
                FillSubjects("O")
            End If
        End With
    End Sub
    ''' <summary>
    ''' Moves every subject of the selected department to the faculty named on the clicked button.
    ''' The ids come from node names after their one-letter prefix, e.g. "F7" gives faculty id 7,
    ''' and the old faculty and department names are looked up from them to match the subjects rows.
    ''' </summary>
    Private Sub SwapFaculty(sender As Object, e As EventArgs)
        Dim fac As String = LookUpInfo("Select facultyname from faculties where facultiesid =" & Mid(tvFaculties.SelectedNode.Parent.Name, 2), 0, 0, Database.dcSchool)
        Dim dept As String = LookUpInfo("Select departmentname from departments where departmentsid =" & Mid(tvFaculties.SelectedNode.Name, 2), 0, 0, Database.dcSchool)
        Database.ExecuteQuery("Update subjects set Faculty=" & ToSqLTextOLE(CType(sender, ToolStripButton).Name, "String") & " where faculty = " & ToSqLTextOLE(fac, "String") & " and department =" & ToSqLTextOLE(dept, "String") & "", Database.dcSchool, False)
        FillSubjects("N")
    End Sub
    Private Sub SwapDepartment(sender As Object, e As EventArgs)
        ' The moved subject takes the faculty of a subject already in the target department;
        ' appending "" turns a Nothing result into an empty string.
        Dim fac As String = LookUpInfo("Select faculty from subjects where department =" & ToSqLTextOLE(sender.text, "String"), 0, 0, Database.dcSchool) & ""
        ' The subject's id is read from the selected tree node's name after its prefix letter.
        Database.ExecuteQuery("Update subjects set department=" & ToSqLTextOLE(CType(sender, ToolStripButton).Text, "String") & ", faculty=" & ToSqLTextOLE(fac, "String") & " where subjectsid = " & ToSqLTextOLE(Mid(tvFaculties.SelectedNode.Name, 2), "integer") & " ", Database.dcSchool, False)
        FillSubjects("N")
    End Sub
    ''' <summary>
    ''' Does the same as SwapDepartment, but the subject id comes from the last column of the
    ''' current dgvSubjects row instead of the tree.
    ''' </summary>
    Private Sub SwapDepartment2(sender As Object, e As EventArgs)
        Dim fac As String = LookUpInfo("Select faculty from subjects where department =" & ToSqLTextOLE(sender.text, "String"), 0, 0, Database.dcSchool) & ""
        Database.ExecuteQuery("Update subjects set department=" & ToSqLTextOLE(CType(sender, ToolStripButton).Text, "String") & ", faculty=" & ToSqLTextOLE(fac, "String") & " where subjectsid = " & ToSqLTextOLE(Me.dgvSubjects.CurrentRow.Cells(Me.dgvSubjects.Columns.Count - 1).Value, "integer") & " ", Database.dcSchool, False)
        FillSubjects("N")
    End Sub

    ''' <summary>
    ''' The selected node's prefix decides what is added: X adds a faculty, F adds a department
    ''' under that faculty, and any other prefix adds a subject.
    ''' </summary>
    Private Sub butFacultyAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim ans As String
        Dim SubjectName As Boolean
        Dim fac As String
        If tvFaculties.SelectedNode.Name.StartsWith("X") Then 'Add faculty
            ans = ""
            Do
                ' Any non-empty answer is greater than "", so the warning appears only on later
                ' passes, after a name was found to exist.
                If ans > "" Then MsgBox("Duplicated Faculty", MsgBoxStyle.Exclamation, "Problem")

                ' The prompt repeats while the name is already in faculties; cancelling or leaving
                ' it blank returns "", which ends the loop without inserting anything.
                ans = InputBox("Enter Name of New Faculty", "Adding Faculty")
            Loop Until FindRecords("Select * from faculties where facultyname=" & ToSqLTextOLE(ans, "String"), Database.dcSchool) = 0 Or ans = ""
            ' A new faculty is stored with an empty HeadID and ISHOF set to true.
            If ans > "" Then Database.ExecuteQuery("Insert into Faculties (Facultyname,HeadID,ISHOF) Values(" & ToSqLTextOLE(ans, "string") & ",'',true)", Database.dcSchool, False)
        ElseIf tvFaculties.SelectedNode.Name.StartsWith("F") Then 'Add Department
            ans = ""
            Do
                If ans > "" Then
                    If SubjectName Then
                        MsgBox("Duplicated Subject", MsgBoxStyle.Exclamation, "Problem")
                    Else
                        MsgBox("Duplicated Department", MsgBoxStyle.Exclamation, "Problem")

                    End If
                End If
                ans = InputBox("Enter Name of New Department", "Adding Department")
            Loop Until FindRecords("Select * from Departments where DepartmentName=" & ToSqLTextOLE(ans, "String"), Database.dcSchool) = 0 Or ans = ""
            If ans > "" Then
                ' The faculty name is looked up from the id in the selected F node's name.
                fac = LookUpInfo("Select facultyname from faculties where facultiesid =" & Mid(tvFaculties.SelectedNode.Name, 2), 0, 0, Database.dcSchool)

                ' A new department is stored with an empty HeadID and ISHOD set to true.
                Database.ExecuteQuery("Insert into Departments (DepartmentName,HeadID,ISHOD) Values(" & ToSqLTextOLE(ans, "string") & ",'',true)", Database.dcSchool, False)
                ' A department is also listed as a subject of itself, so a subject with the same
                ' name is either created or moved into this faculty and department.
                If FindRecords("Select * from Subjects where subject=" & ToSqLTextOLE(ans, "String"), Database.dcSchool) = 0 Then 'Add Department as a subject to its self if it is not already there.
                    Database.ExecuteQuery("Insert into Subjects (Subject,faculty,department,priority,academicsubject) Values(" & ToSqLTextOLE(ans, "string") & "," & ToSqLTextOLE(fac, "string") & "," & ToSqLTextOLE(ans, "String") & ",0,true)", Database.dcSchool, False)
                Else
                    Database.ExecuteQuery("Update Subjects  set faculty = " & ToSqLTextOLE(fac, "String") & ", department =" & ToSqLTextOLE(ans, "string") & " where  subject =" & ToSqLTextOLE(ans, "string"), Database.dcSchool, False)
                End If
            End If
        Else
            ans = ""

            Do
                If ans > "" Then MsgBox("Duplicated Subject", MsgBoxStyle.Exclamation, "Problem")
                ans = InputBox("Enter Name of New Subject", "Adding Subject")

            Loop Until FindRecords("Select * from Subjects where Subject=" & ToSqLTextOLE(ans, "String"), Database.dcSchool) = 0 Or ans = ""
            If ans > "" Then
                Dim dept As String
                ' On a D node the parent is the faculty; on a subject node the parent is the
                ' department and the grandparent is the faculty.
                If tvFaculties.SelectedNode.Name.StartsWith("D") Then
                    fac = LookUpInfo("Select facultyname from faculties where facultiesid =" & Mid(tvFaculties.SelectedNode.Parent.Name, 2), 0, 0, Database.dcSchool)
                    dept = LookUpInfo("Select Departmentname from departments where departmentsid =" & Mid(tvFaculties.SelectedNode.Name, 2), 0, 0, Database.dcSchool)
                Else
                    fac = LookUpInfo("Select facultyname from faculties where facultiesid =" & Mid(tvFaculties.SelectedNode.Parent.Parent.Name, 2), 0, 0, Database.dcSchool)

                    dept = LookUpInfo("Select Departmentname from departments where departmentsid =" & Mid(tvFaculties.SelectedNode.Parent.Name, 2), 0, 0, Database.dcSchool)
                End If

                ' The new subject gets priority 0 and academicsubject true, like the
                ' department-as-subject rows above.
                Database.ExecuteQuery("Insert into Subjects (Subject,faculty,department,priority,academicsubject) Values(" & ToSqLTextOLE(ans, "string") & "," & ToSqLTextOLE(fac, "string") & "," & ToSqLTextOLE(dept, "String") & ",0,true)", Database.dcSchool, False)
            End If
        End If
        ' The node held before the rebuild is set as the selection again after FillSubjects("N")
        ' runs.
        Dim OriginalTreeNode As TreeNode = tvFaculties.SelectedNode
        FillSubjects("N")
        tvFaculties.SelectedNode = OriginalTreeNode
    End Sub
End Class
