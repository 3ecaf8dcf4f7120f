Imports System.Data.OleDb

Partial Public Class frmAdmissionsAdminister
    ''' <summary>CandidateID of each lstApplicants item, in step with the list.</summary>
    Private lApplicants As New List(Of Integer)
    ''' <summary>
    ''' loaded keeps the filter handlers from querying before Load has run. joined makes the wiring
    ''' in HandleCreated happen once. showing is True while ShowApplicant fills the controls, so
    ''' SaveField does not write those values straight back.
    ''' </summary>
    Private loaded, joined, showing As Boolean

    ''' <summary>
    ''' Joins each control whose Tag is "column/type" (t text, n number, d date; no type: a tick box) to
    ''' SaveField, so that leaving an edited box, or ticking a box, saves it to its column.
    ''' </summary>
    Private Sub frmAdmissionsAdminister_HandleCreated(sender As Object, e As EventArgs) Handles Me.HandleCreated
        ' HandleCreated fires again whenever the window handle is recreated; without this guard
        ' every control would get SaveField a second time and each edit would be saved twice.
        If joined Then Exit Sub
        joined = True
        ' Tagged walks the whole control tree, so boxes nested in group boxes and panels are
        ' joined as well.
        For Each c As Control In Tagged(Me)
            If TypeOf c Is CheckBox Then
                AddHandler CType(c, CheckBox).CheckedChanged, AddressOf SaveField
            Else
                ' Validated rather than TextChanged, so a box is saved once, when focus leaves it,
                ' not at every keystroke.
                AddHandler c.Validated, AddressOf SaveField
            End If
        Next
        ' rbFemale is joined by hand. SaveField maps it to the Gender column and writes F or M
        ' from its Checked state alone.
        AddHandler rbFemale.CheckedChanged, AddressOf SaveField
    End Sub

    Private Sub frmAdmissionsAdminister_Load(sender As Object, e As EventArgs) Handles Me.Load
        loaded = True
        ' Selecting the first row inside FillApplicants raises SelectedIndexChanged, which shows
        ' that applicant.
        FillApplicants()
    End Sub

    Private Function Tagged(ByVal parent As Control) As List(Of Control)
        Dim l As New List(Of Control)
        For Each c As Control In parent.Controls
            ' A control counts when its Tag is a non-empty string and it is not a Label. The
            ' recursion below runs on every child, tagged or not, so nested controls are reached.
            If TypeOf c.Tag Is String AndAlso CStr(c.Tag) > "" AndAlso Not TypeOf c Is Label Then l.Add(c)
            l.AddRange(Tagged(c))
        Next
        Return l
    End Function

    Private Sub Filter_Changed(sender As Object, e As EventArgs) Handles chkActive.CheckedChanged, chkNonActive.CheckedChanged, chkMale.CheckedChanged, chkFemale.CheckedChanged,
            chkReserveFilter.CheckedChanged, chkNoPicture.CheckedChanged, chkPELSARAPassFilter1.CheckedChanged, chkPELSARAPassFilter2.CheckedChanged, cmbDisplay.SelectedIndexChanged
        ' Until Load sets loaded, filter changes run no query.
        If loaded Then FillApplicants()
    End Sub

    ''' <summary>
    ''' Lists the applicants the filter ticks let through (one of a pair ticked limits to it; both or neither
    ''' list both), by child or by parent name as cmbDisplay says, and shows the first.
    ''' </summary>
    Private Sub FillApplicants()
        lstfilter = ""
        ' With Active ticked and Non-active clear, " and aspnet_Children.AppActive = true" is
        ' added. With both ticked or both clear, no clause is added and both kinds are listed.
        If chkActive.Checked <> chkNonActive.Checked Then lstfilter &= " and aspnet_Children.AppActive = " & IIf(chkActive.Checked, "true", "false")
        If chkMale.Checked <> chkFemale.Checked Then lstfilter &= " and aspnet_Children.Gender = " & IIf(chkMale.Checked, "'M'", "'F'")
        If chkReserveFilter.Checked Then lstfilter &= " and aspnet_Children.ReserveDate = true"
        If chkNoPicture.Checked Then lstfilter &= " and aspnet_Children.Photo is null"
        If chkPELSARAPassFilter1.Checked Then lstfilter &= " and aspnet_Children.PassPELSARA = true"
        If chkPELSARAPassFilter2.Checked Then lstfilter &= " and aspnet_Children.TakeSecondStagePELSARA = true"
        Dim shown As String = IIf(cmbDisplay.Text = "Parents", "aspnet_Membership.LastName & ', ' & aspnet_Membership.FirstName & ' (' & aspnet_Children.FirstName & ')'",
                                  "aspnet_Children.LastName & ', ' & aspnet_Children.FirstName")
        ' order by 2 sorts on the shown Applicant text. CandidateID then fixes the order of equal
        ' names, so the list and lApplicants stay aligned.
        FillListControlwithID(lstApplicants, "Select aspnet_Children.CandidateID, " & shown & " as Applicant from aspnet_Children inner join aspnet_Membership on aspnet_Children.UserId = aspnet_Membership.UserId where aspnet_Children.CandidateID > 0" & lstfilter & " order by 2, aspnet_Children.CandidateID", dcAdmissions, 1, lApplicants)
        lblCount.Text = lstApplicants.Items.Count & " applicant" & IIf(lstApplicants.Items.Count = 1, "", "s")
        ' The applicant already shown stays selected if the new filter still lists it; otherwise
        ' the first row is chosen. Either way SelectedIndexChanged shows it.
        If lstApplicants.Items.Count > 0 Then lstApplicants.SelectedIndex = If(lApplicants.IndexOf(currentapp) >= 0, lApplicants.IndexOf(currentapp), 0)
    End Sub

    Private Sub lstApplicants_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstApplicants.SelectedIndexChanged
        ' lApplicants is filled in the same order as the list, so the list index is also the index
        ' of the CandidateID.
        If lstApplicants.SelectedIndex >= 0 Then ShowApplicant(lApplicants(lstApplicants.SelectedIndex))
    End Sub

    ''' <summary>Fills the tagged controls from the child's row (aspnet_Children) and the parent's (aspnet_Membership).</summary>
    Private Sub ShowApplicant(ByVal candidate As Integer)
        Dim child As DataTable = GetDatabaseTable("Select * from aspnet_Children where CandidateID = " & candidate, dcAdmissions)
        ' An unknown candidate leaves the controls holding the previous applicant.
        If child Is Nothing OrElse child.Rows.Count = 0 Then Exit Sub
        Dim uid As String = child.Rows(0)("UserId").ToString
        Dim parent As DataTable = GetDatabaseTable("Select aspnet_Membership.*, aspnet_Users.UserName, aspnet_Users.LastActivityDate from aspnet_Membership left join aspnet_Users on aspnet_Membership.UserId = aspnet_Users.UserId where aspnet_Membership.UserId = " & ToSqLTextOLE(uid, "String"), dcAdmissions)
        showing = True
        currentapp = candidate
        For Each c As Control In Tagged(Me)
            ' Controls inside GroupBox6 are parent fields read from the aspnet_Membership row.
            ' With no parent row they get DBNull and show empty.
            Dim row As DataRow = If(GroupBox6.Contains(c), If(parent.Rows.Count > 0, parent.Rows(0), Nothing), child.Rows(0))
            Dim col As String = Split(c.Tag, "/")(0)
            ' A tag naming a column the row lacks gives DBNull, shown as empty or unticked,
            ' instead of an error.
            Dim v As Object = If(row Is Nothing OrElse Not row.Table.Columns.Contains(col), DBNull.Value, row(col))
            If TypeOf c Is CheckBox Then
                CType(c, CheckBox).Checked = Not IsDBNull(v) AndAlso CBool(v)
            ElseIf c.Tag.ToString.EndsWith("/d") AndAlso Not IsDBNull(v) Then
                ' A date column shows only the short date. A null date falls to the Else branch
                ' and shows empty.
                c.Text = CDate(v).ToShortDateString
            Else
                c.Text = v & ""
            End If
        Next
        ' Any Gender other than "F", null included, shows as male.
        rbFemale.Checked = child.Rows(0)("Gender") & "" = "F"
        rbMale.Checked = Not rbFemale.Checked
        txtCandidateID.Text = candidate
        If parent.Rows.Count > 0 Then
            txtUsername.Text = parent.Rows(0)("UserName") & ""
            txtActivityDate.Text = parent.Rows(0)("LastActivityDate") & ""
        End If
        ' Siblings are the other children on the same parent account, ordered by DOB.
        FillListControl(lstSiblings, "Select FirstName & ' ' & LastName from aspnet_Children where UserId = " & ToSqLTextOLE(uid, "String") & " and CandidateID <> " & candidate & " order by DOB", dcAdmissions, 0)
        showing = False
    End Sub

    ''' <summary>Saves the control's value to its column for the shown applicant: a parent field to aspnet_Membership, any other to aspnet_Children.</summary>
    Private Sub SaveField(sender As Object, e As EventArgs)
        ' currentapp 0 means no applicant has been shown, so there is no row to update.
        If showing OrElse currentapp = 0 Then Exit Sub
        Dim c As Control = sender
        Dim col As String = If(c Is rbFemale, "Gender", Split(c.Tag, "/")(0))
        Dim v As Object = c.Text
        If c Is rbFemale Then
            v = IIf(rbFemale.Checked, "F", "M")
        ElseIf TypeOf c Is CheckBox Then
            v = CType(c, CheckBox).Checked
        ElseIf c.Tag.ToString.EndsWith("/n") Then
            ' An empty box saves NULL. Otherwise Val reads the leading number, so "12abc" saves
            ' 12.
            v = If(Trim(c.Text) = "", DBNull.Value, CObj(Val(c.Text)))
        ElseIf c.Tag.ToString.EndsWith("/d") Then
            ' Text that is not a date saves NULL rather than failing.
            v = If(IsDate(c.Text), CObj(CDate(c.Text)), DBNull.Value)
        End If
        If GroupBox6.Contains(c) Then
            ' The parent row is found through the child's UserId, so currentapp alone identifies
            ' it.
            ExecuteQueryWith("Update aspnet_Membership set [" & col & "] = ? where UserId = (Select UserId from aspnet_Children where CandidateID = ?)", dcAdmissions, False, v, currentapp)
        Else
            ExecuteQueryWith("Update aspnet_Children set [" & col & "] = ? where CandidateID = ?", dcAdmissions, False, v, currentapp)
        End If
        ' A name change refills the list so the text and sort order follow. currentapp is still
        ' listed, so it stays selected.
        If col = "firstname" OrElse col = "lastname" Then FillApplicants()
    End Sub

    ''' <summary>Adds an applicant through dlgAdmissionsAddApplicant and lists and shows the new one.</summary>
    Private Sub butAddApplicant_Click(sender As Object, e As EventArgs) Handles butAddApplicant.Click
        Dim d As New dlgAdmissionsAddApplicant
        If d.ShowDialog(Me) = DialogResult.OK Then
            ' Setting currentapp before FillApplicants makes the refill select and show the new
            ' applicant.
            currentapp = d.CID
            FillApplicants()
        End If
        ' The dialog is disposed whether it returned OK or not.
        d.Dispose()
    End Sub
End Class
