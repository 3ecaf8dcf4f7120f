Imports System.Data.OleDb

''' <summary>
''' Desk layouts (Templates) and the layout each admissions room uses (Rooms.Template). Panel 1
''' of scTemplates holds the chosen school's rooms, panel 2 the templates; with panel 1 collapsed
''' only the templates show, which is what frmMenu.ExportPrint tests.
''' </summary>
Public Class frmAdmissionsRoomTemplates
    ''' <summary>The chosen school code; DialogWord lists this school's rooms.</summary>
    Public currentschool As String = "SGS"
    ''' <summary>
    ''' Holds the TemplatesID of each lstTemplates item at the same index, so its order must match
    ''' the list's; the save, remove and field-loading code reads the ID through the list's selected
    ''' index.
    ''' </summary>
    Private templateIDs As New List(Of Integer)
    ''' <summary>
    ''' Maps cmbTemplate's indexes to TemplatesID; lstRooms_SelectedIndexChanged turns a room's
    ''' stored ID back into a combo index with IndexOf, and the save handler turns the chosen index
    ''' into an ID.
    ''' </summary>
    Private comboIDs As New List(Of Integer)

    ''' <summary>
    ''' Templates are filled before rooms because FillRooms selects the first room, and that room's
    ''' handler needs comboIDs already filled to pick the room's template in the combo.
    ''' </summary>
    Private Sub frmAdmissionsRoomTemplates_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        FillTemplates()
        FillRooms()
    End Sub

    Private Sub rbSchool_CheckedChanged(sender As Object, e As System.EventArgs) Handles rbSGS.CheckedChanged, rbGHS.CheckedChanged, rbWCGS.CheckedChanged, rbWS.CheckedChanged
        ' Switching schools raises CheckedChanged on the button losing its check too, so only the
        ' newly checked one acts; Created skips changes made while the form is still being built.
        If Not sender.Checked OrElse Not Created Then Exit Sub
        ' For example, rbGHS gives the code GHS.
        currentschool = Mid(sender.Name, 3)
        FillRooms()
    End Sub

    Private Sub butView_Click(sender As Object, e As System.EventArgs) Handles butView.Click
        scTemplates.Panel1Collapsed = Not scTemplates.Panel1Collapsed
        butView.Text = IIf(scTemplates.Panel1Collapsed, "Show Rooms and Templates", "Show Templates Only")
    End Sub

    Private Sub FillTemplates()
        FillListControlwithID(lstTemplates, "Select TemplatesID, TemplateName from Templates order by TemplateName", dcAdmissions, 1, templateIDs)
        FillListControlwithID(cmbTemplate, "Select TemplatesID, TemplateName from Templates order by TemplateName", dcAdmissions, 1, comboIDs)
        ' Re-running the room handler sets the combo to the selected room's template against the
        ' refilled list.
        lstRooms_SelectedIndexChanged(Nothing, Nothing)
    End Sub

    Private Sub FillRooms()
        FillListControl(lstRooms, "Select Room from Rooms where School = " & ToSqLTextOLE(currentschool, "String") & " order by Room", dcAdmissions, 0)
        ' Cleared first so that a school with no rooms shows no template left over from the
        ' previous school.
        cmbTemplate.SelectedIndex = -1
        If lstRooms.Items.Count > 0 Then lstRooms.SelectedIndex = 0
    End Sub

    Private Sub lstRooms_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles lstRooms.SelectedIndexChanged
        If lstRooms.SelectedIndex < 0 Then Exit Sub
        Dim t As Object = LookUpInfo("Select Template from Rooms where School = " & ToSqLTextOLE(currentschool, "String") & " AND Room = " & ToSqLTextOLE(lstRooms.Text, "String"), 0, 0, dcAdmissions)
        ' A room with no template reads as 0 through Val, which matches no ID and clears the
        ' combo; for example, Template 7 stored at comboIDs(2) selects the third combo entry.
        cmbTemplate.SelectedIndex = comboIDs.IndexOf(CInt(Val(t & "")))
    End Sub

    ''' <summary>Only a choice the user makes saves; filling the combo in code saves nothing.</summary>
    Private Sub cmbTemplate_SelectionChangeCommitted(sender As Object, e As System.EventArgs) Handles cmbTemplate.SelectionChangeCommitted
        If lstRooms.SelectedIndex < 0 OrElse cmbTemplate.SelectedIndex < 0 Then Exit Sub
        ' OleDb fills the ? markers by position, so the values follow the markers' order: template
        ' ID, then school, then room.
        ExecuteQueryWith("Update Rooms set Template = ? where School = ? AND Room = ?", dcAdmissions, True, comboIDs(cmbTemplate.SelectedIndex), currentschool, lstRooms.Text)
    End Sub

    Private Sub lstTemplates_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles lstTemplates.SelectedIndexChanged
        If lstTemplates.SelectedIndex < 0 Then Exit Sub
        Dim t As DataTable = GetDatabaseTable("Select * from Templates where TemplatesID = " & templateIDs(lstTemplates.SelectedIndex), dcAdmissions)
        If t Is Nothing OrElse t.Rows.Count = 0 Then Exit Sub
        txtName.Text = t.Rows(0)("TemplateName") & ""
        ' Val turns a null field into 0; each stored value must lie within its up-down's Minimum
        ' and Maximum, or setting Value throws.
        udColumns.Value = Val(t.Rows(0)("Columns") & "")
        udRows.Value = Val(t.Rows(0)("Rows") & "")
        udStartRow.Value = Val(t.Rows(0)("StartRow") & "")
        udStartCol.Value = Val(t.Rows(0)("StartCol") & "")
    End Sub

    Private Sub butTemplateAdd_Click(sender As Object, e As System.EventArgs) Handles butTemplateAdd.Click
        If Trim(txtName.Text) = "" Then MsgBox("Enter a name for the template") : Exit Sub
        ExecuteQueryWith("Insert into Templates (TemplateName, [Columns], [Rows], StartRow, StartCol) values (?, ?, ?, ?, ?)", dcAdmissions, True, Trim(txtName.Text), CInt(udColumns.Value), CInt(udRows.Value), CInt(udStartRow.Value), CInt(udStartCol.Value))
        FillTemplates()
        ' Setting Text selects the first item with that name, which raises
        ' lstTemplates_SelectedIndexChanged and reloads the fields from the stored row.
        lstTemplates.Text = Trim(txtName.Text)
    End Sub

    Private Sub butTemplateSave_Click(sender As Object, e As System.EventArgs) Handles butTemplateSave.Click
        If lstTemplates.SelectedIndex < 0 OrElse Trim(txtName.Text) = "" Then Exit Sub
        ExecuteQueryWith("Update Templates set TemplateName = ?, [Columns] = ?, [Rows] = ?, StartRow = ?, StartCol = ? where TemplatesID = ?", dcAdmissions, True, Trim(txtName.Text), CInt(udColumns.Value), CInt(udRows.Value), CInt(udStartRow.Value), CInt(udStartCol.Value), templateIDs(lstTemplates.SelectedIndex))
        FillTemplates()
        lstTemplates.Text = Trim(txtName.Text)
    End Sub

    ''' <summary>Rooms that used the removed template are left without one.</summary>
    Private Sub butTemplateRemove_Click(sender As Object, e As System.EventArgs) Handles butTemplateRemove.Click
        If lstTemplates.SelectedIndex < 0 Then Exit Sub
        Dim id As Integer = templateIDs(lstTemplates.SelectedIndex)
        ' Rooms are cleared before the delete, so no room is left pointing at a TemplatesID that
        ' no longer exists.
        ExecuteQueryWith("Update Rooms set Template = Null where Template = ?", dcAdmissions, True, id)
        ExecuteQueryWith("Delete from Templates where TemplatesID = ?", dcAdmissions, True, id)
        ' The refill also re-runs the room handler, so the combo clears for a room that used the
        ' removed template.
        FillTemplates()
    End Sub
End Class
