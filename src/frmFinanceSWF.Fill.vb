Imports System.Data.OleDb

''' <summary>
''' Opens the finance database (the file CurrentSchool.AdminDatabase names, beside the program
''' when no folder is given), joins the screen's handlers to their controls and fills the header,
''' the staff list and the grids.
''' </summary>
Partial Public Class frmFinanceSWF

    ''' <summary>
    ''' Because the handlers are attached here rather than through Handles, none is attached when
    ''' the database can't be opened and the load stops early.
    ''' </summary>
    Private Sub frmFinanceSWF_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Appending an empty string turns a null AdminDatabase into a blank name.
        Dim f As String = LookUpInfo("Select AdminDatabase from CurrentSchool", 0, 0, dcSchool) & ""
        ' A bare or relative name is taken from the program's folder; for example, Finance.accdb
        ' becomes that file under Application.StartupPath.
        If f > "" AndAlso Not IO.Path.IsPathRooted(f) Then f = IO.Path.Combine(Application.StartupPath, f)
        ' A blank setting or a missing file stops the load before any connection is made.
        If f = "" OrElse Not IO.File.Exists(f) Then
            MsgBox("The finance database " & f & " can't be found. Choose it in Setup Basics.")
            CloseFlag = True
            Exit Sub
        End If
        ' The path is wrapped in double quotes so a folder name with spaces or semicolons stays
        ' one Data Source value.
        dcFinance = New OleDbConnection(" Provider=Microsoft.ACE.OLEDB.12.0;Data Source=""" & f & """")
        ' The connection stays open for the form's life and is closed in frmFinanceSWF_FormClosed.
        dcFinance.Open()

        AddHandler butCOLLECT.Click, AddressOf butCOLLECT_Click
        ' The three staff filters share one handler.
        For Each c As CheckBox In New CheckBox() {chkEmployees, chkTeachers, chkSupport}
            AddHandler c.CheckedChanged, AddressOf chkEmployees_CheckedChanged
        Next
        AddHandler lstStaff.SelectedIndexChanged, AddressOf lstStaff_SelectedIndexChanged
        ' Mono's ListBox throws when an item is selected while it shows no whole row (in a window
        ' smaller than the form), and then on every refill; the list keeps one row.
        lstStaff.MinimumSize = New Size(0, lstStaff.ItemHeight + 4)
        AddHandler dgvAbsence.CancelRowEdit, AddressOf dgvAbsence_CancelRowEdit
        AddHandler dgvAbsence.DataError, AddressOf dgvAbsence_DataError
        AddHandler dgvAbsence.NewRowNeeded, AddressOf dgvAbsence_NewRowNeeded
        AddHandler butExtraPaymentAdd.Click, AddressOf butExtraPaymentAdd_Click
        AddHandler butAbsenceAdd.Click, AddressOf butAbsenceAdd_Click
        AddHandler butRoleAdd.Click, AddressOf butRoleAdd_Click
        AddHandler butQualificationAdd.Click, AddressOf butQualificationAdd_Click
        AddHandler txtTeacherNo.TextChanged, AddressOf txtTeacherNo_TextChanged
        For Each t As TextBox In New TextBox() {txtTeacherNo, txtNINumber, txtSurname, txtForename, txtMiddlenames, txtFsurname, txtPsurname, txtGender, txtDOB,
                                                txtEthnicity, txtDisability, txtHLTAStatus, txtQTSRoute, txtAbsencesOnDay, txtContract, txtContractStartDate,
                                                txtContractEndDate, txtPost, txtDailyRate, txtDestination, txtOrigin, txtLASchoolLevel, txtStaffEstab, txtHoursPerWeek,
                                                txtFTEHours, txtFTE, txtWeeksPerYear, txtScale, txtRegionSpine, txtSpinePoint, txtPayFramework, txtPayRangeMaximum,
                                                txtPayRangeMinimum, txtPayReviewDate, txtStartDate, txtLeavingDate}
            ' Only boxes given a Tag are saved on Validated; a box without a Tag gets no handler.
            If t.Tag & "" > "" Then AddHandler t.Validated, AddressOf txtTeacherNo_Validated
        Next
        AddHandler txtTotalPay.Validated, AddressOf txtTotalPay_Validated
        AddHandler butAbsenceRemove.Click, AddressOf butAbsenceRemove_Click
        AddHandler butRoleRemove.Click, AddressOf butRoleRemove_Click
        AddHandler butQualificationRemove.Click, AddressOf butQualificationRemove_Click
        AddHandler butExtraPaymentRemove.Click, AddressOf butExtraPaymentRemove_Click
        AddHandler chkExtraPaymentLock.CheckedChanged, AddressOf chkExtraPaymentLock_CheckedChanged
        AddHandler chkAbsenceLock.CheckedChanged, AddressOf chkAbsenceLock_CheckedChanged
        AddHandler chkRoleLock.CheckedChanged, AddressOf chkRoleLock_CheckedChanged
        AddHandler chkQualificationLock.CheckedChanged, AddressOf chkQualificationLock_CheckedChanged
        AddHandler dgvRoles.CellContentClick, AddressOf dgvRoles_CellContentClick
        AddHandler chkLockVacancy.CheckedChanged, AddressOf chkLockVacancy_CheckedChanged
        AddHandler chkLockSupport.CheckedChanged, AddressOf chkLockSupport_CheckedChanged
        AddHandler butAddVacancy.Click, AddressOf butAddVacancy_Click
        AddHandler butAddSupport.Click, AddressOf butAddSupport_Click
        AddHandler butRemoveVacancy.Click, AddressOf butRemoveVacancy_Click
        AddHandler butRemoveSupport.Click, AddressOf butRemoveSupport_Click
        ' The grids' CellValidated handlers save an edited cell, so they run when an edit ends: Mono raises
        ' CellValidated before the edited value is committed (and for no edit at all elsewhere), CellEndEdit after it.
        AddHandler dgvAbsence.CellEndEdit, AddressOf dgvAbsence_CellValidated
        AddHandler dgvQualifications.CellEndEdit, AddressOf dgvQualifications_CellValidated
        AddHandler dgvRoles.CellEndEdit, AddressOf dgvRoles_CellValidated
        AddHandler dgvExtraPayments.CellEndEdit, AddressOf dgvExtraPayments_CellValidated
        AddHandler dgvVacancies.CellEndEdit, AddressOf dgvVacancies_CellValidated
        AddHandler dgvSupport.CellEndEdit, AddressOf dgvSupport_CellValidated
        AddHandler txtOccQTS.TextChanged, AddressOf txtOccQTS_TextChanged
        AddHandler txtPayReviewDate.TextChanged, AddressOf txtPayReviewDate_TextChanged
        ' The three occupancy boxes share one Validated handler.
        For Each c As Control In New Control() {txtOccQTS, txtOccUnq, txtOccUnk}
            AddHandler c.Validated, AddressOf txtOccQTS_Validated
        Next
        ' Every header control, including both date pickers, shares txtYear_Validated.
        For Each c As Control In New Control() {txtLA, txtEstab, txtMessageNo, txtYear, txtMessageName, dtpRefDate, dtpMessageDateTime}
            AddHandler c.Validated, AddressOf txtYear_Validated
        Next

        ' The header: the Plasc row, with the school's own LA and number where it has none yet.
        Dim h As DataTable = GetDatabaseTable("Select * from Plasc", dcFinance)
        ' s comes from the school database, dcSchool, not the finance one.
        Dim s As DataTable = GetDatabaseTable("Select LEA, SchoolNumber from CurrentSchool", dcSchool)
        ' With no Plasc row, the header keeps the designer's values and the school's LEA and
        ' number are not used.
        If h IsNot Nothing AndAlso h.Rows.Count > 0 Then
            For Each t As TextBox In New TextBox() {txtLA, txtEstab, txtMessageNo, txtYear, txtMessageName}
                ' Each header box's Tag names its Plasc column; a null field leaves the box as it
                ' was.
                If Not IsDBNull(h.Rows(0)(t.Tag)) Then t.Text = h.Rows(0)(t.Tag) & ""
            Next
            If IsDBNull(h.Rows(0)("LEA")) And s.Rows.Count > 0 Then txtLA.Text = s.Rows(0)("LEA") & ""
            If IsDBNull(h.Rows(0)("Estab")) And s.Rows.Count > 0 Then txtEstab.Text = s.Rows(0)("SchoolNumber") & ""
            ' A year left null in Plasc shows the current calendar year.
            If IsDBNull(h.Rows(0)("Year")) Then txtYear.Text = Today.Year
            For Each d As DateTimePicker In New DateTimePicker() {dtpRefDate, dtpMessageDateTime}
                ' A null date leaves that picker at its current value.
                If Not IsDBNull(h.Rows(0)(d.Tag)) Then d.Value = h.Rows(0)(d.Tag)
            Next
            For Each t As TextBox In New TextBox() {txtOccQTS, txtOccUnq, txtOccUnk}
                ' These boxes read the Plasc column named by their Tag minus its last two
                ' characters; for example, a Tag of eight characters uses its first six. A null
                ' field shows as blank.
                t.Text = h.Rows(0)(Mid(t.Tag, 1, t.Tag.ToString.Length - 2)) & ""
            Next
        End If

        ' These handlers were attached after the designer set the checkboxes, so CheckedChanged
        ' never reached them; each one runs once here to apply the starting state.
        chkExtraPaymentLock_CheckedChanged(sender, e)
        chkAbsenceLock_CheckedChanged(sender, e)
        chkRoleLock_CheckedChanged(sender, e)
        chkQualificationLock_CheckedChanged(sender, e)
        chkLockVacancy_CheckedChanged(sender, e)
        chkLockSupport_CheckedChanged(sender, e)
        ' The vacancy and support queries don't depend on the selected person, so these grids are
        ' filled once here.
        FillVacancies()
        FillSupport()
        chkEmployees_CheckedChanged(chkEmployees, e)
        ' When the staff list stays empty, the detail grids are still filled; the Null key from
        ' FillStaffExtraDetails gives them columns but no rows.
        If lstStaff.Items.Count = 0 Then FillStaffExtraDetails()
    End Sub

    Private Sub frmFinanceSWF_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        If dcFinance IsNot Nothing Then dcFinance.Close()
    End Sub

    ''' <summary>
    ''' The selected person's absences, roles, qualifications, extra payments and curriculum. Each
    ''' grid's first column is the row's key, which the grids' CellValidated handlers update by.
    ''' </summary>
    Private Sub FillStaffExtraDetails()
        ' The selected person's key comes from lStaff at the list's index and goes into each query
        ' unquoted; with nothing selected the text Null is used instead, and "= Null" matches no
        ' rows.
        Dim n As String = If(lstStaff.SelectedIndex < 0, "Null", CStr(lStaff(Math.Max(lstStaff.SelectedIndex, 0))))
        ' The hidden count hides the row key here; in the next three grids it hides both the key
        ' and StaffNumber.
        ShowTable(dgvAbsence, "Select AbsenceRecordID, [Date], [End Date], [No of days], Reason from [Absence Record] where [Employee No] = " & n & " order by [Date], AbsenceRecordID", 1)
        ShowTable(dgvRoles, "Select RoleID, StaffNumber, RoleIdentifier, HoursPerWeek from Roles where StaffNumber = " & n & " order by RoleID", 2)
        ShowTable(dgvQualifications, "Select QualificationsID, StaffNumber, Qualcode, ClassofDegree, Subject1, Subject2 from Qualifications where StaffNumber = " & n & " order by QualificationsID", 2)
        ShowTable(dgvExtraPayments, "Select ExtraID, StaffNumber, PaymentType, PaymentAmount from ExtraPayment where StaffNumber = " & n & " order by ExtraID", 2)
        ShowTable(dgvCurriculum, "Select Subject, YearGroup, Hours from Curriculum where EmployeeNo = " & n & " order by Subject, YearGroup", 0)
        ' The curriculum grid hides no columns and takes no edits.
        dgvCurriculum.ReadOnly = True
    End Sub

    Private Sub FillVacancies()
        ShowTable(dgvVacancies, "Select VacancyID, Post, Subject, Tenure, TemporarilyFilled, Advertised from Vacancies order by VacancyID", 1)
    End Sub

    Private Sub FillSupport()
        ShowTable(dgvSupport, "Select SupportID, Category, HeadCount from Support order by SupportID", 1)
    End Sub

    ''' <summary>
    ''' Shows the query's rows in g with its first hidden columns (keys) out of sight.
    ''' </summary>
    Private Sub ShowTable(ByVal g As DataGridView, ByVal sql As String, ByVal hidden As Integer)
        ' Binding the table makes the grid generate its columns, which the loop below then hides.
        g.DataSource = GetDatabaseTable(sql, dcFinance)
        ' Math.Min keeps the loop within the columns that exist, so a query with fewer columns
        ' than hidden, or no table at all, hides only what is there.
        For i As Integer = 0 To Math.Min(hidden, g.Columns.Count) - 1
            g.Columns(i).Visible = False
        Next
    End Sub
End Class
