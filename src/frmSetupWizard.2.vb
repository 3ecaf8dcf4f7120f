' Fills the setup wizard from the CurrentSchool table and the other school tables whenever the
' form is activated, and gives the action buttons their icons on load. The school details are read
' only on the first activation, tracked by blnSchoolShown. After that, each activation rebuilds
' the maps, genders, staff, students, timetable, subjects, houses, weeks, day patterns, terms,
' statistics and reviews. LoadedFlag is set only after that refill has finished.
Partial Public Class frmSetupWizard
    Inherits SAForm

    Private blnSchoolShown As Boolean

    ''' <summary>
    ''' This runs on every activation, not just the first, so all lists are refilled from the
    ''' database each time the form regains focus. The school fields are filled only on the first.
    ''' </summary>
    Private Sub frmSetupWizard_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Activated
        Dim thisSchool As DataTable, strYear As String
        thisSchool = GetDatabaseTable("Select * FROM CurrentSchool", dcSchool)
        ' Without this flag, later activations would overwrite the school fields the user may have
        ' edited since the first fill.
        If Not blnSchoolShown Then
        blnSchoolShown = True
        If thisSchool.Rows.Count = 0 Then
            MsgBox("New school. Please supply all relevant information")
            ' With no saved school, the independent option limits the authority list to the single
            ' "Independent" entry. Otherwise the first listed authority is preselected, which
            ' needs cmbLA to hold at least one item.
            If optPrivate.Checked Then
                cmbLA.Items.Clear()
                cmbLA.Items.Add("Independent")
                cmbLA.Text = "Independent"
            Else
                cmbLA.Text = CStr(cmbLA.Items(0))
            End If
        Else
            cmbLA.Text = IIf(thisSchool.Rows(0)("LEA") = 999, "Independent", thisSchool.Rows(0)("LEA"))
            cmbSchool.Text = IIf(thisSchool.Rows(0)("schoolnumber") = 9999, "Independent", thisSchool.Rows(0)("schoolnumber"))
            ' Each of txtSchool1 to txtSchool9 holds in its Tag the CurrentSchool column it shows.
            ' Appending "" turns a null value into an empty string.
            For i As Integer = 1 To 9
                gbSchool.Controls("txtSchool" & i).Text = thisSchool.Rows(0).Item(gbSchool.Controls("txtSchool" & i).Tag) & ""
            Next
            strYear = thisSchool.Rows(0).Item("NCYears") & ""
            If strYear > "" Then
                For intCount As Integer = 0 To lstYears.Items.Count - 1
                    ' NCYears is stored as slash-delimited values, so a list item "8" is checked
                    ' when the string contains "/8/".
                    If InStr(strYear, "/" & lstYears.Items(intCount) & "/") > 0 Then
                        lstYears.SetItemChecked(intCount, True)
                    End If
                Next
                strYear = Mid(strYear, InStr(strYear, "/") + 1)
            End If
        End If
        End If
        rbFooter_Click(rbLogo, e)
        FillListControlwithID(clbMaps, "Select * from Map order by mapID", dcSchool, 2, lMaps, New String() {})
        If clbMaps.Items.Count > 0 Then clbMaps.SelectedIndex = 0
        strYear = LookUpInfo("Select GenderRange from currentschool", 0, 0, dcSchool) & ""
        For intCount As Integer = 0 To clbGenders.Items.Count - 1
            ' Each gender item is checked when the first character of its text appears anywhere in
            ' GenderRange.
            If strYear.Contains(Mid(clbGenders.Items(intCount), 1, 1)) Then
                clbGenders.SetItemChecked(intCount, True)
            End If
        Next
        FillStaff("N"c)
        FillStudents("N"c)
        FillTimetableDates()
        FillSubjects("N"c)
        FillHousesColours()
        FillWeeksColours()
        LoadDayPatterns()
        LoadDayGrid()
        LoadTerms()
        LoadTimetablingStats()
        LoadReviewsReports()
        LoadedFlag = True
    End Sub
    Private Sub frmSetupWizard_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Dim objButton As Button
        ' Every listed button draws its icon from the shared image list on frmMenu, aligned left.
        For Each objButton In {butStaffSubjectChange, butBlocksChange, butVIMatrix, butOverview, butAssign, butFitBlocks, _
                               butPopulate, butSummary, butAdmin}
            objButton.ImageList = frmMenu.imlButtons : objButton.ImageAlign = ContentAlignment.MiddleLeft
        Next
        butStaffSubjectChange.ImageIndex = 1137
        butBlocksChange.ImageIndex = 1150

        butVIMatrix.ImageIndex = 1222
        butOverview.ImageIndex = 1268
        butAssign.ImageIndex = 1169
        butFitBlocks.ImageIndex = 1162
        butPopulate.ImageIndex = 1250
        butSummary.ImageIndex = 1140
        butAdmin.ImageIndex = 1246

    End Sub
End Class
