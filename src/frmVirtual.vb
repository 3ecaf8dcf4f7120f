' Shows a chosen floor-plan image scaled to fit its picture box and lays a draggable label over it
' for each room stored against that map. Maps sit in a combo box whose positions line up with the
' map IDs in m. Changing the selection or resizing the form calls LoadRooms, which rebuilds the
' labels through ScaleMap. Dropping a label writes its position back through ScaleBackMap, so
' stored coordinates stay in image pixels whatever the window size. Right-clicking the map places
' a marker and a menu that assigns any room to the current map at that point.
Imports System.IO
Public Class frmVirtual
    ''' <summary>
    ''' The label being dragged, with mouseflag set from MouseDown to MouseUp and mx/my holding the
    ''' grab point inside it.
    ''' </summary>
    Dim picked As Label
    Dim mouseflag As Boolean
    Dim mx As Long
    Dim my As Long
    Dim rooms() As Label
    Dim h As Single 'holds Dimensions of original picture
    Dim w As Single 'holds Dimensions of original Picture
    ''' <summary>
    ''' Code reads m by the combo's SelectedIndex, so this list must keep the same order as
    ''' cmbMaps.Items.
    ''' </summary>
    Dim m As New List(Of Integer) ' Holds mapids
    Dim r As New List(Of Integer) ' Holds roomIDs

    Private Sub frmVirtual_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Remembers the current selection by text so it can be restored after the list is
        ' refilled.
        Dim cd As String = cmbMaps.Text
        Database.FillListControlwithID(cmbMaps, "Select mapID ,Description from Map order by Description", dcSchool, 1, m)
        If cmbMaps.Items.Count > 0 Then
            Dim found As Integer = cmbMaps.FindStringExact(cd)
            ' Falls back to the first map when the old description is gone, for example after a
            ' removal.
            cmbMaps.SelectedIndex = If(found >= 0, found, 0)
            ' Reloads the selected map and its room labels at the current size.
            frmVirtual_Resize(sender, e)
            cmbMaps.Visible = True
            butMapRemove.Enabled = True
        Else
            cmbMaps.Visible = False
            butMapRemove.Enabled = False
        End If

    End Sub
    Private Sub frmVirtual_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
    End Sub

    Private Sub frmVirtual_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed


    End Sub

    Private Sub frmVirtual_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Sets the shared DeleteOldPics flag as the form closes.
        DeleteOldPics = True
    End Sub

    Private Sub frmVirtual_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        'Load data into the list of rooms
        Dim d As DataTable = GetDatabaseTable("Select * from rooms order by roomdescription", dcSchool)

        For Each dr As DataRow In d.Rows
            ' The "description (code)" text is matched again in SQL by mnuLocateRooms_ItemClicked
            ' to find the room ID.
            mnuLocateRooms.Items.Add(dr("roomdescription") & " (" & dr("roomcode") & ")") ' Add to context menu 
            r.Add(dr("RoomsID")) ' Add to List of rooms
        Next
    End Sub

    Private Sub LoadRooms(ByVal rm As Integer)
        'Load the map picture

        Dim FolderName As String
        Dim pFile As String
        ' Local index into rooms; it hides the field of the same name within this method.
        Dim r As Integer
        pFile = LookUpInfo("Select filename from map where mapid= " & ToSqLTextOLE(rm, "Integer"), 0, 0, dcSchool)
        If pFile Is Nothing Then
            Exit Sub
        Else


            ' Builds the maps folder path with the platform's separator.
            FolderName = ProgramLocation & "\pictures\maps\".Replace("\", IO.Path.DirectorySeparatorChar)
            If FileIO.FileSystem.FileExists(FolderName & pFile) Then
                Dim oldImage As Image = pbMap.Image
                Using fsGraphics As New FileStream(FolderName & pFile, FileMode.Open, FileAccess.Read)
                    Using img As Image = Image.FromStream(fsGraphics)
                        ' Copies the decoded image into a new Bitmap so the picture box does not
                        ' depend on the file stream, which closes at End Using.
                        pbMap.Image = New Bitmap(img)
                    End Using
                End Using
                ' The previous image is disposed only after the new one is shown.
                If oldImage IsNot Nothing Then oldImage.Dispose()
                Dim bm As Image = New Bitmap(pbMap.Image)
                ' Records the image's natural size, which ScaleMap and ScaleBackMap need to place
                ' and save labels.
                h = bm.Height
                w = bm.Width
                bm.Dispose()
                pbMap.Visible = True
            Else
                ' Without the file, default dimensions are set, the map is hidden and the labels
                ' are not rebuilt.
                h = 300
                w = 400
                pbMap.Visible = False
                Exit Sub
            End If
            Dim rs As DataTable = Database.GetDatabaseTable("SELECT     Map.FileName, Rooms.* FROM  Map INNER JOIN Rooms ON Map.MapID = Rooms.MapID WHERE Map.MapID = " & ToSqLTextOLE(rm, "Integer"), dcSchool)
            Dim rmCount As Integer
            ' Disposes every label from the previous map before the array is resized.
            If rooms IsNot Nothing Then
                For rmCount = 0 To rooms.Length - 1
                    If rooms(rmCount) IsNot Nothing Then
                        rooms(rmCount).Visible = False
                        rooms(rmCount).Dispose()
                        rooms(rmCount) = Nothing
                    End If
                Next
            End If
            ' With no rows this gives an empty array, and the loop below adds nothing.
            ReDim rooms(rs.Rows.Count - 1)
            For Each dr As DataRow In rs.Rows
                'Load rooms found on the map
                rooms(r) = New Label With {
                            .Name = "Room" & dr("Roomsid"),
                            .Parent = pbMap,
                            .Location = New Point(ScaleMap(Val(dr("xcoord") & ""), "W"), ScaleMap(Val(dr("ycoord") & ""), "H")),
                            .Text = dr("roomcode"),
                            .BackColor = Color.FromArgb(100, Color.Aquamarine),
                            .Font = New Font("Verdana", 10),
                            .AutoSize = True
                }
                ' Each label handles its own drag; the handlers share the picked, mouseflag, mx
                ' and my fields.
                AddHandler rooms(r).MouseDown, AddressOf PickUpLabel
                AddHandler rooms(r).MouseMove, AddressOf MoveLabel
                AddHandler rooms(r).MouseUp, AddressOf ReleaseLabel
                r = r + 1
            Next
        End If
    End Sub
    Private Sub PickUpLabel(ByVal sender As Label, ByVal e As System.Windows.Forms.MouseEventArgs)

        picked = sender
        mouseflag = True
        ' Grab offset within the label, used by MoveLabel so the label does not jump to the
        ' cursor.
        mx = e.X
        my = e.Y

    End Sub
    Private Sub MoveLabel(ByVal sender As Label, ByVal e As System.Windows.Forms.MouseEventArgs)
        If mouseflag = True Then
            ' e.X and e.Y are relative to the label itself, so adding them less the grab offset
            ' keeps the label under the same point of the cursor.
            picked.Location = New Point(CInt(picked.Left + e.X - mx), CInt(picked.Top + e.Y - my))
        End If
    End Sub

    Private Sub ReleaseLabel(ByVal sender As Label, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' Converts the label's pixel position in the box back to image coordinates and saves them.
        ' The room ID is the text after "Room" in the label name, so "Room42" yields 42.
        ExecuteQuery("Update Rooms set xcoord= " & ToSqLTextOLE(ScaleBackMap(sender.Left, "W"), "Integer") _
                     & " , ycoord= " & ToSqLTextOLE(ScaleBackMap(sender.Top, "H"), "Integer") _
                     & " WHERE RoomsID = " & ToSqLTextOLE(Mid(sender.Name, 5), "Integer"), dcSchool, True)
        mouseflag = False
        picked = Nothing
    End Sub

    Private Sub cmbMaps_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbMaps.SelectedIndexChanged
        'Load up map
        If cmbMaps.SelectedIndex >= 0 Then LoadRooms(m(cmbMaps.SelectedIndex))
    End Sub

    ''' <summary>
    ''' Maps an image coordinate to a pixel in the zoomed picture box. The image fills the box along
    ''' one axis and is centred with equal gaps on the other. Example: a 400x300 image in an 800x400
    ''' box is limited by height, giving scale 400/300 and a displayed width of about 533. That
    ''' leaves a gap of about 133 on each side, so x=300 on "W" becomes 300*1.333+133 = 533.
    ''' </summary>
    Private Function ScaleMap(ByVal x As Single, ByVal d As String) As Single
        'Scale Up/Down for showing the map width position on the map. 
        'd is the dimension either "H" for Height, "W" for Width
        'Only appropiate for the pbMap where it's anchored==Full
        'Since it is zoomed, when the map is not format filled, we need to calculate where the gaps are concerned, feat of engineering i guess, and 
        'it eventually solves for the end result.

        'Height/Width Ratio of picture vs pbMap rectangle, if box is wider than image then
        Try
            ' Image taller relative to its width than the box: height fills the box and width
            ' carries the centring gap.
            If h / w > pbMap.Height / pbMap.Width Then
                If d = "H" Then
                    Return x * pbMap.Height / h
                Else
                    Return x * pbMap.Height / h + (pbMap.Width - pbMap.Height * w / h) / 2
                End If
            Else
                ' Otherwise width fills the box and height carries the gap.
                If d = "H" Then
                    Return x * pbMap.Width / w + (pbMap.Height - pbMap.Width * h / w) / 2
                Else
                    Return x * pbMap.Width / w
                End If
            End If
        Catch ex As Exception
            ' On any exception the coordinate is returned unscaled.
            Return x
        End Try

    End Function
    ''' <summary>
    ''' Exact inverse of ScaleMap: removes the centring gap, then divides out the scale. Continuing
    ''' the example, 533 on "W" gives (533-133)*300/400 = 300.
    ''' </summary>
    Private Function ScaleBackMap(ByVal x As Single, ByVal d As String) As Single
        'scale back used in mouse up to save the new position based on the actual position on the pbMap box
        Try
            If h / w > pbMap.Height / pbMap.Width Then
                If d = "H" Then
                    Return x * h / pbMap.Height
                Else
                    Return (x - (pbMap.Width - pbMap.Height * w / h) / 2) * h / pbMap.Height
                End If
            Else
                If d = "H" Then
                    Return (x - (pbMap.Height - pbMap.Width * h / w) / 2) * w / pbMap.Width
                Else
                    Return x * w / pbMap.Width
                End If
            End If
        Catch ex As Exception
            Return x
        End Try
    End Function

    Private Sub frmVirtual_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Ensures a map is selected so the reload below has something to draw.
        If cmbMaps.Items.Count > 0 And cmbMaps.SelectedIndex = -1 Then
            cmbMaps.SelectedIndex = 0
        End If
        ' Reloads the map so labels are placed again at the new scale.
        cmbMaps_SelectedIndexChanged(sender, e)
    End Sub

    Private Sub butMapAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butMapAdd.Click
        'Add New Map
        Dim d As New dlgChange
        Dim q As New List(Of QuestionStructure)
        With q
            .Add(New QuestionStructure With {.InitialValue = "New Map Description", .FinalValue = "New Map Description", .QuestionLabel = "Description of Map", .Type = "T"c})
            ' Type "F" gives a file-browse question; its FinalValue holds the chosen path.
            .Add(New QuestionStructure With {.InitialValue = "Browse for new Map", .FinalValue = "", .QuestionLabel = "Location of Map", .Type = "F"c})
        End With

        d.lblInstructions.Text = "Browse for a new map and click on OK to load"
        d.Text = "Load New Map"
        d.CreateSections(q)
        Dim dr As DialogResult = d.ShowDialog
        If dr = Windows.Forms.DialogResult.OK Then
            Dim cd As String
            Dim cName As String
            ' Keeps only the file name.
            cName = IO.Path.GetFileName(d.q(1).FinalValue)
            ' A file of the same name already in the folder is reused rather than overwritten, so
            ' several maps may share one image file.
            If FileIO.FileSystem.FileExists(ProgramLocation & "\pictures\maps\".Replace("\", IO.Path.DirectorySeparatorChar) & cName) Then
                MsgBox("file: " & cName & vbCrLf & "already exists in the pictures folder. Will attach the existing map to this new location")
            Else
                FileIO.FileSystem.CopyFile(d.q(1).FinalValue, ProgramLocation & "\pictures\maps\".Replace("\", IO.Path.DirectorySeparatorChar) & cName)
            End If
            ExecuteQuery("Insert into Map (Description,Filename) Values (" & ToSqLTextOLE(d.q(0).FinalValue, "String") & "," & _
                         ToSqLTextOLE(cName, "String") & ")", dcSchool)
            cd = cmbMaps.Text
            ' Refreshes the combo and m from the database, then restores the previous selection by
            ' text.
            frmVirtual_Activated(sender, e)
            cmbMaps.Text = cd
            cmbMaps_SelectedIndexChanged(sender, e)
        End If
    End Sub

    Private Sub pbMap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbMap.Click

    End Sub
    Private Sub pbMap_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbMap.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' Places the marker label at the click point and opens the room menu just right of the
            ' cursor.
            newroom.Location = e.Location
            newroom.Text = "?"
            newroom.Visible = True
            newroom.BringToFront()
            mnuLocateRooms.Show(Control.MousePosition + New Point(10, 0))

        End If
    End Sub

    Private Sub mnuLocateRooms_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles mnuLocateRooms.ItemClicked
        Dim rmid As Integer
        ' Finds the room whose "description (code)" text equals the clicked menu item.
        rmid = Database.LookUpInfo("Select roomsID from rooms where RoomDescription + ' (' + RoomCode + ')' = " & ToSqLTextOLE(e.ClickedItem.Text, "String"), 0, 0, dcSchool)
        ' Moves that room to the current map at the marker's position, converted to image
        ' coordinates.
        ExecuteQuery("Update Rooms set MapID=" & ToSqLTextOLE(m(cmbMaps.SelectedIndex), "Integer") & ", xcoord= " & ToSqLTextOLE(ScaleBackMap(newroom.Left, "W"), "Integer") _
                     & " , ycoord= " & ToSqLTextOLE(ScaleBackMap(newroom.Top, "H"), "Integer") _
                     & " where roomsid = " & rmid, dcSchool)
        ' Reloads so the room appears as a draggable label and the marker can be hidden.
        cmbMaps_SelectedIndexChanged(sender, e)
        newroom.Visible = False
    End Sub

    Private Sub butMapRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butMapRemove.Click
        ' Remove the map from the list of available maps. Then rebuild the list
        If MsgBox("Are you sure you want to remove " & cmbMaps.Text & " from the list of available maps?", MsgBoxStyle.YesNo Or MsgBoxStyle.Critical Or MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then


            Dim pFile As String
            Dim indx As Integer
            pFile = LookUpInfo("Select filename from map where mapid=" & m(cmbMaps.SelectedIndex), 0, 0, dcSchool)
            If FileIO.FileSystem.FileExists(ProgramLocation & "\pictures\maps\".Replace("\", IO.Path.DirectorySeparatorChar) & pFile) Then
                ' Clears the shown image before any attempt to delete its file.
                pbMap.Image = Nothing
                ' The file is deleted only when exactly one map row refers to it, because other
                ' maps may share the same image.
                If FindRecords("Select * from map where filename = " & ToSqLTextOLE(pFile, "String"), dcSchool) = 1 Then
                    FileIO.FileSystem.DeleteFile(ProgramLocation & "\pictures\maps\".Replace("\", IO.Path.DirectorySeparatorChar) & pFile)
                End If
            End If
            ExecuteQuery("Delete  from map where mapid = " & m(cmbMaps.SelectedIndex), dcSchool)
            indx = cmbMaps.SelectedIndex
            frmVirtual_Activated(sender, e)
            ' Keeps the same position in the list when it still exists; otherwise the fallback
            ' from frmVirtual_Activated applies.
            If indx < cmbMaps.Items.Count Then cmbMaps.SelectedIndex = indx
        End If
    End Sub
End Class
