' Builds the main window's menu bar and toolbar from the newmenus and newbuttons tables, filtered
' by the user's staff type and privilege codes, and routes their clicks. SetupMenus gives each top
' menu item the row's newmenusid as its Name and hooks it to MenuClick. MenuClick later reads that
' id back to fetch the row and open the named form, either as a modal dialog or as a maximised MDI
' child. calDate_ValueChanged rebuilds the shared DateRange and DateAddRange filters and refreshes
' the open child forms it recognises. SetupMenus calls it first, so the filters are set before any
' form is opened from the menu.
Imports System.Data
Imports System.Data.OleDb

Partial Public Class frmMenu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Menu and toolbar stay disabled while a command runs, so a second click cannot start another
    ''' one. Captions are listed with and without the ampersand because mnemonic captions keep the
    ''' &amp; in Text.
    ''' </summary>
    Sub MenuClick(ByVal sender As Object, ByVal e As System.EventArgs)
        MenuStrip1.Enabled = False
        tsButtons.Enabled = False
        ' sender is late-bound here, so any clicked item that has a Text property is matched by
        ' its caption.
        Select Case sender.text
            Case "Print", "Export to Word", "Export to Excel", "&Print", "Export to &Word", "Export to &Excel" 'OK
                Call ExportPrint(sender, e)
            Case "Close", "&Close", "&Close Window", "Close Window" 'OK
                Call butClose_Click(sender, e)
            Case "Close All", "Close &All" 'OK
                Call butCloseAll_Click(sender, e)
            Case "E&xit" 'OK
                End
            Case "Arrange Windows"
                Me.LayoutMdi(MdiLayout.ArrangeIcons)
            Case "Cascade", "&Cascade"
                Me.LayoutMdi(MdiLayout.Cascade)
            Case "Tile Horizontal", "Tile &Horizontal"
                Me.LayoutMdi(MdiLayout.TileHorizontal)
            Case "Tile Vertical", "Tile &Vertical"
                Me.LayoutMdi(MdiLayout.TileVertical)
            Case Else
                ' Any other caption is a database menu. Its Name holds the newmenusid set in
                ' SetupMenus, and that row supplies FormName, Image and Flags.
                Dim iDt As DataTable = GetDatabaseTable(("Select * from newMenus where newmenusid = " & ToSqLTextOLE(sender.Name, "integer")), dcSchool)
                If iDt.Rows.Count > 0 Then
                    Dim iDr As DataRow = iDt.Rows(0)
                    Dim formName As String = ""
                    If Not iDr Is Nothing Then
                        ' A row with no FormName opens nothing, such as a parent of submenus. Exit
                        ' Select still reaches the re-enable lines at the end.
                        If iDr("FormName") & "" = "" Then
                            Exit Select
                        End If
                        formName = iDr("FormName")
                        ' frmStaffReports must wait for the background dictionary load, and the
                        ' message shows tsProgress as a percentage. The controls are re-enabled
                        ' here because Exit Sub skips the lines at the end.
                        If formName = "frmStaffReports" And BackgroundWorker1.IsBusy Then
                            MsgBox("Please wait until dictionary has been loaded" & vbCrLf & tsProgress.Value & "% done")
                            MenuStrip1.Enabled = True
                            tsButtons.Enabled = True
                            Exit Sub
                        End If
                        Dim myImage As Image = Nothing
                        ' An Image index past the end of the list leaves the form without an icon.
                        ' For example, with 5 images, index 5 gives Nothing and index 4 is used.
                        If Not (iDr("Image") > imlButtons.Images.Count - 1) Then
                            myImage = imlButtons.Images.Item(iDr("Image"))
                        End If
                        ' Names starting with "dlg" are created with kind "D" and shown modally.
                        ' All other names are created with kind "F" and opened as MDI children.
                        If formName.StartsWith("dlg") = True Then
                            Dim f1 As SADialog = ObjectFinder.CreateForm(formName, "D")
                            ' Errors from the dialog are shown and not rethrown so the menu and
                            ' toolbar are still re-enabled below.
                            Try
                                ' Appending "" turns a DBNull Flags value into an empty string
                                ' before it is assigned.
                                f1.StartFlag = iDr("Flags") & ""
                                f1.ShowDialog(Me)
                            Catch ex As Exception
                                MsgBox(ex.Message)
                            End Try
                        Else
                            Dim f1 As SAForm = ObjectFinder.CreateForm(formName, "F")
                            If Not f1 Is Nothing Then
                                f1.StartFlag = iDr("Flags") & ""
                                ' The form is shown first and then maximised inside this MDI
                                ' parent. AddChildWindow then receives the form and the image
                                ' picked above.
                                f1.MdiParent = Me
                                f1.Show()
                                f1.WindowState = FormWindowState.Maximized
                                AddChildWindow(f1, myImage)
                            End If
                        End If
                    End If
                End If
        End Select
        ' Every path except the early Exit Sub and End reaches these two lines.
        MenuStrip1.Enabled = True
        tsButtons.Enabled = True
    End Sub


    ''' <summary>
    ''' Both strings use today's date, not the calendar's selected value. DateRange becomes "
    ''' ((StartDate &lt;= d) AND (EndDate &gt;= d))" and DateAddRange becomes "d , d", where d is
    ''' ToSqLTextOLE's date literal. Open children are matched by full type name, so a type moved
    ''' out of the EvbeTo namespace would no longer refresh.
    ''' </summary>
    Sub calDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles calDate.ValueChanged
        DateRange = " ((StartDate <= " & ToSqLTextOLE(Now.Date, "Date") & ") AND (EndDate >= " & ToSqLTextOLE(Now.Date, "Date") & "))"
        DateAddRange = ToSqLTextOLE(Now.Date, "Date") & " , " & ToSqLTextOLE(Now.Date, "Date")
        Dim frm As System.Windows.Forms.Form
        For Each frm In Me.MdiChildren
            If frm.GetType.ToString = "EvbeTo.frmStaffFormRegistration" Then
                f2 = frm
                f2.frmStaffFormRegistration_Activated(f2, New System.EventArgs)
            End If
            If frm.GetType.ToString = "EvbeTo.frmStaffClassRegistration" Then
                Dim f1 As frmStaffClassRegistration = frm
                f1.frmStaffClassRegistration_Activated(f1, New System.EventArgs)
            End If
            If frm.GetType.ToString = "EvbeTo.frmRoomBooking" Then
                Dim f1 As frmRoomBooking = frm
                f1.cmbRooms_SelectedIndexChanged(f1, New System.EventArgs)
            End If
            If frm.GetType.ToString = "EvbeTo.frmStudentsShow" Then
                Dim f1 As frmStudentsShow = frm
                ' SetLessons rebuilds the list, so the old selection is restored by index. If the
                ' list shrinks (old index 4, now 3 items), the selection falls back to 0. An index
                ' of -1 is below the count, so it is kept.
                Dim iLoc As Integer = f1.lstLocationLessons.SelectedIndex
                f1.SetLessons()
                If f1.lstLocationLessons.Items.Count > 0 Then
                    If iLoc < f1.lstLocationLessons.Items.Count Then
                        f1.lstLocationLessons.SelectedIndex = iLoc
                    Else
                        f1.lstLocationLessons.SelectedIndex = 0
                    End If
                    f1.FillStudentMap(f1.Studcode)
                End If
            End If
            If frm.GetType.ToString = "EvbeTo.frmPrefects" Then
                Dim f1 As frmPrefects = frm
                f1.FillStudentLists("absent")
            End If
            If frm.GetType.ToString = "EvbeTo.frmStaffReviews" Then
                Dim f1 As frmStaffReviews = frm
                Call f1.lstClass_SelectedIndexChanged(sender, e)
            End If
            If frm.GetType.ToString = "EvbeTo.frmStaffFTReviews" Then
                Dim f1 As frmStaffFTReviews = frm
                f1.lstStudent_SelectedIndexChanged(sender, e)
            End If
        Next
    End Sub

    ''' <summary>
    ''' The title adds the licence school in parentheses only when it is not empty. The side panel
    ''' is hidden whenever the window is narrower than 800 pixels.
    ''' </summary>
    Private Sub frmMenu_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Me.Text = "EvbeTo - Access Version" & IIf(LicenceSchool & "" > "", " (" & LicenceSchool & ")", "")
        If Me.Width < 800 Then
            pnlStandard.Visible = False
        Else
            pnlStandard.Visible = True
        End If
        Me.Refresh()

    End Sub
    Private Sub tsPeriod_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsPeriod.Click
        ' The caption must match exactly, spaces included, or the panel is shown instead of
        ' hidden.
        If tsPeriod.Text = "  Hide Side Bar  " Then
            pnlStandard.Hide()
        Else
            pnlStandard.Show()
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds the menus and toolbar, so PrivilegeList, Privilege and stfflogincode must be set
    ''' first. The staff Type is looked up by login plus the Windows domain name.
    ''' </summary>
    Function SetupMenus() As Boolean
        Dim menuitem As ToolStripMenuItem
        stafftype = LookUpInfo("Select Type from staff where [Login]='" & Replace(stfflogincode & "", "'", "''") & "' AND [domain]=" & ToSqLTextOLE(System.Environment.UserDomainName, "sTRING"), 0, 0, dcSchool) & ""
        Dim strWhere As String = ""
        If PrivilegeList.Count > 0 Then
            strWhere = "( "
            For Each Line As String In PrivilegeList
                If Line & "" > "" Then
                    strWhere = strWhere & " [Privilege] like '%/" & Replace(Line, "'", "''") & "/%' or "
                End If
            Next
            strWhere = Mid(strWhere, 1, strWhere.Length - 3) & " )"
        Else
            strWhere = strWhere & " [Privilege] like '%/" & Privilege & "/%'  "
        End If

        MenuStrip1.Visible = False
        Panel2.Visible = False

        Dim DT As DataTable
        Dim DR As DataRow
        ' The event arguments are ignored by the handler. The call only sets the date filters
        ' before the menus can open forms.
        calDate_ValueChanged(calDate, New DateRangeEventArgs(Now.Date, Now.Date))
        With MenuStrip1
            menuitem = New System.Windows.Forms.ToolStripMenuItem
            ' Without firstmenu, the existing top items are kept and matched by key, so rows
            ' already present are made visible again instead of added twice.
            If firstmenu = True Then
                .Items.Clear()
            End If
            Select Case stafftype
                Case "S"
                    ' Every type except "P" also sees rows tagged 254 when Privilege is -2, or 255
                    ' otherwise, besides the user's own codes. Only rows with no parent become
                    ' top-level items.
                    DT = GetDatabaseTable("Select * from newmenus where ( privilege like " & IIf(Privilege = -2, "'%/254/%'", "'%/255/%'") & " or " & strWhere & ") and (parent ='' or parent is null) order by Displayorder,menu", dcSchool)
                Case "P"
                    DT = GetDatabaseTable("Select * from newmenus where (" & strWhere & ") and (parent ='' or parent is null) order by Displayorder,menu", dcSchool)
                Case "A"
                    DT = GetDatabaseTable("Select * from newmenus where ( privilege like " & IIf(Privilege = -2, "'%/254/%'", "'%/255/%'") & " or " & strWhere & ") and (parent ='' or parent is null) order by Displayorder,menu", dcSchool)
                Case Else
                    DT = GetDatabaseTable("Select * from newmenus where ( privilege like " & IIf(Privilege = -2, "'%/254/%'", "'%/255/%'") & " or " & strWhere & ") and (parent ='' or parent is null) order by Displayorder,menu", dcSchool)
            End Select
            If Not DT Is Nothing Then
                For Each DR In DT.Rows
                    Try
                        If .Items.Item(DR!MENU) Is Nothing Then

                            menuitem = .Items.Add(DR!MENU, Nothing)   'Create new menu item call MENU   was newMENUsid
                            ' The newmenusid becomes the item's Name, which MenuClick and the
                            ' handler lookup below both rely on.
                            menuitem.Name = DR!NewMENUsid
                            menuitem.Text = DR!Caption
                            menuitem.Visible = True
                        Else
                            menuitem = CType(.Items.Item(DR!MENU), ToolStripMenuItem)
                            menuitem.Visible = True
                        End If
                        ' Removing the handler before adding it keeps exactly one MenuClick
                        ' handler when SetupMenus runs again. If no item has that Name, the
                        ' NullReferenceException is caught and the row is skipped.
                        RemoveHandler CType(.Items.Item(CStr(DR!NewMENUsid)), ToolStripMenuItem).Click, AddressOf MenuClick
                        AddHandler CType(.Items.Item(CStr(DR!newMENUsid)), ToolStripMenuItem).Click, AddressOf MenuClick
                        ' SubMenu runs only when child rows exist. Type "A" counts all children
                        ' without a privilege filter. The other types also count children with an
                        ' empty FormName, which are container items.
                        Select Case stafftype
                            Case "S"
                                If FindRecords("Select newMenus.* from newMenus where parent=" & ToSqLTextOLE(menuitem.Name, "string") & "  and (" & IIf(Privilege = -2, " privilege like  '%/254/%'", strWhere & " or privilege like '%/255/%'") & " or (formname = '' or formname is null)) Order by displayorder, menu", dcSchool) > 0 Then
                                    SubMenu(menuitem, Privilege, strWhere)
                                End If
                            Case "P"
                                If FindRecords("Select newMenus.* from newMenus where parent=" & ToSqLTextOLE(menuitem.Name, "string") & "  and (" & strWhere & "  or (formname = '' or formname is null)) Order by displayorder, menu", dcSchool) > 0 Then
                                    SubMenu(menuitem, Privilege, strWhere)
                                End If
                            Case "A"
                                If FindRecords("Select newMenus.* from newMenus where parent =" & ToSqLTextOLE(menuitem.Name, "string") & "   Order by displayorder", dcSchool) > 0 Then
                                    SubMenu(menuitem, Privilege, strWhere)
                                End If
                            Case Else
                                If FindRecords("Select * from newMenus where parent=" & ToSqLTextOLE(menuitem.Name, "string") & "  and (" & IIf(Privilege = -2, " [Privilege] like  '%/254/%'", strWhere) & " or (formname = '' or formname is null)) Order by displayorder, menu", dcSchool) > 0 Then
                                    SubMenu(menuitem, Privilege, strWhere)
                                End If
                        End Select
                    Catch ex As NullReferenceException
                        Err.Clear()
                    End Try
                Next DR
            End If

            tsButtons.Items.Clear()

            Select Case stafftype
                Case "S", "A"
                    ' The iif sort puts buttons tagged 255 after all the others, then orders by
                    ' buttonorder.
                    DT = GetDatabaseTable("Select * from newbuttons where" & IIf(Privilege = -2, " privilege like  '%/254/%'", "(" & strWhere & " or privilege like '%/255/%')") & " order by iif(privilege like '%/255/%',1 ,0),buttonorder", dcSchool)
                Case Else
                    DT = GetDatabaseTable("Select * from newbuttons where" & IIf(Privilege = -2, " privilege like  '%/254/%'", strWhere) & " order by iif(privilege like '%/255/%',1 ,0),buttonorder", dcSchool)
            End Select
            If Not DT Is Nothing Then
                For Each DR In DT.Rows
                    Try
                        ' An image index beyond the list gives a text-only button.
                        If (DR!Image > imlButtons.Images.Count - 1) Then 'htm
                            tsButtons.Items.Add(DR!Form)
                        Else
                            tsButtons.Items.Add(DR!Form, imlButtons.Images.Item(DR!Image))
                        End If
                        ' The button just added is the last item. Its Tag keeps the newbuttonsid
                        ' that ButtonClick receives through sender.
                        RemoveHandler tsButtons.Items.Item(tsButtons.Items.Count - 1).Click, AddressOf ButtonClick
                        AddHandler tsButtons.Items.Item(tsButtons.Items.Count - 1).Click, AddressOf ButtonClick
                        tsButtons.Items.Item(tsButtons.Items.Count - 1).Tag = DR!newbuttonsid
                        tsButtons.Items.Item(tsButtons.Items.Count - 1).TextImageRelation = TextImageRelation.ImageAboveText
                    Catch ex As NullReferenceException
                        Err.Clear()
                    End Try
                Next DR
            End If
        End With
        MenuStrip1.Visible = True
        Panel2.Visible = True
        Dim TT As ToolStripMenuItem
        ' The first top item captioned Window becomes the MDI window list, where open child
        ' windows appear.
        For Each TT In MenuStrip1.Items
            If TT.Text = "Window" Or TT.Text = "&Window" Then
                MenuStrip1.MdiWindowListItem = TT
                Exit For
            End If
        Next TT

    End Function

End Class
