''' <summary>
''' Saves this control's checked staff codes and lesson count to the TimetableOptionSplit row whose
''' ID is in osid, each one as soon as its input passes validation.
''' </summary>
Public Class ucOptionSplit
    Public osid As Integer
    Private Sub clbStaff_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles clbStaff.Validated
        Dim strStaffCodes As String = ""
        For Each itm As String In clbStaff.CheckedItems
            ' Each code gets a trailing slash: checked A and B give "A/B/", and none checked gives
            ' an empty string.
            strStaffCodes &= itm & "/"
        Next
        Database.ExecuteQuery("uPDATE TimetableOptionSplit set Stffcode = " & Database.ToSqLTextOLE(strStaffCodes, "String") & " Where TimetableOptionSplitID= " & osid, Database.dcSchool, False)
    End Sub

    Private Sub cmbLessons_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbLessons.Validated
        Database.ExecuteQuery("uPDATE TimetableOptionSplit set lessons = " & Database.ToSqLTextOLE(cmbLessons.Text, "integer") & " Where TimetableOptionSplitID= " & osid, Database.dcSchool, False)
    End Sub
End Class
