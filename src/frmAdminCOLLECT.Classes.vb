Imports System.Data.OleDb

Partial Public Class frmAdminCOLLECT

    ''' <summary>Adds the class typed in the boxes beside the grid.</summary>
    Private Sub butClassAdd_Click(sender As Object, e As EventArgs) Handles butClassAdd.Click
        If Trim(txtClass.Text) = "" Then Exit Sub
        ExecuteQueryWith("Insert into COLLECTClasses (CLSSCODE, Teachers, NonTeachers, YearGroup, HomePupils, GuestPupils) values (?, ?, ?, ?, ?, ?)", dcSchool, False,
                   Trim(txtClass.Text), CInt(Val(txtTeachers.Text)), CInt(Val(txtSupport.Text)), Trim(txtYeargroup.Text), CInt(Val(txtHomePupils.Text)), CInt(Val(txtGuestPupils.Text)))
        FillClasses()
    End Sub

    ''' <summary>
    ''' Adds each class timetabled in the sample day and period (COLLECT DayNumber, lessonNumber) that the grid
    ''' lacks: one teacher, its current pupils as home pupils, their year (M when mixed).
    ''' </summary>
    Private Sub butAddClasses_Click(sender As Object, e As EventArgs) Handles butAddClasses.Click
        Dim dt As DataTable = GetDatabaseTable("Select distinct Timetable.CLSSCODE from Timetable, COLLECT where Timetable.[DAY] = COLLECT.DayNumber and Timetable.PERIOD = COLLECT.lessonNumber and Timetable.CLSSCODE not in (Select CLSSCODE from COLLECTClasses) order by Timetable.CLSSCODE", dcSchool)
        For Each r As DataRow In dt.Rows
            Dim years As DataTable = GetDatabaseTable("Select NCyearActual, count(*) from students inner join reps on students.studcode = reps.studcode where currentstudent = true and reps.clsscode = " & ToSqLTextOLE(r(0), "String") & " group by NCyearActual", dcSchool)
            Dim pupils As Integer = years.Rows.Cast(Of DataRow).Sum(Function(y) CInt(y(1)))
            ExecuteQueryWith("Insert into COLLECTClasses (CLSSCODE, Teachers, NonTeachers, YearGroup, HomePupils, GuestPupils) values (?, 1, 0, ?, ?, 0)", dcSchool, False,
                       r(0), If(years.Rows.Count = 1, years.Rows(0)(0) & "", "M"), pupils)
        Next
        FillClasses()
    End Sub

    ''' <summary>Saves an edited cell to its COLLECTClasses column (column 0 is the hidden id); Mono validates before it commits the value, hence CellValueChanged too.</summary>
    Private Sub grdClasses_CellValidated(sender As Object, e As DataGridViewCellEventArgs) Handles grdClasses.CellValidated, grdClasses.CellValueChanged
        If e.RowIndex < 0 OrElse e.ColumnIndex < 1 OrElse e.RowIndex >= grdClasses.Rows.Count Then Exit Sub
        Dim r As DataGridViewRow = grdClasses.Rows(e.RowIndex)
        ExecuteQueryWith("Update COLLECTClasses set [" & grdClasses.Columns(e.ColumnIndex).DataPropertyName & "] = ? where COLLECTClassesID = ?", dcSchool, False, r.Cells(e.ColumnIndex).Value, r.Cells(0).Value)
    End Sub

    ''' <summary>Selects the clicked class (for Delete) and shows it in the entry boxes.</summary>
    Private Sub grdClasses_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles grdClasses.CellContentClick
        If e.RowIndex < 0 Then Exit Sub
        grdClasses.Rows(e.RowIndex).Selected = True
        Dim c As DataGridViewCellCollection = grdClasses.Rows(e.RowIndex).Cells
        txtClass.Text = c(1).Value & ""
        txtTeachers.Text = c(2).Value & ""
        txtSupport.Text = c(3).Value & ""
        txtYeargroup.Text = c(4).Value & ""
        txtHomePupils.Text = c(5).Value & ""
        txtGuestPupils.Text = c(6).Value & ""
    End Sub

    ''' <summary>
    ''' Totals the classes grid into the totals boxes, the pupil reconciliation (the pupils not in class must
    ''' match those accounted for above it) and gives the return's counts in lblProgress.
    ''' </summary>
    Private Sub butSummary_Click(sender As Object, e As EventArgs) Handles butSummary.Click
        TeachersinClass = 0 : SupportStaffInClass = 0 : PupilsInClass = 0 : GuestPupilsInClass = 0
        For Each r As DataGridViewRow In grdClasses.Rows
            TeachersinClass += Val(r.Cells(2).Value & "")
            SupportStaffInClass += Val(r.Cells(3).Value & "")
            PupilsInClass += Val(r.Cells(5).Value & "")
            GuestPupilsInClass += Val(r.Cells(6).Value & "")
        Next
        TextBox12.Text = TeachersinClass
        TextBox13.Text = SupportStaffInClass
        TextBox14.Text = PupilsInClass
        TextBox15.Text = GuestPupilsInClass
        PupilsOnRoll = LookUpInfo("Select count(*) from students where currentstudent = true and entrydate <= " & ToSqLTextOLE(dtpRefDate.Value, "Date"), 0, 0, dcSchool)
        exclusionscount = LookUpInfo("Select count(*) from Exclusions inner join students on Exclusions.studcode = students.studcode where currentstudent = true and Exclusions.StartDate >= " & ToSqLTextOLE(dtpExFrom.Value, "Date") & " and Exclusions.StartDate <= " & ToSqLTextOLE(dtpExTo.Value, "Date"), 0, 0, dcSchool)
        txtStudentTotal.Text = Val(txtStudentPT.Text) + Val(txtStudentPS.Text) + Val(txtStudentOtherSchool.Text) + Val(TextBox31.Text) + Val(txtStudentFECollege.Text)
        TextBox35.Text = PupilsOnRoll - PupilsInClass
        lblProgress.Text = PupilsOnRoll & " pupils on roll, " & grdClasses.Rows.Count & " classes, " & exclusionscount & " exclusions"
    End Sub

End Class
