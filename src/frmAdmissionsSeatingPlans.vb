''' <summary>
''' Seating of admission-test candidates. The candidates of the chosen school (TestAt) and session
''' (TimeRequired) are seated in the school's rooms in FillOrder, in order of their seating need and
''' name, each room taking as many as its template has desks (Columns x Rows). dgvSeats shows the
''' chosen room's desks row by row.
''' </summary>
Public Class frmAdmissionsSeatingPlans
    ''' <summary>The chosen school code; DialogWord lists this school's rooms.</summary>
    Public SC As String = "SGS"
    Private roomCodes As New List(Of String)

    Private Sub frmAdmissionsSeatingPlans_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        FillRooms()
    End Sub

    Private Sub rbSchool_CheckedChanged(sender As Object, e As System.EventArgs) Handles rbSGS.CheckedChanged, rbGHS.CheckedChanged, rbWCGS.CheckedChanged, rbWS.CheckedChanged
        If Not sender.Checked OrElse Not Created Then Exit Sub
        ' The school code is the radio button's name after "rb".
        SC = Mid(sender.Name, 3)
        FillRooms()
    End Sub

    Private Sub rbAM_CheckedChanged(sender As Object, e As System.EventArgs) Handles rbAM.CheckedChanged
        lstRooms_SelectedIndexChanged(sender, e)
    End Sub

    Private Sub FillRooms()
        dgvSeats.Rows.Clear()
        lblRoom.Text = ""
        FillListControlwithStringID(lstRooms, "Select Room, Description & ' (' & Room & ')' from Rooms where School = " & ToSqLTextOLE(SC, "String") & " order by FillOrder", dcAdmissions, 1, roomCodes)
        If lstRooms.Items.Count > 0 Then lstRooms.SelectedIndex = 0
    End Sub

    Private Sub lstRooms_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles lstRooms.SelectedIndexChanged
        If lstRooms.SelectedIndex < 0 OrElse lstRooms.SelectedIndex >= roomCodes.Count Then Exit Sub
        Dim rooms As DataTable = GetDatabaseTable("Select Rooms.Room, Templates.[Columns], Templates.[Rows] from Rooms left join Templates on Rooms.Template = Templates.TemplatesID where Rooms.School = " & ToSqLTextOLE(SC, "String") & " order by Rooms.FillOrder", dcAdmissions)
        Dim candidates As DataTable = GetDatabaseTable("Select candidateid, lastname & ', ' & firstname & ' (' & candidateid & ')' as n, seating from aspnet_Children where TestAt = " & ToSqLTextOLE(SC, "String") &
                                                        " AND TimeRequired = " & ToSqLTextOLE(IIf(rbAM.Checked, "AM", "PM"), "String") & " order by seating, lastname, firstname", dcAdmissions)
        Dim first, cols, desks As Integer
        For Each r As DataRow In rooms.Rows
            cols = Val(r("Columns") & "")
            desks = cols * Val(r("Rows") & "")
            If r("Room") & "" = roomCodes(lstRooms.SelectedIndex) Then Exit For
            first += desks
        Next
        dgvSeats.Rows.Clear()
        dgvSeats.Columns.Clear()
        For c As Integer = 1 To cols
            dgvSeats.Columns.Add("C" & c, c)
        Next
        If cols > 0 Then dgvSeats.Rows.Add(desks \ cols)
        Dim seated As Integer
        For i As Integer = first To Math.Min(first + desks, candidates.Rows.Count) - 1
            dgvSeats((i - first) Mod cols, (i - first) \ cols).Value = candidates.Rows(i)("n") & IIf(candidates.Rows(i)("seating") & "" > "", " " & candidates.Rows(i)("seating"), "")
            seated += 1
        Next
        lblRoom.Text = lstRooms.Text & ": " & seated & " of " & desks & " desks taken, " & IIf(rbAM.Checked, "AM", "PM")
    End Sub
End Class
