''' <summary>
''' Lets the user edit, for each security level, the menu tree and button list the main menu draws,
''' and which staff hold that level. Every edit is written at once to the newmenus, newbuttons or
''' staff tables. Choosing a level in lstLevel rebuilds the whole view: the tree (top-level rows,
''' then MenuChildren recursing through filtered children), both staff lists and the buttons grid.
''' Selecting a tree node or grid row loads its details into a group box, and edits there are saved
''' with a one-column UPDATE. Nearly every action ends by calling lstLevel_SelectedIndexChanged to
''' rebuild, then reselects a node or row by its ID. Privilege and security values are
''' slash-delimited level lists such as "/3/255/".
''' </summary>
Public Class frmSetupMenus
    ''' <summary>
    ''' True while Load runs, so lvImages selection events write no image index to the database.
    ''' Cleared at the end of Load, on tree selection and when the image list gets focus.
    ''' </summary>
    Dim loadingFlag As Boolean
    Dim imcount As Integer
    ''' <summary>
    ''' Passed with cmbScreen to FillListControlwithID and later indexed by a combo's SelectedIndex
    ''' to get an ApplicationFormsID. Position N therefore has to match item N of the combo.
    ''' </summary>
    Dim lApp As New List(Of Integer)
    ''' <summary>
    ''' Numeric level of the current lstLevel entry, set on each rebuild. Staff add/remove and
    ''' button reordering read it rather than looking the level up again.
    ''' </summary>
    Dim CurrentSecurityLevel As Integer
    ''' <summary>
    ''' Rebuilding on activation picks up changes made elsewhere while the form was in the
    ''' background, but only once a level has been chosen.
    ''' </summary>
    Private Sub frmSetupMenus_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If lstLevel.SelectedIndex >= 0 Then
            lstLevel_SelectedIndexChanged(sender, e)
        End If

    End Sub

    Private Sub frmSetupMenus_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Raised before the lists are filled and cleared only at the end, so image selection
        ' handlers stay inert during the whole load.
        loadingFlag = True
        ' Levels are listed by description in SecurityLevel order. The numeric level is looked up
        ' again by description whenever one is chosen.
        FillListControl(lstLevel, "Select distinct Description,SecurityLevel from SecurityLevel order by SecurityLevel", dcSchool, 0)
        ' Filled from the same ordered query as lApp, so item N of cmbScreen and lApp(N) describe
        ' the same ApplicationForms row.
        FillListControlwithID(cmbScreen, "Select ApplicationFormsID, Description from ApplicationForms order by ApplicationFormsName", dcSchool, 1, lApp)
        ' Same rows in the same order as cmbScreen, which is why the menu handler can also index
        ' lApp with cmbScreenMenu.SelectedIndex.
        FillListControl(cmbScreenMenu, "Select ApplicationFormsID,Description from ApplicationForms order by ApplicationFormsName", dcSchool, 1)

        lblload.Visible = True
        pbrLoad.Visible = True
        pbrLoad.Visible = False
        pbrLoad.Maximum = 100
        pbrLoad.Visible = True

        pbrLoad.Refresh()
        Database.FreezeControl(lvImages)
        lvImages.LargeImageList = frmMenu.imlButtons
        lvImages.Items.Clear()

        ' One item per image in frmMenu.imlButtons, with the position as both text and image
        ' index. A selected item's Index is therefore the image number saved to the [image]
        ' columns.
        For imcount As Integer = 0 To frmMenu.imlButtons.Images.Count - 1
            lvImages.Items.Add(imcount.ToString, imcount)
            ' DoEvents lets the form repaint while a large image list is added.
            Application.DoEvents()
        Next
        UnFreezeControl(tvwMenus)
        UnFreezeControl(lvImages)
        ' Setting the first index raises lstLevel_SelectedIndexChanged, which builds the tree,
        ' staff lists and grid. With no levels they stay empty.
        If lstLevel.Items.Count > 0 Then
            lstLevel.SelectedIndex = 0
        End If
        loadingFlag = False
        tvwMenus.Visible = True
    End Sub

    ''' <summary>
    ''' Rebuilds the tree, both staff lists and the buttons grid for the chosen level. Most edit
    ''' handlers call this afterwards to refresh, so its queries define what the user sees after any
    ''' change.
    ''' </summary>
    Private Sub lstLevel_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstLevel.SelectedIndexChanged
        ' The level is found from the description text. If nothing is returned, the method exits
        ' and leaves the previous contents on screen.
        Dim temp As String = LookUpInfo("Select SecurityLevel from SecurityLevel where description=" _
                                        & ToSqLTextOLE(lstLevel.Text, "String"), 0, 0, dcSchool)
        Dim nodecount As Integer
        Dim cnt As Integer
        If temp Is Nothing Then
            Exit Sub
        End If
        Dim userlevel As Integer = Val(temp)
        CurrentSecurityLevel = userlevel
        ' Remembers the selected node's name, a menu ID, so the same node can be reselected after
        ' the tree is cleared. No selection, or the root, gives 0.
        If tvwMenus.SelectedNode Is Nothing OrElse tvwMenus.SelectedNode.Name = "SecurityLevel" Then
            nodecount = 0
        Else
            nodecount = tvwMenus.SelectedNode.Name
        End If
        ' Top-level rows are those with an empty or null parent; in Access SQL, & '' turns a Null
        ' into an empty string. These rows are not filtered by privilege; only their descendants
        ' are filtered, in MenuChildren.
        Dim dt As DataTable = GetDatabaseTable("Select * from newmenus where  (parent & '' = '' or parent is null) order by displayorder", dcSchool)
        tvwMenus.Nodes.Clear()
        ' Evaluates as (count = count) = True, so the small list is used only when it holds as
        ' many images as imlButtons, keeping indexes aligned between the two.
        If imlSmall.Images.Count = frmMenu.imlButtons.Images.Count = True Then
            tvwMenus.ImageList = imlSmall
        Else
            tvwMenus.ImageList = frmMenu.imlButtons
        End If
        'Add security level to the process
        If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
            ' The root is keyed "SecurityLevel" and every other node is keyed by its newMenusID.
            ' Other handlers rely on this and treat any other node name as an integer ID.
            tvwMenus.Nodes.Add("SecurityLevel", "Security Level: " & userlevel, 0)
            For cnt = 0 To dt.Rows.Count - 1
                With dt.Rows(cnt)
                    If Val(.Item("image")) > 0 Then
                        tvwMenus.Nodes("SecurityLevel").Nodes.Add(.Item("newMenusID") & "", .Item("Caption"), .Item("image"))
                    Else
                        tvwMenus.Nodes("SecurityLevel").Nodes.Add(.Item("newMenusID"), .Item("Caption"))
                    End If
                    ' Children are attached under the node just added, looked up again by its ID
                    ' key.
                    MenuChildren(.Item("newmenusID"), tvwMenus.Nodes("SecurityLevel").Nodes(.Item("newmenusid") & ""), userlevel)
                End With
            Next
            ' With nodecount 0 no node named "0" is normally found, so the selection falls back to
            ' the root. A remembered ID that still exists is reselected and expanded.
            If tvwMenus.Nodes.Find(nodecount, True).Length = 0 Then
                tvwMenus.SelectedNode = tvwMenus.Nodes(0)
            Else
                tvwMenus.SelectedNode = tvwMenus.Nodes.Find(nodecount, True)(0)
            End If
            tvwMenus.SelectedNode.Expand()
        End If

        'Setup staff list 
        FillListControl(lstStaff, "Select stffcode + ': ' + forename + ' ' + ucase(surname) from staff " _
                            & IIf(chkIncludeAllStaff.Checked, "", " where (Security like '%/" & userlevel & "/%' or security = " & _
                                  ToSqLTextOLE(userlevel, "string") & ")") & " order by surname,forename", dcSchool, 0)
        FillListControl(lstStaffOther, "Select stffcode + ': ' + forename + ' ' + ucase(surname) from staff " _
                            & IIf(chkIncludeAllStaff.Checked, "", " where not (Security like '%/" & userlevel & "/%' or security = " & _
                                  ToSqLTextOLE(userlevel, "string") & ")") & " order by surname,forename", dcSchool, 0)
        ' Buttons whose privilege contains /level/. With chkIncludeCommon ticked, rows containing
        ' /255/ are added and sorted after the level's own rows by the IIF key, then by
        ' buttonorder.
        dt = GetDatabaseTable("Select * from newbuttons " _
                              & IIf(chkIncludeCommon.Checked, " where privilege like " & ToSqLTextOLE("%/" & userlevel _
                              & "/%", "String") & " or privilege like '%/255/%' order by IIF(privilege like '%/255/%' ,1,0),buttonorder", _
                               " where privilege like " & ToSqLTextOLE("%/" & userlevel & "/%", "String") & " order by buttonorder"), dcSchool)
        ' Columns are rebuilt on each call. The hidden ID is column 0 and the Button text is
        ' column 1, positions that other handlers use directly.
        dgvButtons.Columns.Clear()
        dgvButtons.Columns.Add("newbuttonsid", "newbuttonsid")
        dgvButtons.Columns("newbuttonsid").Visible = False
        dgvButtons.Columns.Add("Button", "Button")
        Dim col As New DataGridViewImageColumn()
        col.Name = "Image"
        col.HeaderText = "Image"
        col.ImageLayout = DataGridViewImageCellLayout.Zoom
        dgvButtons.Columns.Add(col)
        For Each r As DataRow In dt.Rows
            ' An image number past the end of imlButtons shows image 0 instead. For example, with
            ' 40 images, Image 45 shows image 0.
            dgvButtons.Rows.Add(r("newbuttonsid"), r("Form"), frmMenu.imlButtons.Images.Item(IIf(r("Image") < frmMenu.imlButtons.Images.Count, _
                                                                                          r("Image"), 0)))
        Next
    End Sub

    ''' <summary>
    ''' Adds to node n every newmenus row whose parent is m and that is either in level l (or
    ''' common, when ticked) or has no formname, then recurses into each one. Rows without a form
    ''' are kept at every level, so grouping entries still show. It relies on parent links forming a
    ''' tree; each level of nesting adds one call.
    ''' </summary>
    Private Function MenuChildren(ByVal m As Integer, ByVal n As TreeNode, ByVal l As Integer) As Boolean
        ' The parent column is compared as text, so the numeric ID is converted to a string first.
        Dim sParent As String = m
        Dim cnt As Integer

        Dim dt As DataTable = GetDatabaseTable("Select * from newmenus where (privilege like " _
                                                & ToSqLTextOLE("%/" & l & "/%", "String") & IIf(chkIncludeCommon.Checked, _
                                                                                                " or privilege like '%/255/%'", "") & _
                                                                                                " or formname='' or formname is null) and parent =" _
                                                & ToSqLTextOLE(sParent, "string") & " order by displayorder", dcSchool)
        If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
            For cnt = 0 To dt.Rows.Count - 1
                With dt.Rows(cnt)
                    If Val(.Item("image")) > 0 Then
                        n.Nodes.Add(.Item("newmenusid") & "", .Item("Caption"), .Item("image"))
                        ' Setting SelectedImageIndex too keeps the icon the same when the node is
                        ' selected.
                        n.Nodes(.Item("newmenusid") & "").SelectedImageIndex = .Item("image")
                    Else
                        n.Nodes.Add(.Item("newmenusid") & "", .Item("Caption"), 7000)
                    End If
                    ' Recurses using the child node just added, found again by its ID key.
                    MenuChildren(.Item("newmenusid"), n.Nodes(.Item("newmenusid") & ""), l)
                End With
            Next
        End If

    End Function

    ''' <summary>
    ''' Shows the menu detail group for the chosen node and hides the button and staff groups, so
    ''' later image picks apply to menus only.
    ''' </summary>
    Private Sub tvwMenus_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvwMenus.AfterSelect
        gbButtonDetails.Visible = False
        gbStaffDetails.Visible = False
        ' Clearing the flag here lets image picks made after a selection be saved.
        loadingFlag = False

        ' Any node but the root holds a newmenus ID. The root only allows adding a top-level item.
        If Not e.Node.Name.StartsWith("Security") Then
            mnuMenuItemAdd.Visible = True
            mnuItemRemove.Visible = True
            Dim dt As DataTable = GetDatabaseTable("Select * from newmenus where newmenusid=" _
                              & ToSqLTextOLE(e.Node.Name, "Integer"), dcSchool)
            If Not dt Is Nothing Then
                If dt.Rows.Count > 0 Then
                    txtMenuName.Text = dt.Rows(0).Item("Caption")
                    ' Concatenating "" lets a Null parent compare as empty, so top-level items
                    ' show a blank parent.
                    If dt.Rows(0).Item("Parent") & "" > "" Then
                        txtMenuParent.Text = LookUpInfo("Select caption from newmenus where newmenusid=" _
                                                        & ToSqLTextOLE(dt.Rows(0).Item("Parent"), "integer"), 0, 0, dcSchool) & ""
                    Else
                        txtMenuParent.Text = ""
                    End If
                    Dim lImage As Integer = Val(dt.Rows(0).Item("image"))
                    ' The privilege string goes to FillSecurity with clbMenuSecurity, the same
                    ' checklist that clbMenuSecurity_ItemCheck writes back as a /a/b/ string.
                    FillSecurity(dt.Rows(0).Item("Privilege") & "", clbMenuSecurity)
                    ' An out-of-range image number shows image 0, matching the grid's fallback.
                    If lImage > frmMenu.imlButtons.Images.Count - 1 Then
                        picIcon.Image = frmMenu.imlButtons.Images.Item(0)
                    Else
                        picIcon.Image = frmMenu.imlButtons.Images.Item(lImage)
                    End If
                End If
            End If
            ' Follows formname to ApplicationForms.Description. The combo shows the description
            ' only if it is one of its items; otherwise the combo is cleared.
            If cmbScreenMenu.Items.Contains(LookUpInfo("Select Description from applicationforms where applicationformsname = " _
                                                   & ToSqLTextOLE(LookUpInfo("Select formname from newmenus where newmenusid =" & e.Node.Name, 0, 0, dcSchool) & "", "String"), 0, 0, dcSchool) _
                                        & "") Then
                cmbScreenMenu.Text = LookUpInfo("Select Description from applicationforms where applicationformsname = " _
                                               & ToSqLTextOLE(LookUpInfo("Select formname from newmenus where newmenusid =" & e.Node.Name, 0, 0, dcSchool) _
                                               & "", "String"), 0, 0, dcSchool) & ""
            Else
                cmbScreenMenu.Text = ""
            End If
            txtMenuAdminFlags.Text = dt.Rows(0).Item("Flags") & ""
            gbMenuDetails.Visible = True
        Else
            mnuMenuItemAdd.Visible = True
            mnuMenuDown.Visible = False
            mnuMenuUp.Visible = False
            mnuItemRemove.Visible = False
            gbMenuDetails.Visible = True
        End If
    End Sub

    Private Sub lvImages_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lvImages.DragDrop

    End Sub


    Private Sub lvImages_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvImages.GotFocus
        loadingFlag = False
    End Sub

    ''' <summary>
    ''' Saves the picked image to whichever detail group is open: the current grid button, the
    ''' selected menu node, or both. Each select handler hides the other group. The flag check keeps
    ''' events raised during Load from writing anything.
    ''' </summary>
    Private Sub lvImages_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvImages.SelectedIndexChanged, lvImages.ItemActivate
        If loadingFlag = True Then
            Exit Sub
        End If
        If gbButtonDetails.Visible AndAlso lvImages.SelectedItems.Count > 0 Then
            ExecuteQuery("Update newButtons set [image] = " _
                         & ToSqLTextOLE(lvImages.SelectedItems(0).Index, "String") & " Where newbuttonsid= " _
                         & ToSqLTextOLE(dgvButtons.CurrentRow.Cells("newbuttonsid").Value, "Integer"), dcSchool, False)
            ' The grid cell is updated in place, so no full rebuild is needed to show the new
            ' icon.
            CType(dgvButtons.CurrentRow.Cells("Image"), DataGridViewImageCell).Value = frmMenu.imlButtons.Images.Item(lvImages.SelectedItems(0).Index)
            ' Re-running the detail load refreshes picButtonIcon from the saved row.
            dgvButtons_CellContentClick(sender, New DataGridViewCellEventArgs(dgvButtons.CurrentCell.ColumnIndex, dgvButtons.CurrentCell.RowIndex))
        End If
        If gbMenuDetails.Visible AndAlso lvImages.SelectedItems.Count > 0 AndAlso tvwMenus.SelectedNode IsNot Nothing Then
            ExecuteQuery("Update newMenus set [image] = " _
                         & ToSqLTextOLE(lvImages.SelectedItems(0).Index, "String") & " Where newmenusid= " _
                         & ToSqLTextOLE(tvwMenus.SelectedNode.Name, "Integer"), dcSchool, False)
            ' Both indexes are set so the node shows the new icon whether or not it is selected.
            tvwMenus.SelectedNode.ImageIndex = lvImages.SelectedItems(0).Index
            tvwMenus.SelectedNode.SelectedImageIndex = lvImages.SelectedItems(0).Index
            ' Re-running AfterSelect refreshes picIcon from the database.
            tvwMenus_AfterSelect(sender, New TreeViewEventArgs(tvwMenus.SelectedNode))
        End If
        If gbStaffDetails.Visible Then
        End If

    End Sub

    ''' <summary>
    ''' Wired to both CellClick and CellContentClick. It loads the clicked row's button, found by
    ''' its hidden ID, into the button detail group and hides the other groups.
    ''' </summary>
    Private Sub dgvButtons_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvButtons.CellContentClick, dgvButtons.CellClick

        ' RowIndex -1 is the header row, which has no button behind it.
        If e.RowIndex = -1 Then
            Exit Sub
        End If
        gbMenuDetails.Visible = False
        gbStaffDetails.Visible = False

        Dim dt As DataTable = GetDatabaseTable("Select * from newbuttons where newbuttonsid=" _
                                               & ToSqLTextOLE(dgvButtons.Rows(e.RowIndex).Cells("newbuttonsid").Value, "Integer"), dcSchool)
        If Not dt Is Nothing Then
            If dt.Rows.Count > 0 Then
                txtButtonName.Text = dt.Rows(0).Item("Form")
                Dim lImage As Integer = Val(dt.Rows(0).Item("image"))
                ' Same checklist round-trip as for menus: clbButtonSecurity_ItemCheck rebuilds the
                ' privilege string from these ticks.
                FillSecurity(dt.Rows(0).Item("Privilege"), clbButtonSecurity)
                If lImage > frmMenu.imlButtons.Images.Count - 1 Then
                    picButtonIcon.Image = frmMenu.imlButtons.Images.Item(0)
                Else
                    picButtonIcon.Image = frmMenu.imlButtons.Images.Item(lImage)
                End If
            End If
        End If

        ' formname is followed through ApplicationForms to a description, and the combo shows it
        ' only when that description is one of its items.
        If cmbScreen.Items.Contains(LookUpInfo("Select Description from applicationforms where applicationformsname = " _
                                               & ToSqLTextOLE(LookUpInfo("Select formname from newbuttons where newbuttonsid =" & dt.Rows(0).Item("newbuttonsid"), 0, 0, dcSchool) & "", "String"), 0, 0, dcSchool) & "") Then
            cmbScreen.Text = LookUpInfo("Select Description from applicationforms where applicationformsname = " _
                                       & ToSqLTextOLE(LookUpInfo("Select formname from newbuttons where newbuttonsid =" & dt.Rows(0).Item("newbuttonsid"), 0, 0, dcSchool) & "", "String"), 0, 0, dcSchool) & ""
        Else
            cmbScreen.Text = ""
        End If
        txtButtonAdminFlags.Text = dt.Rows(0).Item("Flags") & ""
        gbButtonDetails.Visible = True
    End Sub


    Private Sub picButtonIcon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picButtonIcon.Click
    End Sub

    ''' <summary>
    ''' Rebuilds the main menu first, then reruns Load, so the lists and icon list here are reloaded
    ''' from frmMenu's refreshed images.
    ''' </summary>
    Private Sub butRestart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butRestart.Click
        'Cant seam to reload the icons so just restart this module
        frmMenu.SetupMenus()
        frmSetupMenus_Load(sender, e)
    End Sub

    ''' <summary>
    ''' One handler for three controls. The late-bound sender.name picks the column, each case
    ''' builds a single "[col] = value" clause, and one UPDATE writes it to the current grid row's
    ''' button.
    ''' </summary>
    Private Sub txtButtonName_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtButtonName.Validated, txtButtonAdminFlags.Validated, cmbScreen.SelectedIndexChanged
        Dim sButtonName As String = ""
        If dgvButtons.CurrentRow Is Nothing Then
            Exit Sub
        End If
        ' Column 0 holds the ID. Rows with an ID of 0 or less are not written.
        Dim iButtonID As Integer = dgvButtons.CurrentRow.Cells("newButtonsID").Value
        If iButtonID > 0 Then
            Select Case sender.name
                Case "txtButtonName"
                    sButtonName = " [Form] = " _
                                & ToSqLTextOLE(txtButtonName.Text, "String")
                    dgvButtons.CurrentRow.Cells(1).Value = txtButtonName.Text
                Case "txtButtonPrivilege"
                Case "txtButtonAdminFlags"
                    sButtonName = " [Flags] = " _
                                & ToSqLTextOLE(txtButtonAdminFlags.Text, "String")
                Case "cmbScreen"
                    ' Text typed into the combo that matches no item is cleared, so only listed
                    ' forms can be saved. A cleared combo then stores an empty FormName.
                    If cmbScreen.Items.Contains(cmbScreen.Text) Then
                    Else
                        cmbScreen.Text = ""
                    End If
                    If cmbScreen.SelectedIndex >= 0 Then
                        ' Maps combo index to lApp to ApplicationFormsID to ApplicationFormsName,
                        ' and stores the name, not the description, in FormName.
                        sButtonName = " [FormName] = " _
                                    & ToSqLTextOLE(LookUpInfo("Select ApplicationFormsName from ApplicationForms where ApplicationFormsID=" _
                                                              & lApp(cmbScreen.SelectedIndex), 0, 0, dcSchool) & "", "String")

                    Else
                        sButtonName = " [FormName] = ''"
                    End If
                    dgvButtons.CurrentRow.Cells(1).Value = txtButtonName.Text
            End Select
            ExecuteQuery("Update newButtons set " & sButtonName _
                         & " Where newButtonsID=" & iButtonID, dcSchool, False)

        End If
    End Sub

    ''' <summary>
    ''' Same pattern as the button handler, applied to the selected tree node. The root's name
    ''' "SecurityLevel" gives Val 0, so nothing is written while the root is selected.
    ''' </summary>
    Private Sub txtMenuName_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMenuName.Validated, txtMenuAdminFlags.Validated, cmbScreenMenu.SelectedIndexChanged
        Dim sMenuName As String = ""
        Dim iMenuID As Integer = Val(tvwMenus.SelectedNode.Name)
        If iMenuID > 0 Then
            Select Case sender.name
                Case "txtMenuName"
                    sMenuName = " [Caption] = " _
                                & ToSqLTextOLE(txtMenuName.Text, "String")


                Case "txtMenuPrivilege"
                Case "txtMenuAdminFlags"
                    sMenuName = " [Flags] = " _
                                & ToSqLTextOLE(txtMenuAdminFlags.Text, "String")

                Case "cmbScreenMenu"
                    If cmbScreenMenu.Items.Contains(cmbScreenMenu.Text) Then
                    Else
                        cmbScreenMenu.Text = ""
                    End If
                    If cmbScreenMenu.SelectedIndex >= 0 Then
                        ' Sets FormName and also [menu] to "mnu" plus the form name from its
                        ' fourth character on. For example, a form named frmStaff gives mnuStaff.
                        ' The Else branch clears FormName only and leaves [menu] as it was.
                        sMenuName = " [FormName] = " _
                                    & ToSqLTextOLE(LookUpInfo("Select ApplicationFormsName from ApplicationForms where ApplicationFormsID=" _
                                                              & lApp(cmbScreenMenu.SelectedIndex), 0, 0, dcSchool) & "", "String") _
                                                    & ", [menu]= " _
                                                    & ToSqLTextOLE("mnu" & Mid(LookUpInfo("Select ApplicationFormsName from ApplicationForms where ApplicationFormsID=" _
                                                              & lApp(cmbScreenMenu.SelectedIndex), 0, 0, dcSchool), 4) & "", "String")
                    Else
                        sMenuName = " [FormName] = ''"
                    End If
            End Select
            ExecuteQuery("Update newMenus set " & sMenuName _
                           & " Where newMenusID=" & iMenuID, dcSchool, False)
        End If
    End Sub

    ''' <summary>
    ''' Either checkbox changes the filters the rebuild uses, so both simply rebuild.
    ''' </summary>
    Private Sub chkIncludeCommon_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkIncludeCommon.CheckedChanged, chkIncludeAllStaff.CheckedChanged
        lstLevel_SelectedIndexChanged(sender, e)
    End Sub

    Private Sub txtButtonPrivilege_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Re-running AfterSelect on focus brings the menu details group back after the grid had
    ''' replaced it with the button group.
    ''' </summary>
    Private Sub tvwMenus_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tvwMenus.GotFocus
        If tvwMenus.SelectedNode IsNot Nothing Then
            tvwMenus_AfterSelect(tvwMenus, New TreeViewEventArgs(tvwMenus.SelectedNode))
        End If
    End Sub

    ''' <summary>
    ''' A right-click selects the node under the mouse and opens the menu context strip. Up is
    ''' hidden on the first sibling and Down on the last; the reorder handler depends on that. For
    ''' the root, the visibility set by AfterSelect stands.
    ''' </summary>
    Private Sub tvwMenus_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles tvwMenus.NodeMouseClick
        If e.Button = Windows.Forms.MouseButtons.Right Then
            tvwMenus.SelectedNode = e.Node
            If e.Node.Parent Is Nothing Then
            Else
                If (e.Node.Parent.FirstNode Is e.Node) Then
                    mnuMenuUp.Visible = False
                Else
                    mnuMenuUp.Visible = True
                End If
                If (e.Node.Parent.LastNode Is e.Node) Then
                    mnuMenuDown.Visible = False
                Else
                    mnuMenuDown.Visible = True
                End If
            End If
            mnuMenus.Show(MousePosition + New Point(10, 10))
        End If
    End Sub


    ''' <summary>
    ''' Inserts a new menu under the selected node, or at top level when the root is selected. An
    ''' empty caption from Cancel, or the unchanged default text, adds nothing.
    ''' </summary>
    Private Sub mnuMenuItemAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMenuItemAdd.Click
        Dim sName As String = InputBox("Enter Caption for Menu", _
                                       "Menu Creation", "New Menu") & ""
        Dim iParent As Integer
        'Add the item to the current selected node's children
        If (sName > "") And ((sName <> "New Menu")) Then
            'Insert the new item into the database
            iParent = Val(tvwMenus.SelectedNode.Name)
            If iParent > 0 Then
                Dim lValue As Integer = Val(LookUpInfo("select displayorder from newmenus where parent=" _
                             & ToSqLTextOLE(iParent, "String") & " order by displayorder desc ", 0, 0, dcSchool) & "")
                If lValue = 0 Then
                    ' New menus start with privilege /255/254/, so they match the common filter.
                    ' lValue is the highest displayorder among the parent's existing children.
                    ExecuteQuery("Insert into Newmenus ([Caption],[Parent],[displayorder],[image],[privilege],[menu]) values (" _
                        & ToSqLTextOLE(sName, "String") & "," & ToSqLTextOLE(iParent, "String") & ",0,0,'/255/254/','mnu')", dcSchool, False)
                Else
                    ' Example: existing children at displayorder 1, 2 and 5 give lValue 5, so the
                    ' new item gets 6 and sorts last.
                    ExecuteQuery("Insert into Newmenus ([Caption],[Parent],[displayorder],[image],[privilege],[menu]) values (" _
                                        & ToSqLTextOLE(sName, "String") & "," & ToSqLTextOLE(iParent, "String") & "," & lValue + 1 _
                                        & ",0,'/255/254/','mnu')", dcSchool, False)
                End If
            Else
                ' Top-level items are inserted with no parent and displayorder 0.
                ExecuteQuery("Insert into Newmenus ([Caption],[displayorder],[image],[privilege],[menu]) values (" _
                             & ToSqLTextOLE(sName, "String") & ",0,0,'/255/254/','mnu')", dcSchool, False)
            End If
            ' After the rebuild, the parent's first child node is selected. When the root was the
            ' target, iParent 0 matches no node and the rebuilt selection stays.
            lstLevel_SelectedIndexChanged(sender, e)
            If tvwMenus.Nodes.Find(iParent, True).Length > 0 Then
                tvwMenus.SelectedNode = tvwMenus.Nodes.Find(iParent, True)(0).FirstNode
            End If
        End If
    End Sub

    ''' <summary>
    ''' Serves both Up and Down. It renumbers every sibling 1..n in displayorder, newmenusid order
    ''' and swaps the selected item with its neighbour; ties are broken by ID. Example Up on C in
    ''' A,B,C: A=1, B=2, then C=2 and B=3. Example Down on A: C=3, B=2, then A=2 and B=1. It relies
    ''' on the context menu hiding Up on the first sibling and Down on the last.
    ''' </summary>
    Private Sub mnuMenuUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMenuUp.Click, mnuMenuDown.Click
        Dim dt As DataTable = GetDatabaseTable("Select * from newmenus where newmenusid=" _
                                               & ToSqLTextOLE(tvwMenus.SelectedNode.Name, "Integer"), dcSchool)
        ' The ID is kept so the moved node can be found and reselected after the rebuild.
        Dim menuID As Integer = tvwMenus.SelectedNode.Name

        If dt.Rows.Count > 0 Then
            Dim dt1 As DataTable
            ' The root's children are the top-level rows, whose parent is null or empty, so they
            ' need their own query.
            If tvwMenus.SelectedNode.Parent.Name <> "SecurityLevel" Then
                dt1 = GetDatabaseTable("Select * from newmenus where [parent]=" _
                                                  & ToSqLTextOLE(tvwMenus.SelectedNode.Parent.Name, "string") _
                                                  & "   order by displayorder,newmenusid", dcSchool)
            Else
                dt1 = GetDatabaseTable("Select * from newmenus where ([parent] is null  or [parent]='') order by displayorder,newmenusid", dcSchool)
            End If
            If dt1.Rows.Count > 0 Then
                Dim blnChange As Boolean = False
                ' Up walks forward and Down walks backward, so the neighbour's plain renumbering
                ' runs before the swap overwrites it.
                For cnt As Integer = IIf(sender Is mnuMenuUp, 1, dt1.Rows.Count) To IIf(sender Is mnuMenuUp, dt1.Rows.Count, 1) Step IIf(sender Is mnuMenuUp, 1, -1)
                    If dt1.Rows(cnt - 1).Item("newmenusid") = tvwMenus.SelectedNode.Name Then
                        If sender Is mnuMenuUp Then
                            ExecuteQuery("Update newmenus set displayorder =" & (cnt - 1) & " where newmenusid = " _
                                         & tvwMenus.SelectedNode.Name, dcSchool, False)
                            ExecuteQuery("Update newmenus set displayorder =" & (cnt) & " where newmenusid = " _
                                        & dt1.Rows(cnt - 2).Item("newmenusid"), dcSchool, False)
                        Else
                            ExecuteQuery("Update newmenus set displayorder =" & (cnt + 1) & " where newmenusid = " _
                                         & tvwMenus.SelectedNode.Name, dcSchool, False)
                            ExecuteQuery("Update newmenus set displayorder =" & (cnt) & " where newmenusid = " _
                                        & dt1.Rows(cnt).Item("newmenusid"), dcSchool, False)
                        End If

                    Else
                        ExecuteQuery("Update newmenus set displayorder =" & (cnt) & " where newmenusid = " _
                                  & dt1.Rows(cnt - 1).Item("newmenusid"), dcSchool, False)
                    End If
                Next
            End If
        End If
        lstLevel_SelectedIndexChanged(sender, e)
        If tvwMenus.Nodes.Find(menuID, True).Length > 0 Then
            tvwMenus.SelectedNode = tvwMenus.Nodes.Find(menuID, True)(0)
        End If
    End Sub
    ''' <summary>
    ''' Uses SelectedValueChanged, MouseUp and KeyUp, which fire after a tick has changed, so
    ''' CheckedItems already includes the click.
    ''' </summary>
    Private Sub clbButtonSecurity_ItemCheck(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles clbButtonSecurity.SelectedValueChanged, clbButtonSecurity.MouseUp, clbButtonSecurity.KeyUp
        Dim sSecurity As String
        Dim iButtonID As Integer = dgvButtons.CurrentRow.Cells("newbuttonsid").Value
        If iButtonID > 0 Then
            If clbButtonSecurity.CheckedItems.Count > 0 Then
                ' Builds "/a/b/" from the ticked levels in list order; for example, ticking 3 and
                ' 255 gives "/3/255/". With nothing ticked, the privilege is emptied and the
                ' button matches no level filter.
                sSecurity = "/"
                For Each sSec As String In clbButtonSecurity.CheckedItems
                    sSecurity = sSecurity & sSec & "/"
                Next
                ExecuteQuery("update newButtons set privilege =" _
                             & ToSqLTextOLE(sSecurity, "String") _
                             & " where newButtonsid=" & iButtonID, dcSchool, False)
            Else
                ExecuteQuery("update newButtons set privilege ='' where newButtonsid=" & iButtonID, dcSchool, False)
            End If
        End If
    End Sub
    Private Sub clbMenuSecurity_ItemCheck(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles clbMenuSecurity.SelectedValueChanged, clbMenuSecurity.MouseUp, clbMenuSecurity.KeyUp
        Dim sSecurity As String
        Dim iMenuID As Integer
        ' The root has no newmenus row, so edits are ignored while it is selected.
        If tvwMenus.SelectedNode IsNot Nothing AndAlso tvwMenus.SelectedNode.Name <> "SecurityLevel" Then
            iMenuID = tvwMenus.SelectedNode.Name
            If clbMenuSecurity.CheckedItems.Count > 0 Then
                ' Same "/a/b/" format the tree and grid queries match with like '%/level/%'.
                sSecurity = "/"
                For Each sSec As String In clbMenuSecurity.CheckedItems
                    sSecurity = sSecurity & sSec & "/"
                Next
                ExecuteQuery("update newmenus set privilege =" _
                             & ToSqLTextOLE(sSecurity, "String") _
                             & " where newmenusid=" & iMenuID, dcSchool, False)
            Else
                ExecuteQuery("update newmenus set privilege ='' where newmenusid=" & iMenuID, dcSchool, False)
            End If

        End If
    End Sub

    Private Sub cmbScreen_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbScreen.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Deletes the selected menu, then repeatedly deletes orphans, meaning rows with a non-empty
    ''' parent that matches no existing ID, until the check query finds none. Each pass removes at
    ''' least the children of the rows deleted before it, so a chain A &gt; B &gt; C goes A, then B,
    ''' then C. Orphans left elsewhere are cleared too.
    ''' </summary>
    Private Sub mnuItemRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuItemRemove.Click
        Dim temp As Integer
        Dim menuID As Integer
        If tvwMenus.SelectedNode Is Nothing OrElse tvwMenus.SelectedNode.Name = "SecurityLevel" Then
            MsgBox("No menu item has been selected")
            Exit Sub
        Else
            menuID = Val(tvwMenus.SelectedNode.Name)
            ' A top-level node's parent is the root, whose name gives Val 0; that leads to
            ' selecting the root afterwards.
            temp = Val(tvwMenus.SelectedNode.Parent.Name)
            ' Only Yes deletes. No is the default button, and Cancel also leaves everything
            ' unchanged.
            If MsgBox("Are you sure you want to remove the menu " & LookUpInfo("Select caption from newmenus where newmenusid=" & menuID, 0, 0, dcSchool) & " and any submenus?", MsgBoxStyle.YesNoCancel + MsgBoxStyle.Exclamation + MsgBoxStyle.DefaultButton2, "Remove Menu") = MsgBoxResult.Yes Then
                ExecuteQuery("Delete from newmenus where  newmenus.newmenusid =" & menuID, dcSchool, False)
                Do
                    ' Val turns the text parent column into a number so it can be joined to
                    ' newmenusid.
                    ExecuteQuery("  DELETE newmenus.* FROM newmenus WHERE newmenusid in  (SELECT newmenus.newmenusid from newmenus left join newmenus as mn2 on val(newmenus.[parent])=mn2.newmenusid  where ( newmenus.[parent] +''>'') and mn2.newmenusid is null)  ", dcSchool, False)

                Loop While FindRecords("SELECT newmenus.newmenusid from newmenus left join newmenus as mn2 on val(newmenus.[parent])=mn2.newmenusid  where ( newmenus.[parent] +''>'') and mn2.newmenusid is null ", dcSchool) > 0
                lstLevel_SelectedIndexChanged(sender, e)
                ' Afterwards, the parent's first remaining child is selected, or the parent itself
                ' when it has none left.
                If temp > 0 Then
                    If tvwMenus.Nodes.Find(temp, True)(0).FirstNode Is Nothing Then
                        tvwMenus.SelectedNode = tvwMenus.Nodes.Find(temp, True)(0)
                    Else
                        tvwMenus.SelectedNode = tvwMenus.Nodes.Find(temp, True)(0).FirstNode
                    End If
                Else
                    tvwMenus.SelectedNode = tvwMenus.Nodes(0)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reparents every ticked node under the selected node. With the root selected, temp 0 writes
    ''' an empty parent, making the ticked items top-level.
    ''' </summary>
    Private Sub MoveSelectedMenusHereToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MoveSelectedMenusHereToolStripMenuItem.Click
        Dim temp As Integer
        Dim selMenus As List(Of TreeNode)
        If tvwMenus.SelectedNode Is Nothing Then
            MsgBox("No menu item has been selected")
            Exit Sub
        End If
        temp = Val(tvwMenus.SelectedNode.Name)
        ' Collects ticked nodes at every depth. A ticked child of a ticked parent is also moved
        ' straight under the target, so it leaves its old parent.
        selMenus = GetCheck(tvwMenus.Nodes)
        If selMenus.Count > 0 Then

            If MsgBox("Are you sure you want to move the ticked menu" & IIf(selMenus.Count > 1, "s", "") & " under the selected menu?", _
                      MsgBoxStyle.YesNoCancel + MsgBoxStyle.Exclamation + MsgBoxStyle.DefaultButton2, _
                      "Move Menu" & IIf(selMenus.Count > 1, "s", "")) = MsgBoxResult.Yes Then
                For Each tnMenu As TreeNode In selMenus
                    ExecuteQuery("Update newmenus set parent = " _
                             & ToSqLTextOLE(IIf(temp = 0, "", temp), "String") & " where  newmenus.newmenusid =" _
                              & tnMenu.Name, dcSchool, False)
                Next
                lstLevel_SelectedIndexChanged(sender, e)
                If temp > 0 Then
                    ' After the rebuild, the root is selected when the target now has children.
                    If tvwMenus.Nodes.Find(temp, True)(0).FirstNode IsNot Nothing Then
                        tvwMenus.SelectedNode = tvwMenus.Nodes(0)
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Depth-first and parent-first, so each node comes before its descendants.
    ''' </summary>
    Private Function GetCheck(ByVal node As TreeNodeCollection) As List(Of TreeNode)
        Dim lReturn As New List(Of TreeNode)
        For Each vr As TreeNode In node
            If vr.Checked Then
                lReturn.Add(vr)
            End If
            lReturn.AddRange(GetCheck(vr.Nodes))
        Next
        Return lReturn
    End Function

    ''' <summary>
    ''' Reloads the current row's details into the button group when the grid gains focus, mirroring
    ''' tvwMenus_GotFocus.
    ''' </summary>
    Private Sub dgvButtons_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvButtons.GotFocus
        If dgvButtons.Rows.Count > 0 AndAlso dgvButtons.CurrentRow.Index >= 0 Then
            dgvButtons_CellContentClick(dgvButtons, New DataGridViewCellEventArgs(dgvButtons.CurrentCell.ColumnIndex, dgvButtons.CurrentCell.RowIndex))
        End If
    End Sub

    Private Sub ContextMenuStrip1_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles mnuButtonsMenu.Opening

    End Sub

    ''' <summary>
    ''' Serves both Up and Down and uses the same renumber-and-swap walk as mnuMenuUp_Click, on
    ''' buttonorder. Example Up on Z in X(1), Y(1), Z(3), ties broken by ID: X=1, Y=2, then Z=2 and
    ''' Y=3. It relies on CellMouseDown hiding Up on the first row and Down on the last.
    ''' </summary>
    Private Sub mnuButtonMoveUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuButtonMoveUp.Click, mnuButtonMoveDown.Click
        Dim dt As DataTable = GetDatabaseTable("Select * from newbuttons where newbuttonsid=" _
                                            & ToSqLTextOLE(dgvButtons.CurrentRow.Cells(0).Value, "Integer"), dcSchool)
        ' Column 0 is the hidden newbuttonsid column.
        Dim buttonID As Integer = dgvButtons.CurrentRow.Cells(0).Value
        ' The row index is kept so the selection can follow the moved button after the grid is
        ' rebuilt.
        Dim lSelRow As Integer = dgvButtons.CurrentRow.Index
        If dt.Rows.Count > 0 Then
            Dim lLevel As Integer
            ' The sibling set is found from the selected security level.
            ' Moving only reorders correctly when that set and its order match the rows shown in
            ' the grid.
            lLevel = CurrentSecurityLevel

            Dim dt1 As DataTable
            ' With common buttons ticked, /255/ rows sort after the level's own rows, matching the
            ' grid order built in lstLevel_SelectedIndexChanged.
            If chkIncludeCommon.Checked Then
                dt1 = GetDatabaseTable("Select * from newbuttons where privilege like '%/" _
                                                & lLevel & "/%'  or privilege like '%/255/%' order by iif(privilege like '%/255/%',1,0), buttonorder,newbuttonsid", dcSchool)
            Else
                dt1 = GetDatabaseTable("Select * from newbuttons where privilege like '%/" _
                                                & lLevel & "/%' order by buttonorder,newbuttonsid", dcSchool)
            End If
            If dt1 IsNot Nothing AndAlso dt1.Rows.Count > 0 Then
                Dim blnChange As Boolean = False
                For cnt As Integer = IIf(sender Is mnuButtonMoveUp, 1, dt1.Rows.Count) To IIf(sender Is mnuButtonMoveUp, dt1.Rows.Count, 1) Step IIf(sender Is mnuButtonMoveUp, 1, -1)
                    If dt1.Rows(cnt - 1).Item("newbuttonsid") = buttonID Then
                        If sender Is mnuButtonMoveUp Then
                            ExecuteQuery("Update newButtons set buttonorder =" & (cnt - 1) & " where newButtonsid = " _
                                         & buttonID, dcSchool, False)
                            ExecuteQuery("Update newButtons set buttonorder =" & (cnt) & " where newButtonsid = " _
                                        & dt1.Rows(cnt - 2).Item("newButtonsid"), dcSchool, False)
                        Else
                            ExecuteQuery("Update newButtons set buttonorder =" & (cnt + 1) & " where newButtonsid = " _
                                         & buttonID, dcSchool, False)
                            ExecuteQuery("Update newButtons set buttonorder =" & (cnt) & " where newButtonsid = " _
                                        & dt1.Rows(cnt).Item("newButtonsid"), dcSchool, False)
                        End If

                    Else
                        ExecuteQuery("Update newButtons set buttonorder =" & (cnt) & " where newButtonsid = " _
                                  & dt1.Rows(cnt - 1).Item("newButtonsid"), dcSchool, False)
                    End If
                Next
                ' After the rebuild, the row one below or above the old position holds the moved
                ' button, and re-running GotFocus loads its details.
                lstLevel_SelectedIndexChanged(sender, e)
                If sender Is mnuButtonMoveDown Then
                    dgvButtons.CurrentCell = dgvButtons(1, lSelRow + 1)
                Else
                    dgvButtons.CurrentCell = dgvButtons(1, lSelRow - 1)
                End If

                dgvButtons_GotFocus(sender, e)
            End If
        End If
    End Sub

    ''' <summary>
    ''' A right-click makes the clicked cell current so Move and Remove act on that row. Up shows
    ''' from the second row and Down until the second-to-last. On the header, the other items are
    ''' hidden. With an empty grid, the menu opens for any mouse button.
    ''' </summary>
    Private Sub dgvButtons_CellMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvButtons.CellMouseDown
        If dgvButtons.Rows.Count > 0 Then
            If e.Button = Windows.Forms.MouseButtons.Right Then
                If e.RowIndex >= 0 Then
                    mnuButtonRemove.Visible = True
                    dgvButtons.CurrentCell = dgvButtons(e.ColumnIndex, e.RowIndex)
                    mnuButtonMoveUp.Visible = e.RowIndex > 0
                    mnuButtonMoveDown.Visible = e.RowIndex < dgvButtons.Rows.Count - 1
                    mnuButtonsMenu.Show(MousePosition + New Point(10, 10))
                Else
                    mnuButtonMoveUp.Visible = False
                    mnuButtonMoveDown.Visible = False
                    mnuButtonRemove.Visible = False
                    mnuButtonsMenu.Show(MousePosition + New Point(10, 10))
                End If
            End If
        Else
            mnuButtonMoveUp.Visible = False
            mnuButtonMoveDown.Visible = False
            mnuButtonRemove.Visible = False
            mnuButtonsMenu.Show(MousePosition + New Point(10, 10))
        End If
    End Sub

    ''' <summary>
    ''' Adds a button visible only at the selected level, with privilege "/level/", image 0 and
    ''' buttonorder 0. A blank or unchanged default title adds nothing.
    ''' </summary>
    Private Sub mnuButtonAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuButtonAdd.Click
        Dim sName As String = InputBox("Enter title for new button", _
                               "New Button", "New Button")
        If (Trim(sName) > "") And ((Trim(sName) <> "New Button")) Then
            'Insert the new item into the database
            Dim temp As String
            Dim lLevel As Integer = 0
            temp = LookUpInfo("Select SecurityLevel from SecurityLevel where description=" _
                              & ToSqLTextOLE(lstLevel.Text, "String"), 0, 0, dcSchool)
            ' If the level lookup returns nothing, lLevel stays 0 and the button is saved with
            ' "/0/".
            If temp Is Nothing Then
            Else
                lLevel = Val(temp)
            End If
            ExecuteQuery("insert into newbuttons (privilege,[Form],[image],buttonorder) values ('/" & lLevel _
                         & "/', " & ToSqLTextOLE(sName, "string") & ",0,0)", dcSchool, False)
            lstLevel_SelectedIndexChanged(sender, e)
            dgvButtons_GotFocus(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Deletes the current button after confirmation. No is the default button.
    ''' </summary>
    Private Sub mnuButtonRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuButtonRemove.Click
        If dgvButtons.Rows.Count > 0 AndAlso dgvButtons.CurrentRow.Index >= 0 Then
            Dim lSelRow As Integer = dgvButtons.CurrentRow.Index
            Dim ID As Integer = dgvButtons.CurrentRow.Cells(0).Value
            If MsgBox("Do you wish to remove the button " & dgvButtons.CurrentRow.Cells(1).Value, _
                      MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Button Removal") = MsgBoxResult.Yes Then
                ExecuteQuery("Delete from newbuttons where newbuttonsid=" & ID, dcSchool, False)
                lstLevel_SelectedIndexChanged(sender, e)
                dgvButtons_GotFocus(sender, e)
                ' Keeps the selection at the same row index after the rebuild, which now holds the
                ' row below the deleted one, if that row exists.
                If dgvButtons.Rows.Count > lSelRow Then
                    dgvButtons.CurrentCell = dgvButtons(1, lSelRow)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Removes the current level from the double-clicked staff member's Security value. The staff
    ''' code is the list text before the first colon.
    ''' </summary>
    Private Sub lstStaff_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstStaff.MouseDoubleClick


        Dim temp As Integer
        Dim sSelect As String = "Select Security from staff where stffcode ="
        If lstStaff.SelectedItem Is Nothing Then Exit Sub
        Dim lValue As String = LookUpInfo(sSelect & ToSqLTextOLE(lstStaff.SelectedItem.ToString.Split(":")(0), "String"), 0, 0, dcSchool) & ""

        If lValue > "" Then
            ' Cuts the first "/L/" and puts back one "/". Example at level 5: "/2/5/7/" has "/5/"
            ' at index 2; removing 3 characters gives "/27/", and inserting "/" gives "/2/7/".
            If lValue.Contains("/" & CurrentSecurityLevel & "/") Then
                temp = lValue.IndexOf("/" & CurrentSecurityLevel & "/")
                lValue = lValue.Remove(temp, ("/" & CurrentSecurityLevel & "/").Length)
                lValue = lValue.Insert(temp, "/")
            Else
                ' A bare value equal to the level, such as "5" at level 5, is cleared. Any other
                ' bare value leaves the record unchanged.
                If lValue <> CurrentSecurityLevel.ToString Then
                    Exit Sub
                Else
                    lValue = ""
                End If

            End If


        End If
        ' An empty Security value also reaches this point and is written back empty.
        ExecuteQuery("Update staff set security = " & ToSqLTextOLE(lValue, "string") _
                    & " where stffcode =" & ToSqLTextOLE(lstStaff.SelectedItem.ToString.Split(":")(0), "String"), dcSchool, False)
        lstLevel_SelectedIndexChanged(sender, e)
    End Sub

    ''' <summary>
    ''' Adds the current level to the double-clicked staff member's Security value, keyed by the
    ''' code before the first colon.
    ''' </summary>
    Private Sub lstStaffOther_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstStaffOther.MouseDoubleClick


        Dim sSelect As String = "Select Security from staff where stffcode ="
        If lstStaffOther.SelectedItem Is Nothing Then Exit Sub
        Dim lValue As String = LookUpInfo(sSelect & ToSqLTextOLE(lstStaffOther.SelectedItem.ToString.Split(":")(0), "String"), 0, 0, dcSchool) & ""
        Dim lValues() As String
        Dim lucValue As String
        If lValue > "" Then
            ' Adding rebuilds the value from its non-empty parts and then appends the level if absent. For
            ' example, bare "2" plus level 3 becomes "/2/3/", and an empty value becomes "/3/".
            lValues = lValue.Split("/")
            ' Rebuilding also normalizes the format; for example, "/2//4/" becomes "/2/4/".
            lValue = "/"
            For Each lucValue In lValues
                If lucValue & "" > "" Then
                    lValue = lValue & lucValue & "/"
                End If
            Next
            ' With All Staff ticked, this list can show people who already hold the level. The
            ' Contains check stops the level being added twice.
            If Not lValue.Contains("/" & CurrentSecurityLevel & "/") Then lValue = lValue & CurrentSecurityLevel & "/"
        Else
            lValue = "/" & CurrentSecurityLevel & "/"
        End If

        ExecuteQuery("Update staff set security = " & ToSqLTextOLE(lValue, "string") _
                    & " where stffcode =" & ToSqLTextOLE(lstStaffOther.SelectedItem.ToString.Split(":")(0), "String"), dcSchool, False)
        ' The rebuild moves the person into lstStaff unless All Staff is ticked.
        lstLevel_SelectedIndexChanged(sender, e)
    End Sub
End Class
