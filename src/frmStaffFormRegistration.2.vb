' Shows attendance for one registration group on one school date. Load fills the group list and
' the absence-code grid, caches the code list, sets the display code and picks the first
' timetabled date on or after the menu calendar's date. Each activation preselects the staff
' member's own group, re-reads that date, labels it with its week and reloads attendance only if
' the date moved. Changing the group refills the attendance grid with FillAttend and replays cell
' entry for the current cell.
Imports System.Data.SqlClient
Partial Public Class frmStaffFormRegistration
    Inherits EvbeTo.SAForm


    Public Sub frmStaffFormRegistration_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Dim TempDate As Date

        If lstRegGroups.Items.Count > 0 Then
            Dim RegGp As String = LookUpInfo("Select reggroup from registrationgroup where stffcode = " & ToSqLTextOLE(stffcode, "String"), 0, 0, dcSchool) & ""

            ' Falls back to the first group when the staff member has no group or it is not in the
            ' list.
            If RegGp > "" And lstRegGroups.Items.Contains(RegGp) Then
                lstRegGroups.Text = RegGp
            Else
                lstRegGroups.Text = CStr(lstRegGroups.Items(0))
            End If
        End If

        TempDate = CurDate
        ' Ordering by SchoolDate makes a non-school day on the calendar resolve to the next school
        ' date.
        CurDate = LookUpInfo("SELECT TimetableDatesID, SchoolDate, Sessions, DAYID FROM TimetableDates  WHERE SchoolDate >= " & ToSqLTextOLE(frmMenu.calDate.Value, "Date") & " ORDER BY SchoolDate", 1, 0, dcSchool)
        lblDate.Text = Format(CurDate, "dddd d MMMM yyyy") & vbCrLf & "(Week " & LookUpInfo("SELECT Days.DAY, Days.Week, Days.DayNumber FROM TimetableDates INNER JOIN Days ON TimetableDates.DAYID = Days.DAYID where timetabledates.schooldate = " & ToSqLTextOLE(CurDate, "Date"), 1, 0, dcSchool) & ")"

        ' The date is compared with its earlier value so the grid is reloaded only when the
        ' calendar date has moved.
        If TempDate <> CurDate Then
            lstRegGroups_SelectedIndexChanged(sender, e)
        End If

        Me.Show()
    End Sub


    Private Sub StaffFormRegistration_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FillListControl(lstRegGroups, "Select RegGroup from RegistrationGroup order by " & SQLVal("RegGroup") & " , RegGroup", dcSchool)

        FillTable(dgvCodes, "Select Code,Description,Reason from AbsenceReasonsList order by displayorder", dcSchool)

        scAttend.Panel2Collapsed = True

        dgvCodes.Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        dgvCodes.Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.ColumnHeader
        dgvCodes.Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill

        Regcodes = GetDatabaseTable("Select code from AbsenceReasonsList order by Displayorder", dcSchool)

        ' This code is what each refill passes to FillAttend.
        displaycode = "d"
        CurDate = LookUpInfo("SELECT TimetableDatesID, SchoolDate, Sessions, DAYID FROM TimetableDates  WHERE SchoolDate >= " & ToSqLTextOLE(frmMenu.calDate.Value, "Date") & " ORDER BY SchoolDate", 1, 0, dcSchool)


    End Sub

    Public Sub lstRegGroups_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstRegGroups.SelectedIndexChanged
        FreezeControl(dgvAttend)
        FillAttend(displaycode)
        UnFreezeControl(dgvAttend)

        If dgvAttend.CurrentRow IsNot Nothing Then
            ' Re-raising cell entry after the refill lets the current cell's handler run again
            ' against the new rows.
            If dgvAttend.CurrentRow.Index >= 0 Then
                dgvAttend_CellEnter(sender, New System.Windows.Forms.DataGridViewCellEventArgs(dgvAttend.CurrentCell.ColumnIndex, dgvAttend.CurrentCell.RowIndex))
                dgvAttend.Focus()
            End If
        End If
    End Sub

End Class
