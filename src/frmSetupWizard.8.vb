' Runs the school-details, letterhead and map pages of the setup wizard. Choosing an LA code fills
' the school-number list from the SchoolList table. Choosing a school copies its stored fields
' into the txtSchool boxes, and SaveSchool then writes them, with the LA and school number, into
' currentschool. The year and gender checklists write their own encoded strings to the same table
' when validated. Letterhead images are fixed PNG files under the startup folder, and picChoice,
' set by the radio-button handler, tells the picture-box click which file to replace. Map rows
' live in the map table, and lMaps holds the mapid for each list index, so map queries rely on
' clbMaps and lMaps being refilled together.
Imports System.ComponentModel
Imports System.Data.OleDb

Partial Public Class frmSetupWizard
    Inherits SAForm

#Region "School Details"
    ''' <summary>
    ''' Cascades from LA to school: "Independent" reduces the school list to one entry, any other
    ''' value except the placeholder reloads the distinct Estab values for that LEA with the
    ''' placeholder first, and the placeholder leaves the school list as it was.
    ''' </summary>
    Private Sub cmbLA_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbLA.SelectedIndexChanged
        'fill the school number list with relevant schools stored in the schoollist table
        If cmbLA.Text = "Independent" Then
            cmbSchool.Items.Clear()
            cmbSchool.Items.Add("Independent")
            cmbSchool.Text = "Independent"
        ElseIf Not (cmbLA.Text = "[Choose an LA code]") Then
            ' Val turns the LA text into a number, so non-numeric text becomes 0 instead of raw
            ' text in the SQL, and appending "" turns a Nothing Text into an empty string.
            Database.FillListControl(cmbSchool, "Select Distinct Estab from SchoolList where LEA = " & Val(cmbLA.Text & "") & " order by Estab", Database.dcSchool, 0, {"[Choose a school number]"})
            ' Resets the school box to the placeholder prompt so a school number from the previous
            ' LA is not left showing.
            cmbSchool.Text = cmbSchool.Items(0)
        End If
    End Sub

    ''' <summary>
    ''' Loads the chosen school's row and copies it into seven detail boxes, where each box's Tag
    ''' names the SchoolList column it shows; SaveSchool then runs for every change, the placeholder
    ''' included.
    ''' </summary>
    Private Sub cmbSchool_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbSchool.SelectedIndexChanged

        Dim i As Integer
        Dim dt As DataTable
        If Not (cmbSchool.Text = "[Choose a school number]") Then
            ' For "Independent" both Val calls give 0, and the branch below clears the boxes
            ' whatever this lookup returns.
            dt = Database.GetDatabaseTable("Select * from SchoolList where LEA= " & Val(cmbLA.Text & "") & " AND Estab = " & Val(cmbSchool.Text & ""), Database.dcSchool)
            'if independent then clear out all fields
            If cmbSchool.Text = "Private" Or cmbSchool.Text = "Independent" Or dt Is Nothing Then 'This is a rather odd error. I have tried a coalesce(false) in the SQL and no avail. Unbelievable!
                'it is an independent school so clear out all the fields. Ensure school is committed to database.
                For i = 1 To 7
                    ' Clearing the boxes means SaveSchool writes empty strings to these columns.
                    gbSchool.Controls("txtSchool" & i).Text = ""
                Next
            ElseIf dt.Rows.Count > 0 Then
                For i = 1 To 7
                    ' The Tag doubles as the column name, so renaming a column means changing the
                    ' Tag too; ToString turns a DBNull field into an empty string.
                    gbSchool.Controls("txtSchool" & i).Text = dt.Rows(0).Item(gbSchool.Controls("txtSchool" & i).Tag).ToString & ""
                Next
            End If
        End If

        ' Runs on every school change, so currentschool follows the two combo boxes.
        SaveSchool()
    End Sub

    Private Sub lstYears_Validated(sender As Object, e As EventArgs) Handles lstYears.Validated
        'when validated from elsewhere commit the updates to the school table
        Dim y As String
        ' Ticked years are enclosed in slashes on both sides, e.g. ticking 7 and 8 gives "/7/8/",
        ' and nothing ticked gives "/".
        Dim strYears As String = "/"

        For Each y In lstYears.CheckedItems
            strYears &= y & "/"
        Next

        ' The update has no WHERE clause, so it sets NCYears on every row of currentschool.
        Database.ExecuteQuery("Update currentschool set NCYears =" & Database.ToSqLTextOLE(strYears, "String"), Database.dcSchool, False)

    End Sub
    Private Sub clbGenders_Validated(sender As Object, e As EventArgs) Handles clbGenders.Validated
        'when validated from elsewhere commit the updates to the school table
        Dim g As String
        Dim strGenders As String = ""

        For Each g In clbGenders.CheckedItems
            ' Keeps only the first letter of each ticked item, e.g. "Male" and "Female" give "MF";
            ' nothing ticked stores an empty string.
            strGenders &= Mid(g, 1, 1)
        Next

        Database.ExecuteQuery("Update currentschool set GenderRange =" & Database.ToSqLTextOLE(strGenders, "String"), Database.dcSchool, False)

    End Sub

    ''' <summary>
    ''' Builds one UPDATE whose SET list starts with Schoolnumber and LEA, then adds ", column =
    ''' value" for each txtSchool box, using its Tag as the column name.
    ''' </summary>
    Private Sub SaveSchool()
        Dim j As Integer
        Dim strSQL As String = ""
        ' The loop covers nine boxes, two more than the school lookup fills, so boxes 8 and 9 are
        ' saved with whatever text they hold.
        For j = 1 To 9
            strSQL &= " , " & gbSchool.Controls("txtSchool" & j).Tag & " = " & Database.ToSqLTextOLE(gbSchool.Controls("txtSchool" & j).Text, "String")
        Next
        ' If either combo holds non-numeric text, such as "Independent" or a placeholder prompt,
        ' the fixed codes 9999 and 999 are written instead.
        If Not (IsNumeric(cmbSchool.Text)) Or Not (IsNumeric(cmbLA.Text)) Then 'This means Private
            Database.ExecuteQuery("Update Currentschool set Schoolnumber=" & Database.ToSqLTextOLE(9999, "integer") & ",LEA=" & Database.ToSqLTextOLE(999, "integer") & strSQL, Database.dcSchool, False)
        Else
            Database.ExecuteQuery("Update Currentschool set Schoolnumber=" & Database.ToSqLTextOLE(cmbSchool.Text, "integer") & ",LEA=" & Database.ToSqLTextOLE(cmbLA.Text, "integer") & strSQL, Database.dcSchool, False)
        End If
    End Sub

    Private Sub clbMaps_SelectedIndexChanged(sender As Object, e As EventArgs) Handles clbMaps.SelectedIndexChanged
        Dim fs As System.IO.FileStream = Nothing
        Dim img As Image

        Try
            ' The path is the startup folder plus the Filename of the map row whose mapid lMaps
            ' holds for the selected index; Replace makes the folder separators match the host
            ' platform.
            fs = New System.IO.FileStream(Application.StartupPath & "\pictures\maps\".Replace("\", IO.Path.DirectorySeparatorChar) & Database.LookUpInfo("Select Filename from map where mapid = " & lMaps(clbMaps.SelectedIndex), 0, 0, Database.dcSchool), System.IO.FileMode.Open)
            ' Copying into a new Bitmap lets the stream be closed straight away without the
            ' picture depending on it.
            img = New Bitmap(Image.FromStream(fs))
            fs.Close()
            pbMaps.Image = img
        Catch ex As Exception
            If Not fs Is Nothing Then fs.Close()
            pbMaps.Image = Nothing
        End Try

    End Sub

#End Region
#Region "Letterheads"
    ''' <summary>
    ''' One handler serves three radio buttons: it records the sender's name in picChoice for
    ''' pbLogos_Click, then shows the matching letter image. The name lookup on sender is
    ''' late-bound.
    ''' </summary>
    Private Sub rbFooter_Click(sender As Object, e As EventArgs) Handles rbFooter.Click, rbHeader.Click, rbLogo.Click
        Dim fs As System.IO.FileStream = Nothing
        Dim img As Image
        With pbLogos
            Try
                ' picChoice is set before loading, so the next picture-box click knows which file
                ' to replace even if this file is missing.
                picChoice = sender.name
                Select Case sender.name
                    Case "rbLogo"
                        fs = New System.IO.FileStream(Application.StartupPath & "\pictures\letters\logo.png", System.IO.FileMode.Open)
                        img = New Bitmap(Image.FromStream(fs))
                        fs.Close()
                        .Image = img
                    Case "rbHeader"
                        fs = New System.IO.FileStream(Application.StartupPath & "\pictures\letters\header.png", System.IO.FileMode.Open)
                        img = New Bitmap(Image.FromStream(fs))
                        fs.Close()
                        .Image = img
                    Case "rbFooter"
                        fs = New System.IO.FileStream(Application.StartupPath & "\pictures\letters\footer.png", System.IO.FileMode.Open)
                        img = New Bitmap(Image.FromStream(fs))
                        fs.Close()
                        .Image = img
                    Case Else
                        .Image = Nothing
                End Select
            Catch ex As Exception
                If Not fs Is Nothing Then fs.Close()
                .Image = Nothing
            End Try
        End With

    End Sub
    ''' <summary>
    ''' The current image is disposed before the dialog opens, so if the user cancels, or picChoice
    ''' matches no case, the box stays blank.
    ''' </summary>
    Private Sub pbLogos_Click(sender As Object, e As EventArgs) Handles pbLogos.Click
        With ofdPictures
            .InitialDirectory = Application.StartupPath
            .FileName = ""
            .Filter = "Pictures Files|*.png;*.jpg;*.bmp;*.gif"
            Dim img As Image = pbLogos.Image
            pbLogos.Image = Nothing
            If Not (img Is Nothing) Then
                img.Dispose()
            End If
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                Select Case picChoice
                    Case "rbLogo"
                        ' Comparing the full paths catches the user picking the target file
                        ' itself.
                        If ofdPictures.FileName = Application.StartupPath & "\pictures\letters\logo.png" Then
                            MsgBox("You are trying to copy a file onto itself. Aborting copy process")
                        Else
                            Try
                                System.IO.File.Copy(ofdPictures.FileName, Application.StartupPath & "\pictures\letters\logo.png", True)
                                ' Passing the matching radio button as sender reloads the new
                                ' image and sets picChoice to the same value again.
                                rbFooter_Click(rbLogo, e)
                            Catch ex As Exception
                                MsgBox("Aborting copy process." & vbCrLf & "Message:" & vbCrLf & ex.Message)
                            End Try
                        End If
                    Case "rbHeader"
                        If ofdPictures.FileName = Application.StartupPath & "\pictures\letters\header.png" Then
                            MsgBox("You are trying to copy a file onto itself. Aborting copy process")
                        Else
                            Try
                                System.IO.File.Copy(ofdPictures.FileName, Application.StartupPath & "\pictures\letters\header.png", True)
                                rbFooter_Click(rbHeader, e)
                            Catch ex As Exception
                                MsgBox("Aborting copy process." & vbCrLf & "Message:" & vbCrLf & ex.Message)
                            End Try
                        End If
                    Case "rbFooter"
                        If ofdPictures.FileName = Application.StartupPath & "\pictures\letters\footer.png" Then
                            MsgBox("You are trying to copy a file onto itself. Aborting copy process")
                        Else
                            Try
                                System.IO.File.Copy(ofdPictures.FileName, Application.StartupPath & "\pictures\letters\footer.png", True)
                                rbFooter_Click(rbFooter, e)
                            Catch ex As Exception
                                MsgBox("Aborting copy process." & vbCrLf & "Message:" & vbCrLf & ex.Message)
                            End Try
                        End If
                End Select
            End If
        End With

    End Sub
#End Region
#Region "Maps"
    ''' <summary>
    ''' Replaces the selected map's image: it copies the chosen file into the maps folder under its
    ''' own name unless it is already there, stores only that name on the map row, then reloads the
    ''' preview.
    ''' </summary>
    Private Sub pbMaps_Click(sender As Object, e As EventArgs) Handles pbMaps.Click
        Dim dg As DialogResult
        If clbMaps.SelectedIndex < 0 Then Exit Sub
        With ofdPictures
            .InitialDirectory = Application.StartupPath
            .FileName = ""
            .Filter = "Pictures Files|*.png;*.jpg;*.bmp;*.gif"
            dg = .ShowDialog
            If dg = Windows.Forms.DialogResult.OK Then
                ' Mid from InStrRev keeps the separator and the file name, e.g. "...\plan.png"
                ' gives "\plan.png", which is appended to the maps folder to form the target path.
                If ofdPictures.FileName = Application.StartupPath & "\pictures\maps".Replace("\", IO.Path.DirectorySeparatorChar) & Mid(ofdPictures.FileName, InStrRev(ofdPictures.FileName, IO.Path.DirectorySeparatorChar)) Then
                    MsgBox("File already in folder")
                Else
                    System.IO.File.Copy(ofdPictures.FileName, Application.StartupPath & "\pictures\maps".Replace("\", IO.Path.DirectorySeparatorChar) & Mid(ofdPictures.FileName, InStrRev(ofdPictures.FileName, IO.Path.DirectorySeparatorChar)), True)
                End If
                ' Adding 1 skips the separator, so only "plan.png" is stored;
                ' clbMaps_SelectedIndexChanged joins it back onto the folder. It is stored even
                ' when the copy was skipped.
                Database.ExecuteQuery("Update map set filename=" & Database.ToSqLTextOLE(Mid(ofdPictures.FileName, InStrRev(ofdPictures.FileName, IO.Path.DirectorySeparatorChar) + 1), "String") & " where mapid=" & lMaps(clbMaps.SelectedIndex), Database.dcSchool, False)
                clbMaps_SelectedIndexChanged(clbMaps, e)
            End If
        End With

    End Sub
    ''' <summary>
    ''' Adds a map row with an empty filename, refills the list and lMaps together, and selects the
    ''' last item in mapID order.
    ''' </summary>
    Private Sub butMapAdd_Click(sender As Object, e As EventArgs) Handles butMapAdd.Click
        Dim strMapLocation As String 'Holds the map title to be entered into the database

        strMapLocation = InputBox("Enter New Location Description", "Maps", "New Location")

        ' InputBox returns an empty string on Cancel, so cancelling or entering nothing adds no
        ' row.
        If strMapLocation > "" Then
            Database.ExecuteQuery("Insert into map (Description,filename) values (" & Database.ToSqLTextOLE(strMapLocation, "String") & ",'')", Database.dcSchool, False)
            Database.FillListControlwithID(clbMaps, "Select * from Map order by mapID", Database.dcSchool, 2, lMaps, New String() {})
            clbMaps.SelectedIndex = clbMaps.Items.Count - 1
        End If
    End Sub
    ''' <summary>
    ''' Handles three cases: several maps ticked, one ticked, or none ticked but one selected. Each
    ''' asks for confirmation with No as the default, deletes by the lMaps id of each index, refills
    ''' the list and lMaps, then reselects an item.
    ''' </summary>
    Private Sub butMapRemove_Click(sender As Object, e As EventArgs) Handles butMapRemove.Click
        If clbMaps.Items.Count > 0 Then
            If clbMaps.CheckedItems.Count > 1 Then
                If MsgBox("Are you sure you wish to remove the " & clbMaps.CheckedItems.Count & " maps", MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Critical + MsgBoxStyle.YesNo, "Map removal") = MsgBoxResult.Yes Then
                    Dim x As Integer
                    ' The deletes read lMaps before the refill, so the indices still match the
                    ' rows shown while the loop runs.
                    For x = 0 To clbMaps.Items.Count - 1
                        If clbMaps.GetItemChecked(x) Then
                            Database.ExecuteQuery("Delete from map where mapid=" & lMaps(x), Database.dcSchool, False)
                        End If
                    Next x
                    Database.FillListControlwithID(clbMaps, "Select * from Map order by mapID", Database.dcSchool, 2, lMaps, New String() {})
                    If clbMaps.Items.Count > 0 Then clbMaps.SelectedIndex = 0
                End If
            ElseIf clbMaps.CheckedItems.Count = 1 Then
                If MsgBox("Are you sure you wish to remove the map " & clbMaps.CheckedItems(0), MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Critical + MsgBoxStyle.YesNo, "Map removal") = MsgBoxResult.Yes Then
                    Dim x As Integer
                    Dim y As Integer = 0
                    For x = 0 To clbMaps.Items.Count - 1
                        If clbMaps.GetItemChecked(x) Then
                            Database.ExecuteQuery("Delete from map where mapid=" & lMaps(x), Database.dcSchool, False)
                            y = x
                        End If
                    Next x
                    Database.FillListControlwithID(clbMaps, "Select * from Map order by mapID", Database.dcSchool, 2, lMaps, New String() {})
                    ' Reselects the same position, which now holds the next map. Deleting index 3
                    ' of 5 selects the new index 3, while deleting index 4 of 5 leaves four items,
                    ' so index 0 is chosen.
                    If clbMaps.Items.Count > y Then
                        clbMaps.SelectedIndex = y
                    ElseIf clbMaps.Items.Count > 0 Then
                        clbMaps.SelectedIndex = 0
                    End If

                End If
            ElseIf clbMaps.SelectedIndex >= 0 Then
                If MsgBox("Are you sure you wish to remove the map " & clbMaps.SelectedItem, MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Critical + MsgBoxStyle.YesNo, "Map removal") = MsgBoxResult.Yes Then
                    Dim x As Integer
                    ' The index is saved before the refill changes the list.
                    x = clbMaps.SelectedIndex
                    Database.ExecuteQuery("Delete from map where mapid=" & lMaps(clbMaps.SelectedIndex), Database.dcSchool, False)
                    Database.FillListControlwithID(clbMaps, "Select * from Map order by mapID", Database.dcSchool, 2, lMaps, New String() {})
                    If clbMaps.Items.Count > x Then
                        clbMaps.SelectedIndex = x
                    ElseIf clbMaps.Items.Count > 0 Then
                        clbMaps.SelectedIndex = 0
                    End If

                End If
            End If
        End If
    End Sub
#End Region
End Class
