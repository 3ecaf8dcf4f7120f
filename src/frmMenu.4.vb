' Runs the MDI parent's print and export commands and its toolbar buttons. ExportPrint builds a
' DialogWord dialog and sets its title and buttons from the sender's caption. It then fills the
' dialog's choices according to the active child's type name and shows the dialog modally. For
' unsupported children it shows a message and disposes the dialog instead. ButtonClick disables
' the menu strip and toolbar while it works and sends print and export captions to ExportPrint and
' window captions to LayoutMdi. Any other button is looked up by its Tag in the newbuttons table,
' which names the dialog or MDI form to open; the controls are enabled again at the end.
Partial Public Class frmMenu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' sender is late-bound, so its Text and Name are read at run time, and captions are accepted
    ''' with and without the &amp; mnemonic. If the caption matches none of the cases below, the
    ''' dialog keeps its designer title and group visibility.
    ''' </summary>
    Sub ExportPrint(sender As Object, e As EventArgs)
        If Me.ActiveMdiChild Is Nothing Then Exit Sub

        ' MainForm starts as the menu form, and most of the child branches below replace it with
        ' the active child itself.
        Dim Printer As New DialogWord
        Printer.MainForm = Me
        Printer.frmSource = Me.ActiveMdiChild.GetType.Name
        Printer.SubForm = Me.ActiveMdiChild
        Dim PrintCol, PrintCol2 As String
        Select Case sender.text
            Case "... to &Word", "Export to &Word", "... to Word", "Export to Word"
                Printer.Text = "Export Document to Word"
                Printer.OK_Button.Text = "Export"
                Printer.gbPrinter.Visible = False
            Case "Print", "&Print"
                Printer.Text = "Print"
                Printer.OK_Button.Text = "Print"
                Printer.gbPrinter.Visible = True
                Printer.lblPrinter.Text = Printer.pdPrint.PrinterSettings.PrinterName
            Case "... to &Excel", "Export to &Excel", "... to Excel", "Export to Excel", ".. to Excel"
                Printer.Text = "Export Sheet to Excel"
                Printer.OK_Button.Text = "Export"
                Printer.gbPrinter.Visible = False
                ' Excel output also hides the orientation group, which Word export leaves visible.
                Printer.gbOrientation.Visible = False

        End Select
        ' Branches on the child's class name as a string, so a renamed child class falls into Case
        ' Else and is reported as having nothing to print.
        Select Case Me.ActiveMdiChild.GetType.Name
            Case "frmPastoralCFC" 'List of CFCs for this pastoral grouping
                Printer.gbItems.Text = "CFCs"
                Printer.MainForm = Me.ActiveMdiChild
                Printer.cmbWhat.Items.AddRange(New Object() {"CFCs"})
                Printer.cmbWhat.SelectedIndex = 0
                Printer.gbWhat.Visible = True
                Printer.clbItems.Items.Add("All")
                Printer.clbItems.SetItemChecked(0, True)
            Case "frmStaffReviews"  'all reviews - the form includes the creation of the menu items
                Printer.MainForm = Me.ActiveMdiChild
                ' For reviews the child form fills the dialog itself through CreatePrintMenu, so
                ' nothing else is set here.
                DirectCast(Me.ActiveMdiChild, frmStaffReviews).CreatePrintMenu(Printer)
            Case "frmStaffTimetable" 'timetable for a number of staff
                Printer.gbItems.Text = "Staff"
                Printer.MainForm = Me.ActiveMdiChild
                Printer.cmbWhat.Items.AddRange(New Object() {"Timetable"})
                ' Every staff entry is copied in order, so the child's cmbStaff.SelectedIndex
                ' points at the same entry in clbItems; the child must have a selection for the
                ' check and label below to work.
                For Each PrintCol In DirectCast(Me.ActiveMdiChild, frmStaffTimetable).cmbStaff.Items()
                    Printer.clbItems.Items.Add(PrintCol)
                Next
                Printer.clbItems.SetItemChecked(DirectCast(Me.ActiveMdiChild, frmStaffTimetable).cmbStaff.SelectedIndex, True)
                Printer.lblChoice.Text = DirectCast(Me.ActiveMdiChild, frmStaffTimetable).cmbStaff.Items(DirectCast(Me.ActiveMdiChild, frmStaffTimetable).cmbStaff.SelectedIndex)
                Printer.gbWhat.Visible = True
                Printer.cmbWhat.SelectedIndex = 0
            Case "frmRoomTimetable" 'timetable for a number of rooms
                Printer.gbItems.Text = "Room"
                Printer.MainForm = Me.ActiveMdiChild
                Printer.cmbWhat.Items.AddRange(New Object() {"Timetable"})
                ' Copies the rooms the same way as the staff branch, so the child's current room
                ' is the one pre-checked and shown in lblChoice.
                For Each PrintCol2 In DirectCast(Me.ActiveMdiChild, frmRoomTimetable).cmbRooms.Items()
                    Printer.clbItems.Items.Add(PrintCol2)
                Next
                Printer.clbItems.SetItemChecked(DirectCast(Me.ActiveMdiChild, frmRoomTimetable).cmbRooms.SelectedIndex, True)
                Printer.lblChoice.Text = DirectCast(Me.ActiveMdiChild, frmRoomTimetable).cmbRooms.Items(DirectCast(Me.ActiveMdiChild, frmRoomTimetable).cmbRooms.SelectedIndex)
                Printer.gbWhat.Visible = True
                Printer.cmbWhat.SelectedIndex = 0
            Case "frmStaffReports"  'all reports
                Printer.MainForm = Me.ActiveMdiChild
                Printer.gbItems.Text = "Reports"
                Printer.gbWhat.Visible = True
                Printer.cmbWhat.Items.AddRange(New Object() {"Draft Reports", "Draft Reports(Just Comments)", "Statements"})
                ' Uses Or, not OrElse, so all three tests run. A class caption containing any of
                ' the three role phrases adds two FT options, giving five choices instead of
                ' three.
                If DirectCast(Me.ActiveMdiChild, frmStaffReports).cmbClasses.Text.Contains("Form Tutor") Or DirectCast(Me.ActiveMdiChild, frmStaffReports).cmbClasses.Text.Contains("Head of Year") Or DirectCast(Me.ActiveMdiChild, frmStaffReports).cmbClasses.Text.Contains("Headmaster") Then
                    Printer.cmbWhat.Items.AddRange(New Object() {"FT: Subject Reports", "FT: Subject Reports(Just Comments)"})
                End If
                Printer.cmbWhat.SelectedIndex = 0
            Case "frmStaffUCAS"  'all reports
                Printer.MainForm = Me.ActiveMdiChild
                Printer.gbItems.Text = "Reports"
                Printer.gbWhat.Visible = True
                Printer.cmbWhat.Items.AddRange(New Object() {"Draft Reports", "Draft Reports(Just Comments)"})
                ' Same role test as the reports branch, which here grows the list from two choices
                ' to four.
                If DirectCast(Me.ActiveMdiChild, frmStaffUCAS).cmbClasses.Text.Contains("Form Tutor") Or DirectCast(Me.ActiveMdiChild, frmStaffUCAS).cmbClasses.Text.Contains("Head of Year") Or DirectCast(Me.ActiveMdiChild, frmStaffUCAS).cmbClasses.Text.Contains("Headmaster") Then
                    Printer.cmbWhat.Items.AddRange(New Object() {"FT: Subject Reports", "FT: Subject Reports(Just Comments)"})
                End If
                Printer.cmbWhat.SelectedIndex = 0
            Case "frmStudentsShow"
                Printer.gbItems.Text = "Students"
                Printer.MainForm = Me.ActiveMdiChild
                Printer.cmbWhat.Items.AddRange(New Object() {"Timetable", "Attendance Details", "Others"})
                Printer.gbWhat.Visible = True
                Printer.cmbWhat.SelectedIndex = 0
            Case "frmAdmissionsSeatingPlans"
                Dim SchoolChoice As String = ""
                ' Each checked radio button overwrites SchoolChoice in turn, so the last one
                ' checked in this order wins.
                If DirectCast(Me.ActiveMdiChild, frmAdmissionsSeatingPlans).rbSGS.Checked Then SchoolChoice = "SGS"
                If DirectCast(Me.ActiveMdiChild, frmAdmissionsSeatingPlans).rbGHS.Checked Then SchoolChoice = "GHS"
                If DirectCast(Me.ActiveMdiChild, frmAdmissionsSeatingPlans).rbWCGS.Checked Then SchoolChoice = "WCGS"
                If DirectCast(Me.ActiveMdiChild, frmAdmissionsSeatingPlans).rbWS.Checked Then SchoolChoice = "WS"

                Printer.lblChoice.Text = DirectCast(Me.ActiveMdiChild, frmAdmissionsSeatingPlans).lstRooms.Text
                ' IIf picks the session from rbAM; for example, AM with WS checked gives "Show All
                ' AM Rooms for WS".
                Printer.chkRevealList.Text = "Show All " & IIf(DirectCast(Me.ActiveMdiChild, frmAdmissionsSeatingPlans).rbAM.Checked, "AM", "PM") & " Rooms for " & SchoolChoice
                Printer.gbItems.Text = "Rooms"
                Printer.MainForm = Me.ActiveMdiChild
                ' Rooms are listed as "description (Room)" for the chosen school, in FillOrder
                ' order. If none come back, the dialog is disposed and closed without any message.
                FillListControl(Printer.clbItems, "Select description + ' (' + Room + ')' from Rooms where School = " & ToSqLTextOLE(SchoolChoice, "string") & " order by FillOrder  ", dcAdmissions, 0)
                If Printer.clbItems.Items.Count > 0 Then
                    ' Setting Text selects the first room, which gives SetItemChecked below a
                    ' valid SelectedIndex.
                    Printer.clbItems.Text = Printer.clbItems.Items(0)
                Else 'some error has occured and no rooms found
                    Printer.Dispose()
                    Exit Sub
                End If
                Printer.clbItems.CheckOnClick = True
                Printer.clbItems.SetItemChecked(Printer.clbItems.SelectedIndex, True)
                Printer.TypeDescription = "Room"
                Printer.gbWhat.Visible = True
                ' Tests the sender's Name, not its caption, so only a sender whose Name is exactly
                ' this string hides the content choice.
                If sender.name = "Export Sheet to Excel" Then
                    Printer.gbWhat.Visible = False
                Else
                    Printer.cmbWhat.Items.AddRange(New Object() {"Room Plans and Lists", "Room Plans", "Lists", "Desk Labels"})
                End If
                Printer.cmbWhat.SelectedIndex = 0
            Case "frmClassesStudents"
                Printer.lblChoice.Text = (DirectCast(ActiveMdiChild, frmClassesStudents)).cmbClass.Text
                Printer.chkRevealList.Text = "Show All Classes"
                Printer.gbItems.Text = "Classes"
                ' SQLVal of the class code is used both for the year label and as the first sort
                ' key. Where it yields 0 no prefix is added; otherwise 'Y', the value and a space
                ' come before the subject and staff code.
                FillListControl(Printer.clbItems, "Select classes.clsscode & ':  ' & iif( " & SQLVal("classes.clsscode", 2) & " = 0 , '' , 'Y' & " & SQLVal("classes.clsscode", 2) & "  & ' '   ) & subject & ' (' & stffcode & ')' from classes   order by " & SQLVal("classes.clsscode", 2) & ",subject,classes.clsscode ", dcSchool, 0)
                ' Tries to select the class currently shown in the child; if the text matches no
                ' item, SelectedIndex stays -1 and the fallback below picks the first class.
                Printer.clbItems.Text = (DirectCast(ActiveMdiChild, frmClassesStudents)).cmbClass.Text
                If Printer.clbItems.Items.Count = 0 Then
                    Printer.Dispose()
                    Exit Sub
                End If
                If Printer.clbItems.SelectedIndex < 0 Then
                    Printer.clbItems.SelectedIndex = 0
                End If
                Printer.clbItems.CheckOnClick = True
                Printer.clbItems.SetItemChecked(Printer.clbItems.SelectedIndex, True)
                Printer.TypeDescription = "Class"
                Printer.gbWhat.Visible = True
                If sender.name = "Export Sheet to Excel" Then
                    Printer.gbWhat.Visible = False
                Else
                    Printer.cmbWhat.Items.AddRange(New Object() {"Data Table", "Pictures"})
                End If
                ' The content choice follows the child's tab, so tab 0 selects Data Table and tab
                ' 1 selects Pictures.
                Printer.cmbWhat.SelectedIndex = (DirectCast(Me.ActiveMdiChild, frmClassesStudents)).tbClasses.SelectedIndex

            Case "frmAdmissionsRoomTemplates"
                Printer.cmbWhat.Items.AddRange(New Object() {"Room Plans", "Templates", "Room Template Summary"})
                Printer.gbWhat.Visible = True
                Printer.MainForm = Me.ActiveMdiChild

                If DirectCast(Me.ActiveMdiChild, frmAdmissionsRoomTemplates).scTemplates.Panel1Collapsed Then
                    'Templates are being shown
                    Printer.chkRevealList.Text = "Show All Templates"
                    ' Index 1 is "Templates" among the three content options added above.
                    Printer.cmbWhat.SelectedIndex = 1
                    Printer.lblChoice.Text = DirectCast(Me.ActiveMdiChild, frmAdmissionsRoomTemplates).lstTemplates.Text
                    FillListControl(Printer.clbItems, "SELECT  Templates.TemplateName, Templates.Columns, Templates.Rows, Templates.StartRow, Templates.StartCol FROM        Templates order by templatename ", dcAdmissions, 0)
                    Printer.gbItems.Text = "Templates"
                    Printer.TypeDescription = "Template"
                    Printer.clbItems.Text = DirectCast(Me.ActiveMdiChild, frmAdmissionsRoomTemplates).lstTemplates.Text
                Else
                    Printer.chkRevealList.Text = "Show All Rooms"
                    Printer.gbItems.Text = "Rooms"
                    ' This reads the chosen school through Printer.MainForm, so it relies on MainForm having
                    ' been set to the child a few lines above; moving that assignment below this
                    ' call would break the cast.
                    FillListControl(Printer.clbItems, "SELECT  Rooms.Room, Templates.TemplateName, Templates.Columns, Templates.Rows, Templates.StartRow, Templates.StartCol FROM         Rooms INNER JOIN Templates ON Rooms.Template = Templates.TemplatesID where school = " & ToSqLTextOLE(DirectCast(Printer.MainForm, frmAdmissionsRoomTemplates).currentschool, "String") & "  order by Rooms.room ", dcAdmissions, 0)
                    ' The room list comes from an INNER JOIN on Templates, so it holds only rooms
                    ' that have a template.
                    Printer.gbWhat.Visible = True
                    Printer.cmbWhat.SelectedIndex = 0
                    Printer.lblChoice.Text = DirectCast(Me.ActiveMdiChild, frmAdmissionsRoomTemplates).lstRooms.Text
                    Printer.TypeDescription = "Room"
                    ' A room missing from that joined list has no template, so the dialog switches
                    ' to the template listing and its labels instead.
                    If Printer.clbItems.Items.Contains(DirectCast(Me.ActiveMdiChild, frmAdmissionsRoomTemplates).lstRooms.Text) Then
                        Printer.clbItems.Text = DirectCast(Me.ActiveMdiChild, frmAdmissionsRoomTemplates).lstRooms.Text
                    Else
                        MsgBox("Room hasn't been assigned a template yet!")
                        Printer.cmbWhat.SelectedIndex = 1
                        FillListControl(Printer.clbItems, "SELECT  Templates.TemplateName, Templates.Columns, Templates.Rows, Templates.StartRow, Templates.StartCol FROM        Templates order by templatename ", dcAdmissions, 0)
                        Printer.clbItems.SelectedIndex = 0
                        Printer.gbItems.Text = "Templates"
                        Printer.TypeDescription = "Template"
                        Printer.chkRevealList.Text = "Show All Templates"
                    End If
                End If
                Printer.clbItems.CheckOnClick = True
                ' Checks an item only when one is selected, since a template name not found in the
                ' list leaves SelectedIndex at -1.
                If Printer.clbItems.SelectedIndex >= 0 Then Printer.clbItems.SetItemChecked(Printer.clbItems.SelectedIndex, True)

            Case "frmStaffKAs"
                Printer.cmbWhat.Items.AddRange(New Object() {"KA List for Class", "KA Summary for Class"})
                Printer.gbWhat.Visible = True
                Printer.MainForm = Me.ActiveMdiChild
                Printer.cmbWhat.SelectedIndex = 0
            Case "frmStaffKASetup"
                ' ReDim makes a one-row, two-column array, and both cells receive the child's
                ' InternalPrint value.
                ReDim Printer.PrintOptions(0, 1)
                Printer.PrintOptions(0, 0) = DirectCast(Me.ActiveMdiChild, frmStaffKASetup).InternalPrint
                Printer.PrintOptions(0, 1) = DirectCast(Me.ActiveMdiChild, frmStaffKASetup).InternalPrint
                Printer.cmbWhat.Items.AddRange(New Object() {"KA List"})
                Printer.gbWhat.Visible = True
                Printer.MainForm = Me.ActiveMdiChild
                Printer.cmbWhat.SelectedIndex = 0
            ' An unlisted child type gets a message matching the caption, and the unused dialog is
            ' disposed before returning.
            Case Else
                Select Case sender.text
                    Case "... to &Word", "Export to &Word", "... to Word", "Export to Word"
                        MsgBox("No Word documents available to export")
                    Case "Print", "&Print"
                        MsgBox("No documents available to print")
                    Case "... to &Excel", "Export to &Excel", "... to Excel", "Export to Excel", ".. to Excel"
                        MsgBox("No Excel documents available to export")

                End Select
                Printer.Dispose() : Exit Sub

        End Select
        ' Modal, so this returns only after the dialog closes; when called from ButtonClick, the
        ' menu and toolbar stay disabled until then.
        Printer.ShowDialog()
    End Sub
    Sub ButtonClick(sender As Object, e As EventArgs)
        ' Disabling both bars stops a second command starting while this one is still opening
        ' forms or dialogs.
        MenuStrip1.Enabled = False
        tsButtons.Enabled = False
        Select Case sender.text
            ' Only these three unprefixed toolbar captions reach ExportPrint from here.
            Case "Print", "... to Word", "... to Excel"
                ExportPrint(sender, e)
            Case "Close" : butClose_Click(sender, e)
            Case "Close All" : butCloseAll_Click(sender, e)
            ' End stops the process at once, so the re-enable at the bottom is not needed on this
            ' path.
            Case "Exit" : End
            Case "Arrange Windows" : LayoutMdi(MdiLayout.ArrangeIcons)
            Case "Cascade", "&Cascade" : LayoutMdi(MdiLayout.Cascade)
            Case "Tile Horizontal", "Tile &Horizontal" : LayoutMdi(MdiLayout.TileHorizontal)
            Case "Tile Vertical", "Tile &Vertical" : LayoutMdi(MdiLayout.TileVertical)
            Case Else

                ' Tag holds the newbuttons id; the row supplies the form name to open and its
                ' start flags.
                Dim rsNewButtons As DataTable = GetDatabaseTable("Select * from newbuttons where newbuttonsid = " & ToSqLTextOLE(sender.tag, "integer"), dcSchool)
                If rsNewButtons.Rows.Count > 0 Then
                    With rsNewButtons.Rows(0)
                        Dim newform As String = ""
                        ' Nothing opens unless the button has a non-empty Tag, even when the
                        ' lookup returned a row.
                        If Not sender.tag Is Nothing Then
                            If sender.tag & "" <> "" Then
                                newform = rsNewButtons.Rows(0)("formname") & ""
                                ' The reports form is held back while BackgroundWorker1 is still
                                ' busy loading the dictionary, and the progress percentage is
                                ' shown. Both bars are enabled again here because Exit Sub skips
                                ' the final re-enable.
                                If newform = "frmStaffReports" And BackgroundWorker1.IsBusy Then
                                    MsgBox("Please wait until dictionary has been loaded" & vbCrLf & tsProgress.Value & "% done")
                                    MenuStrip1.Enabled = True : tsButtons.Enabled = True
                                    Exit Sub
                                End If
                                ' The image is captured for AddChildWindow, so the sender must be
                                ' a ToolStripButton on this path.
                                Dim newButtonImage As Image = DirectCast(sender, ToolStripButton).Image
                                ' A form name starting with "dlg" is created as a modal dialog
                                ' owned by the menu ("D"); any other name is created as an MDI
                                ' child ("F").
                                If newform.StartsWith("dlg") Then
                                    Dim newForm1 As SADialog = DirectCast(CreateForm(newform, "D"), SADialog)
                                    ' Concatenating with "" turns a DBNull Flags value into an
                                    ' empty string before it is passed as StartFlag.
                                    newForm1.StartFlag = rsNewButtons.Rows(0)("Flags") & ""
                                    newForm1.ShowDialog(Me)
                                Else
                                    Dim newForm1 As SAForm = DirectCast(CreateForm(newform, "F"), SAForm)
                                    ' Only the MDI path checks for a null result from CreateForm;
                                    ' if it is null, nothing is shown or registered.
                                    If newForm1 IsNot Nothing Then
                                        newForm1.StartFlag = rsNewButtons.Rows(0)("Flags") & ""
                                        newForm1.MdiParent = Me
                                        ' Errors from showing or maximising the form are ignored,
                                        ' and the window is still registered below.
                                        Try
                                            newForm1.Show()
                                            newForm1.WindowState = FormWindowState.Maximized
                                        Catch ex As Exception
                                        End Try
                                        ' Registers the new child with the button's image.
                                        AddChildWindow(newForm1, newButtonImage)
                                    End If
                                End If
                            End If
                        End If
                    End With
                End If
        End Select
        ' Reached on every path except Exit and the busy-dictionary return, so both bars are
        ' enabled again after the command finishes.
        MenuStrip1.Enabled = True : tsButtons.Enabled = True
    End Sub

End Class
