' Sets up a Word export dialog for timetables. CreatePrintMenu fills the dialog's checklist from
' this form's staff list and ticks the staff member currently selected there. ExportChangeChoice
' clears and refills that checklist from the school database whenever the kind of timetable
' changes, loading teaching staff, teaching rooms or registration groups.
Partial Public Class frmTimetablingSummary
    Inherits SAForm

    Public Sub CreatePrintMenu(ByVal d As DialogWord)
        d.gbItems.Text = "Timetables"
        d.MainForm = Me.ActiveMdiChild
        d.cmbWhat.Items.AddRange(New Object() {"Staff Timetables", "Room Timetables", "Student Timetables"})
        Dim n As String
        For Each n In lstStaff.Items
            d.clbItems.Items.Add(n)
        Next
        ' Checking by the lstStaff index works because clbItems was filled from lstStaff in the
        ' same order, so the positions line up.
        If lstStaff.SelectedIndex >= 0 Then
            d.clbItems.SetItemChecked(lstStaff.SelectedIndex, True)
            d.lblChoice.Text = CStr(lstStaff.Items(lstStaff.SelectedIndex))
        End If
        d.gbWhat.Visible = True
        d.cmbWhat.SelectedIndex = 0
    End Sub


    Public Overrides Sub ExportChangeChoice(ByVal d As DialogWord)

        ' Clearing first stops the previous choice's items from lingering; an index outside 0 to 2
        ' leaves the list empty.
        d.clbItems.Items.Clear()
        d.chkRevealList.Checked = True
        Select Case d.cmbWhat.SelectedIndex

            Case 0
                'Staff
                d.lblDescription.Text = "Staff"
                d.chkRevealList.Text = "Show All Staff"
                d.gbItems.Text = "Staff"


                ' Each entry reads "code: forename surname", sorted by surname and then forename.
                FillListControl(d.clbItems, "Select stffcode & ': ' & forename & ' ' & surname from staff where teaching=true order by surname,forename  ", dcSchool, 0)
            Case 1

                'Rooms
                d.clbItems.Items.Clear()
                d.lblDescription.Text = "Room"
                d.chkRevealList.Checked = True
                d.chkRevealList.Text = "Show All Rooms"
                d.gbItems.Text = "Rooms"
                'Assume timetable has been run!! (Rooms created)
                FillListControl(d.clbItems, "Select roomcode & ': ' & roomdescription from rooms where teachingroom=true order by " & SQLVal("roomcode", 0) & ",roomcode  ", dcSchool, 0)
            Case 2
                d.clbItems.Items.Clear()
                d.lblDescription.Text = "Registration Group"
                d.chkRevealList.Checked = True
                d.chkRevealList.Text = "Show All Registration Groups"
                d.gbItems.Text = "Registration Groups"
                ' DISTINCT gives each registration group once. Groups of current students are
                ' listed, and so is any group starting with '6' even when none of its students are
                ' current.
                FillListControl(d.clbItems, "Select distinct registrationgroup," & SQLVal("registrationgroup", 0) & " from students where currentstudent = true or registrationgroup like '6%' order by " & SQLVal("registrationgroup", 0) & ", registrationgroup    ", dcSchool, 0)
        End Select
    End Sub


End Class
