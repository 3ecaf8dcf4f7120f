' Builds part of the main form's menu tree from rows of the newMenus table and runs two timers for
' housekeeping. SubMenu reads the child rows of a menu item, filtered by staff type and a
' privilege clause. It adds each row as a drop-down item wired to MenuClick, then recurses into
' any item that has matching children. Timer1 deletes queued map pictures once a flag is set.
' tmrMessages rotates diary entries through a status label, shows the current lesson, hands over
' to tmrClose when closing is required, and keeps retrying the shared dcSchool connection up to a
' failure limit.
Imports System.IO
Imports System.Data.SqlClient
Imports System.ServiceModel
Imports System.ComponentModel


Partial Public Class frmMenu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Adds to M every matching row whose parent column equals M.Name, recursing so that each added
    ''' item gets its own children; it always returns True. PrivilegeString is inserted verbatim
    ''' into the WHERE clause.
    ''' </summary>
    Private Function SubMenu(ByVal M As System.Windows.Forms.ToolStripMenuItem, ByVal p As String, ByVal PrivilegeString As String) As Boolean

        Dim SubMenuItemList As DataTable

        Dim i As Integer
        Dim TS As ToolStripDropDownItem

        ' The branches differ only in their extra conditions. "S" and "P" also accept rows tagged
        ' /255/; "A" also accepts /0/ rows and rows with no form name; any other staff type uses
        ' PrivilegeString alone. When p equals -2, every branch selects only rows tagged /254/
        ' instead.
        Select Case stafftype
            Case "S", "P"
                SubMenuItemList = GetDatabaseTable("Select * from newMenus where parent=" & ToSqLTextOLE(M.Name, "string") & "  and (" & IIf(p = -2, " privilege like  '%/254/%'", PrivilegeString & " or privilege like '%/255/%'") & " ) Order by displayorder, menu", dcSchool)

            Case "A"
                SubMenuItemList = GetDatabaseTable("Select * from newMenus where parent=" & ToSqLTextOLE(M.Name, "string") & "  and (" & IIf(p = -2, " privilege like  '%/254/%'", PrivilegeString & " or privilege like '%/255/%'  or privilege like '%/0/%' ") & " or (formname = '' or formname is null)) Order by displayorder, menu", dcSchool)

            Case Else 'staff
                SubMenuItemList = GetDatabaseTable("Select * from newMenus where parent=" & ToSqLTextOLE(M.Name, "string") & "  and (" & IIf(p = -2, " privilege like  '%/254/%'", PrivilegeString) & " ) Order by displayorder, menu", dcSchool)

        End Select

        For i = 0 To SubMenuItemList.Rows.Count - 1


                ' Appending "" turns a DBNull menu value into an empty string, so rows without a
                ' menu name are skipped.
                If SubMenuItemList.Rows(i).Item("MENU") & "" > "" Then
                    ' An item is added only when the collection has no item keyed by this row's
                    ' MENU value.
                    If M.DropDownItems.Item(SubMenuItemList.Rows(i).Item("MENU")) Is Nothing Then

                        TS = M.DropDownItems.Add(SubMenuItemList.Rows(i).Item("MENU"))
                        ' Keying the item by the row id lets the following lines find it in
                        ' DropDownItems. It also lets the recursive call use TS.Name as the parent
                        ' value of its child query.
                        TS.Name = SubMenuItemList.Rows(i).Item("newMENUsid")
                        M.DropDownItems.Item(SubMenuItemList.Rows(i).Item("newMENUsid") & "").Visible = True
                        M.DropDownItems.Item(SubMenuItemList.Rows(i).Item("newMENUsid") & "").Text = SubMenuItemList.Rows(i).Item("Caption")


                        ' Image holds an index into imlButtons; a value past the last index leaves
                        ' the item without an image.
                        If SubMenuItemList.Rows(i).Item("Image") <= (Me.imlButtons.Images.Count - 1) Then
                            M.DropDownItems.Item(SubMenuItemList.Rows(i).Item("newMENUsid") & "").Image = Me.imlButtons.Images.Item(SubMenuItemList.Rows(i).Item("Image"))
                        End If

                        ' Removing first means MenuClick is attached to this item at most once.
                        RemoveHandler CType(M.DropDownItems.Item(SubMenuItemList.Rows(i).Item("newMENUsid") & ""), System.Windows.Forms.ToolStripMenuItem).Click, AddressOf Me.MenuClick
                        AddHandler CType(M.DropDownItems.Item(SubMenuItemList.Rows(i).Item("newMENUsid") & ""), System.Windows.Forms.ToolStripMenuItem).Click, AddressOf Me.MenuClick

                        'Is there another level?

                        Select Case stafftype
                            Case "S", "P"
                                ' Each branch repeats the outer filter for the same staff type,
                                ' keyed by the new item's id. Recursion happens only when at least
                                ' one child row matches, so menu depth follows the data.
                                If FindRecords("Select * from newMenus where parent=" & ToSqLTextOLE(TS.Name, "string") & "  and (" & IIf(p = -2, " privilege like  '%/254/%'", PrivilegeString & " or privilege like '%/255/%'") & " ) Order by displayorder, menu", dcSchool) > 0 Then
                                    SubMenu(CType(TS, System.Windows.Forms.ToolStripMenuItem), p, PrivilegeString)
                                End If
                            Case "A"
                                If FindRecords("Select * from newMenus where parent=" & ToSqLTextOLE(TS.Name, "string") & "  and (" & IIf(p = -2, " privilege like  '%/254/%'", PrivilegeString & " or privilege like '%/255/%'  or privilege like '%/0/%'") & " or (formname = '' or formname is null)) Order by displayorder, menu", dcSchool) > 0 Then
                                    SubMenu(CType(TS, System.Windows.Forms.ToolStripMenuItem), p, PrivilegeString)
                                End If
                            Case Else 'staff
                                If FindRecords("Select * from newMenus where parent=" & ToSqLTextOLE(TS.Name, "string") & "  and (" & IIf(p = -2, " privilege like  '%/254/%'", PrivilegeString) & " ) Order by displayorder, menu", dcSchool) > 0 Then
                                    SubMenu(CType(TS, System.Windows.Forms.ToolStripMenuItem), p, PrivilegeString)
                                End If
                        End Select

                    End If
                End If


        Next

        Return True

    End Function


    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        ' Deletes each file named in ImageDisposeList from the maps folder, skipping missing ones.
        ' Clearing the flag makes later ticks do nothing until it is set again; the list itself is
        ' left as it is.
        If DeleteOldPics = True Then
            For Each p As String In ImageDisposeList
                If FileIO.FileSystem.FileExists(ProgramLocation & "\pictures\maps\" & p) = True Then
                    FileIO.FileSystem.DeleteFile(ProgramLocation & "\pictures\maps\" & p)
                End If
            Next

            DeleteOldPics = False
        End If

    End Sub
    Private Sub tmrMessages_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrMessages.Tick
        ' Any state other than Closed (value 0) counts as usable here.
        If dcSchool.State > 0 Then
            If Not (DiaryEvents Is Nothing) Then
                ' DiaryEventsCount counts down the rows still to show. With 3 rows, counts 3, 2
                ' and 1 display rows 0, 1 and 2 (Rows.Count minus count). At 0 it resets to 3
                ' without displaying anything, so the cycle restarts on the next tick.
                If DiaryEventsCount > 0 Then
                    lblMessages.Text = Format(DiaryEvents.Rows(DiaryEvents.Rows.Count - DiaryEventsCount).Item("Lastdate"), "ddd d MMM yyyy") & ": " & DiaryEvents.Rows(DiaryEvents.Rows.Count - DiaryEventsCount).Item("Info")
                    DiaryEventsCount = DiaryEventsCount - 1
                    tmrMessages.Interval = 10000
                Else
                    DiaryEventsCount = DiaryEvents.Rows.Count
                End If
            End If
        End If

        If dcSchool.State > 0 Then
            ' Shows the day, week and lesson description for the lesson whose tStart to tFinish
            ' window contains the current time, on a day linked to today's TimetableDates row.
            tsPeriod.Text = LookUpInfo("SELECT Days.DAY + ' ' + Days.Week + ' ' + Lessons.Description," & ToSqLTextOLE(Now, "Timespan") & ", Lessons.tStart," & ToSqLTextOLE(Now.Date, "Date") & " FROM  (Lessons INNER JOIN   Days ON Lessons.PatternID = Days.LessonPatternID) INNER JOIN   TimetableDates ON Days.DAYID = TimetableDates.DAYID WHERE ((Lessons.tStart) <= " & ToSqLTextOLE(Now, "Timespan") & ") AND ((Lessons.tFinish) >= " & ToSqLTextOLE(Now, "Timespan") & ") AND (TimetableDates.SchoolDate =" & ToSqLTextOLE(Now.Date, "Date") & ")", 0, 0, dcSchool)
        End If


        ' And binds tighter than Or. The block therefore runs when close.xxx exists in the startup
        ' folder and closing has not started, or whenever today is past LicenceDate. Backslashes
        ' are replaced with the platform separator so the path also works where that separator
        ' differs.
        If File.Exists(Application.StartupPath & "\close.xxx".Replace("\", IO.Path.DirectorySeparatorChar)) And Not closingflag Or Now.Date > LicenceDate Then
            closingflag = True
            If Now.Date > LicenceDate Then
                lblMessages.Text = "Demo Version has expired. Please go to www.licence-shop.example to purchase a full version"
            Else
                lblMessages.Text = "Application Closing. Please try again in 20 minutes"
            End If
            lblMessages.TextAlign = ContentAlignment.MiddleCenter
            lblMessages.BackColor = Color.Red
            ' Disabling this timer stops further ticks here, so the message is set once and
            ' tmrClose takes over.
            tmrMessages.Enabled = False
            tmrClose.Enabled = True
        End If

        ' Default status text; it is overwritten below for transitional or broken states.
        tsID.Text = Environment.UserName & " (" & Environment.UserDomainName & ") is logged in. (" & CType(dcSchool.State, System.Data.ConnectionState).ToString & " Connection!)"

        Select Case dcSchool.State
            Case ConnectionState.Connecting, ConnectionState.Executing, ConnectionState.Fetching, ConnectionState.Broken
                tsID.Text = Environment.UserName & " (" & Environment.UserDomainName & ") is logged in. " & CType(dcSchool.State, System.Data.ConnectionState).ToString
                ' connectioncount counts consecutive failed attempts. After 200 failures no more
                ' attempts are made, and a successful open or an Open state resets it to 0.
                If connectioncount < 200 Then

                    Try
                        ' A Broken connection must be closed before Open will succeed. In the
                        ' Connecting, Executing or Fetching states, Open on a connection that is
                        ' not closed throws, which only increments the counter.
                        If dcSchool.State = ConnectionState.Broken Then dcSchool.Close()
                        dcSchool.Open()
                        connectioncount = 0
                    Catch ex As Exception
                        connectioncount = connectioncount + 1
                    End Try
                End If


            Case ConnectionState.Closed
                If connectioncount < 200 Then
                    Try
                        dcSchool.Open()
                        connectioncount = 0
                    Catch ex As Exception
                        connectioncount = connectioncount + 1
                    End Try
                End If


            Case ConnectionState.Open
                connectioncount = 0
        End Select

        Return
    End Sub

End Class
