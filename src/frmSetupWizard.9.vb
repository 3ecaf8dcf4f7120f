' Builds the setup wizard's subject tree and subject grid from the school database, assigns lesson
' patterns to days, adds days and weeks, and generates AM/PM timetable dates for a term. Data is
' read with GetDatabaseTable, LookUpInfo and FindRecords against dcSchool, shown in TreeView and
' DataGridView controls, and written back with ExecuteQuery. FillSubjects needs tvFaculties to
' have a selected node, which its "N" pass sets by selecting the root. After days, weeks or terms
' change, the handlers refresh the displays with FillTimetableDates, LoadDayPatterns and
' LoadDayGrid, plus LoadTerms after term dates. Switching to the Staff or Students tab resets the
' shared TableName, CurrentTable and PrimaryKeys before the record list handler runs.
Partial Public Class frmSetupWizard
    Inherits SAForm

    ''' <summary>
    ''' With F = "N" the tree is rebuilt and then the grid is filled; any other value keeps the tree
    ''' and only refills the grid for the selected node. Node keys carry a type prefix ("F" +
    ''' FacultiesID, "D" + departmentsid, "S" + Subjectsid, "X…" for the root and unassigned group),
    ''' and the grid filter strips that first character with Mid(…, 2), so node "D12" filters on
    ''' departmentsid 12.
    ''' </summary>
    Private Sub FillSubjects(Optional F As Char = "N"c)
        Dim T As TreeView
        Dim CurrentNode As TreeNode

        Dim RNode, ANode, SNode As TreeNode
        Dim dtFaculty, dtDepartment, dtSubject As DataTable
        Dim fi, d, j As Integer
        Dim MWhere As String

        Dim dtSubjects As DataTable
        Dim SelectColumn As DataGridViewCheckBoxColumn

        Dim i As Integer

        If F = "N" Then
            T = tvFaculties
            T.Nodes.Clear()
            T.Nodes.Add("XSchool", "School")
            RNode = T.Nodes("XSchool")
            ' Only faculties flagged ishof appear, each labelled with its name followed by its
            ' headid in brackets.
            dtFaculty = GetDatabaseTable("Select distinct * from faculties  where ishof=true order by facultyname", dcSchool)
            If RNode IsNot Nothing Then
                For fi = 0 To dtFaculty.Rows.Count - 1
                    ANode = RNode.Nodes.Add("F" & dtFaculty.Rows(fi)("FacultiesID"), dtFaculty.Rows(fi)("FacultyName") & " (" & dtFaculty.Rows(fi)("headid") & ")")
                    If Not ANode Is Nothing Then
                        ' The inner join on subjects means a department is listed under a faculty
                        ' only when at least one subject names both that department and that
                        ' faculty.
                        dtDepartment = GetDatabaseTable("Select distinct Departments.* from departments inner join subjects on departments.departmentname = subjects.department where faculty = " & ToSqLTextOLE(dtFaculty.Rows(fi)("FacultyName"), "String") & " and  ishod=true order by departmentname", dcSchool)
                        For d = 0 To dtDepartment.Rows.Count - 1
                            SNode = ANode.Nodes.Add("D" & dtDepartment.Rows(d)("departmentsid"), dtDepartment.Rows(d)("DepartmentName") & " (" & dtDepartment.Rows(d)("headid") & ")")

                            If Not SNode Is Nothing Then
                                dtSubject = GetDatabaseTable("Select distinct Subjects.* from departments inner join subjects on departments.departmentname = subjects.department where department = " & ToSqLTextOLE(dtDepartment.Rows(d)("departmentname"), "String") & "  order by subject", dcSchool)
                                For j = 0 To dtSubject.Rows.Count - 1
                                    CurrentNode = SNode.Nodes.Add("S" & dtSubject.Rows(j)("Subjectsid"), dtSubject.Rows(j)("Subject"))
                                Next j
                            End If
                        Next d
                    End If
                Next fi
                ' Subjects with a blank or null department or faculty go under this group;
                ' appending '' turns a null into an empty string, so both cases match the = ''
                ' test.
                ANode = RNode.Nodes.Add("X", "Unassigned Subjects")
                dtSubject = GetDatabaseTable("Select distinct Subjects.* from  subjects where department & '' ='' or faculty & '' = '' order by subject", dcSchool)
                For j = 0 To dtSubject.Rows.Count - 1
                    CurrentNode = ANode.Nodes.Add("S" & dtSubject.Rows(j)("Subjectsid"), dtSubject.Rows(j)("Subject"))
                Next
            End If
            ' Selecting the root gives the grid pass below a node whose key starts with neither
            ' "F" nor "D", so its first load is unfiltered.
            RNode.Expand()
            T.SelectedNode = RNode
            T = Nothing
        End If


        ' The grid stays hidden while it is filled and is shown again only when the query returns
        ' at least one row, so an empty result leaves it hidden.
        With dgvSubjects
            .Visible = False
            .RowHeadersVisible = False
            ' Columns are created only on the first call; later calls just clear rows. The loops
            ' below rely on this column order and on column names matching subjects field names: 0
            ' Subject, 1–2 colour buttons, 3 Reports … 8 AcademicSubject, 9 Selected, 10 hidden
            ' SubjectsID.
            If .Columns.Count > 0 Then
                .Rows.Clear()
            Else
                .Columns.Clear()

                .Columns.Add("Subject", "Subjects")
                .Columns(0).Width = 180


                .Columns.Add(New DataGridViewButtonColumn With {.Name = "FontColour", .HeaderText = "Font Colour"})
                .Columns(1).Width = 50
                .Columns.Add(New DataGridViewButtonColumn With {.Name = "BackColour", .HeaderText = "Back Colour"})
                .Columns(2).Width = 50

                SelectColumn = New DataGridViewCheckBoxColumn
                SelectColumn.HeaderText = "Reports?"
                SelectColumn.Name = "Reports"
                SelectColumn.Width = "40"
                .Columns.Add(SelectColumn)


                SelectColumn = New DataGridViewCheckBoxColumn
                SelectColumn.HeaderText = "HTRs?"
                SelectColumn.Name = "HTRS"
                SelectColumn.Width = "40"
                .Columns.Add(SelectColumn)
                .Columns.Add("Code", "Code")
                .Columns(5).Width = 50
                .Columns.Add("KASubject", "KA Subject")
                .Columns(6).Width = 180
                .Columns.Add("Priority", "Priority")
                .Columns(7).Width = 50
                SelectColumn = New DataGridViewCheckBoxColumn
                SelectColumn.HeaderText = "Academic"
                SelectColumn.Name = "AcademicSubject"
                SelectColumn.Width = "60"
                .Columns.Add(SelectColumn)

                SelectColumn = New DataGridViewCheckBoxColumn
                SelectColumn.HeaderText = "Selected"
                SelectColumn.Name = "Selected"
                SelectColumn.Width = "60"
                .Columns.Add(SelectColumn)

                .Columns.Add("SubjectsID", "SubjectsID")
                .Columns(.Columns.Count - 1).Visible = False

            End If
            MWhere = ""

            ' Subject nodes, the root and the unassigned group leave MWhere empty, so they show
            ' every subject that passes the Academic filter.
            If tvFaculties.SelectedNode.Name.StartsWith("F") Then
                MWhere = "  faculty=" & ToSqLTextOLE(LookUpInfo("Select facultyname from faculties where facultiesID = " & Mid(tvFaculties.SelectedNode.Name, 2), 0, 0, dcSchool) & "", "String")
            ElseIf tvFaculties.SelectedNode.Name.StartsWith("D") Then
                MWhere = "  Department=" & ToSqLTextOLE(LookUpInfo("Select departmentname from departments where departmentsid = " & Mid(tvFaculties.SelectedNode.Name, 2), 0, 0, dcSchool) & "", "String")
            End If


            ' With chkTeachingSubjects ticked and a department node selected this gives "WHERE
            ' AcademicSubject=true and Department=…"; unticked with no node filter there is no
            ' WHERE at all. Rows are sorted by Subject when rbName is checked, otherwise by
            ' Priority.
            dtSubjects = GetDatabaseTable("Select * from subjects " & _
                                          IIf(chkTeachingSubjects.Checked, " WHERE AcademicSubject=true " & _
                                                                           IIf(MWhere > "", " and " + MWhere, ""), _
                                                                           IIf(MWhere > "", " Where " + MWhere, "")) & _
                                          " order by " & IIf(rbName.Checked, " Subject", " Priority"), dcSchool)
            If dtSubjects.Rows.Count > 0 Then
                For i = 0 To dtSubjects.Rows.Count - 1
                    dgvSubjects.Rows.Add()
                    With dgvSubjects.Rows(i)
                        .Cells(0).Value = dtSubjects.Rows(i)("Subject") & ""
                        ' Colours are stored as ARGB integers; a zero or blank value falls back to
                        ' the default control colours for the subject cell.
                        If Val(dtSubjects.Rows(i)("BackColour") & "") <> 0 Then
                            .Cells(0).Style.BackColor = Color.FromArgb(dtSubjects.Rows(i)("BackColour"))
                        Else
                            .Cells(0).Style.BackColor = Control.DefaultBackColor
                        End If
                        If Val(dtSubjects.Rows(i)("FontColour") & "") <> 0 Then
                            .Cells(0).Style.ForeColor = Color.FromArgb(dtSubjects.Rows(i)("fontColour"))
                        Else
                            .Cells(0).Style.ForeColor = Control.DefaultForeColor
                        End If

                        ' The two button cells act as swatches of the stored font and back
                        ' colours, shown black when the value is zero or blank.
                        For j = 1 To 2
                            .Cells(j).Style.BackColor = IIf(Val(dtSubjects.Rows(i)(dgvSubjects.Columns(j).Name) & "") = 0, Color.Black, Color.FromArgb(Val(dtSubjects.Rows(i)(dgvSubjects.Columns(j).Name) & "")))
                        Next

                        ' With 11 columns this copies columns 3 to 8 by name, so the Selected
                        ' column (9) is not loaded from the table and starts unticked.
                        For j = 3 To dgvSubjects.Columns.Count - 3
                            .Cells(j).Value = dtSubjects.Rows(i)(dgvSubjects.Columns(j).Name) & ""
                        Next j


                        ' The hidden last column keeps the SubjectsID for the row.
                        .Cells(dgvSubjects.Columns.Count - 1).Value = dtSubjects.Rows(i)(dgvSubjects.Columns(dgvSubjects.Columns.Count - 1).Name) & ""
                    End With
                Next

                ' Places the current cell on the first row's Selected column.
                dgvSubjects.CurrentCell = dgvSubjects.Rows(0).Cells(dgvSubjects.Columns.Count - 2)
                dgvSubjects.Visible = True
            End If

        End With
    End Sub

    ''' <summary>
    ''' The tab caption doubles as the table name, and its key becomes caption + "ID", so the Staff
    ''' tab gives "StaffID". The staff list handler is reused for both tabs, with the matching
    ''' checked list box passed as sender.
    ''' </summary>
    Private Sub tabWizard_Selected(sender As Object, e As TabControlEventArgs) Handles tabWizard.Selected
        If tabWizard.SelectedTab Is tbStaff Or tabWizard.SelectedTab Is tbStudents Then
            TableName = tabWizard.SelectedTab.Text
            CurrentTable = TableName
            PrimaryKeys.Clear()
            PrimaryKeys.Add(TableName & "ID")
            If TableName = "Staff" Then
                Call clbStaffRecords_SelectedIndexChanged(clbStaffRecords, e)
            Else
                Call clbStaffRecords_SelectedIndexChanged(clbStudentRecords, e)
            End If

        End If
    End Sub

    ''' <summary>
    ''' Columns from index 3 onward each stand for a lesson pattern, the column Name holding its ID.
    ''' A click acts like a radio button: the other pattern cells are cleared and left editable, and
    ''' the clicked one is locked read-only so it cannot be unticked. The update then stores that
    ''' column name as the day's lessonpatternid.
    ''' </summary>
    Private Sub dgvDays_CellContentClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvDays.CellContentClick
        Dim i As Integer

        If e.RowIndex >= 0 Then
            If e.ColumnIndex >= 3 Then
                With dgvDays
                    For i = 3 To dgvDays.ColumnCount - 1
                        If i <> e.ColumnIndex Then
                            .Rows(e.RowIndex).Cells(i).Value = False
                            .Rows(e.RowIndex).Cells(i).ReadOnly = False
                        Else
                            .Rows(e.RowIndex).Cells(i).ReadOnly = True
                        End If
                    Next
                    Call ExecuteQuery("Update days set lessonpatternid = " & .Columns(e.ColumnIndex).Name & " where dayid = " & .Rows(e.RowIndex).Cells("DayID").Value & "", dcSchool, False)
                End With
            End If
        End If
    End Sub

    ''' <summary>
    ''' Copies the days row with the clicked row's DaysID into the day text boxes; it assumes the
    ''' query returns a row, does nothing when the cell is empty, and returns True in every case.
    ''' </summary>
    Private Function FillDayData(e As System.Windows.Forms.DataGridViewCellEventArgs) As Boolean
        Dim ds As DataTable

        With dgvDays
            If .Rows(e.RowIndex).Cells("DaysID").Value IsNot Nothing Then
                ds = GetDatabaseTable("Select * from days where daysID= " & .Rows(e.RowIndex).Cells("DaysID").Value, dcSchool)
                txtDayID.Text = ds.Rows(0).Item("DayID")
                txtDay.Text = ds.Rows(0).Item("Day")
                txtWeek.Text = ds.Rows(0).Item("Week")
                txtDayNumber.Text = ds.Rows(0).Item("DayNumber")
            End If
        End With
        Return True
    End Function

    Private Sub butDayAdd_Click(sender As Object, e As EventArgs) Handles butDayAdd.Click
        Dim day As New dlgChange
        Dim qs As New List(Of QuestionStructure)
        Dim n As Integer
        Dim dayPos As Integer
        Dim weekcount As Integer
        Dim DayOrder As Integer
        Dim ls As New List(Of String)
        Dim dr As DialogResult

        ' The record counts plus one give defaults: with 10 days stored the new day is offered
        ' position 11, and a newly created week gets the next Weekorder.
        n = FindRecords("Select * from days", dcSchool) + 1
        weekcount = FindRecords("Select * from weeks", dcSchool) + 1
        day.lblInstructions.Text = "Choose a day. week and its day position and position in the timetable"
        day.Text = "Create New Day"

        ls.AddRange({"Monday", "Tuesday", "Wednesday", "Thursday", "Friday", "Saturday", "Sunday"})
        qs.Add(New QuestionStructure With {.InitialValue = "Monday", .FinalValue = "", .QuestionLabel = "Day of the day", .Type = "L"c, .OptionList = ls})
        qs.Add(New QuestionStructure With {.InitialValue = n, .FinalValue = n, .QuestionLabel = "Position in timetable (1= first day of timetable etc)", .Type = "T"c})
        qs.Add(New QuestionStructure With {.InitialValue = "", .FinalValue = "", .QuestionLabel = "Week", .Type = "T"c})
        day.CreateSections(qs)

        ' The timetable position is shown but locked, so the new day always takes the next
        ' position.
        day.q(1).TextBox1.Enabled = False
        dr = day.ShowDialog()

        ' The rest runs only when the day question has a final value.
        If day.q(0).FinalValue > "" Then

            ' A week code typed for the first time is added to weeks before the day refers to it.
            If FindRecords("Select * from weeks where Weekcode = " & ToSqLTextOLE(day.q(2).FinalValue, "String"), dcSchool) = 0 Then
                Call ExecuteQuery("Insert into weeks (Weekcode,backcolour,fontcolour,Weekorder) Values(" & ToSqLTextOLE(day.q(2).FinalValue, "String") & ",1,0," & weekcount & ") ", dcSchool, False)

            End If
            ' DayNumber follows the list order, so Monday gives 1 and Sunday gives 7.
            DayOrder = day.q(0).ComboBox1.SelectedIndex + 1
            ' The lesson pattern comes from the plist entry at the lstDays selection, and is 1
            ' when plist is absent or nothing is selected.
            If plist IsNot Nothing And lstDays.SelectedIndex >= 0 Then
                dayPos = plist.Item(lstDays.SelectedIndex)
            Else
                dayPos = 1
            End If
            Call ExecuteQuery("Insert into Days (DAYID,Week,DayNumber,[Day],LessonPatternID) values(" _
                              & ToSqLTextOLE(day.q(1).FinalValue, "Integer") & "," _
                              & ToSqLTextOLE(day.q(2).FinalValue, "String") & "," _
                              & ToSqLTextOLE(DayOrder, "Integer") & "," _
                              & ToSqLTextOLE(day.q(0).FinalValue, "String") & "," _
                              & ToSqLTextOLE(dayPos, "Integer") _
                              & ")", dcSchool, False)
            FillTimetableDates()
            LoadDayPatterns()
            LoadDayGrid()
        End If

    End Sub

    Private Sub butAddTermDays_Click(sender As Object, e As EventArgs) Handles butAddTermDays.Click
        Dim d As Date
        Dim w As String
        Dim wd As Integer
        Dim WeekNo As Integer
        Dim Session As String
        Dim DayID As Integer
        Dim IsNewDays As Boolean

        ' IsNewDays is True only when no timetable dates exist in the inclusive From–To range.
        IsNewDays = FindRecords("Select * from Timetabledates where Schooldate>=" & ToSqLTextOLE(dtpFrom.Value, "Date") & " AND Schooldate<=" & ToSqLTextOLE(dtpTo.Value, "Date"), dcSchool) = 0

        If IsNewDays OrElse MsgBox("Date range selected overlaps with existing term dates. Existing dates will be retained and new dates added. Do you wish to continue?", _
                                      MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Date Range Warning") = MsgBoxResult.Yes Then

            WeekNo = cmbStartWeek.FindStringExact(cmbStartWeek.Text)
            w = ""
            d = dtpFrom.Value
            ' Walks every date from From to To inclusive, adding an AM and a PM slot for each date
            ' that does not already have one.
            Do Until d > dtpTo.Value
                For Each Session In {"AM", "PM"}
                    If FindRecords("Select * from Timetabledates where schooldate = " & ToSqLTextOLE(d, "Date") & " AND sessions = '" & Session & "' ", dcSchool) = 0 Then
                        ' wd holds the previous weekday number (Monday = 1) and starts at 0. When
                        ' the number falls, such as Friday 5 to Monday 1, a new week has begun, so
                        ' WeekNo moves to the next cmbStartWeek item and wraps to 0 after the
                        ' last. With weeks A and B starting at A, the second week maps to B and
                        ' the third back to A.
                        If Weekday(d, FirstDayOfWeek.Monday) < wd Then
                            WeekNo += 1
                            If WeekNo > cmbStartWeek.Items.Count - 1 Then
                                WeekNo = 0
                            End If
                        End If
                        wd = Weekday(d, FirstDayOfWeek.Monday)

                        w = WeekdayName(wd, False, FirstDayOfWeek.Monday)
                        ' A slot is written only when a days row matches both the weekday name and
                        ' the current week code; otherwise DayID is 0 and the slot is skipped.
                        DayID = Val(LookUpInfo("Select dayid from days where day=" & ToSqLTextOLE(w.ToString(), "String") & " and week = " & ToSqLTextOLE(cmbStartWeek.Items(WeekNo), "String"), 0, 0, dcSchool) & "")
                        If DayID > 0 Then
                            Call ExecuteQuery("Insert into TimetableDates (SchoolDate,Sessions,DayID) Values (" & ToSqLTextOLE(d, "Date") & "," & ToSqLTextOLE(Session, "String") & "," & DayID & ")", dcSchool, False)
                        End If
                    End If
                Next

                d = DateAdd(DateInterval.Day, 1, d)

            Loop

        End If

        ' A term record is added only for a range that had no existing dates and is not the
        ' "[Extra Date Range]" entry; the displays are refreshed either way.
        If cmbTerm.Text <> "[Extra Date Range]" And IsNewDays Then
            Call ExecuteQuery("Insert into Terms (StartDate,FinishDate,StartWeek,Term) VALUES (" & ToSqLTextOLE(dtpFrom.Value, "Date") & "," & ToSqLTextOLE(dtpTo.Value, "Date") & "," & ToSqLTextOLE(cmbStartWeek.Text, "String") & "," & ToSqLTextOLE(cmbTerm.Text, "String") & ")", dcSchool, False)
        End If
        FillTimetableDates()
        LoadDayPatterns()
        LoadDayGrid()
        LoadTerms()
    End Sub

    ''' <summary>
    ''' Leaving the start week box passes its typed text to CreateWeek.
    ''' </summary>
    Private Sub cmbStartWeek_Validated(sender As Object, e As EventArgs) Handles cmbStartWeek.Validated
        CreateWeek(cmbStartWeek.Text)
    End Sub

End Class
