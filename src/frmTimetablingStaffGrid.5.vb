' Drives a timetable form's staff grid and room grid, where each row is one period and each room
' column shows the staff code of the class booked there. Row keys encode a day and a lesson as
' DAYID*100+lesson, and every room handler splits them back with Mod 100 and \ 100. Clicking a
' room cell fills lstRoomClasses, and the parallel list lTTR, with the NewTT ids booked in that
' cell. Choosing a class fills lstFilledRooms, and the parallel list lRooms, with candidate rooms.
' A swap then rewrites NewTT.room, redraws the affected cells and re-runs the click handler so the
' panel matches the database.
Imports <xmlns:ns="SchoolReportData.xsd">
Imports System.Math
Imports System.ServiceModel
Imports EvbeTo.Repdata
Imports System.Text.RegularExpressions

Partial Public Class frmTimetablingStaffGrid
    Inherits SAForm


#Region "SharedProcs"

    ''' <summary>
    ''' Returns an Access crosstab (TRANSFORM … PIVOT) query with one row per period and one column
    ''' per teaching room, or "" when there are no teaching rooms. With over set, each cell counts
    ''' the classes booked there, so a value above 1 marks a clash. Otherwise each cell shows the
    ''' first label found, which is options.subject when c is "C" and otherwise the expression
    ''' passed in s. Setting teaching to true matches bookings whose OSID equals an OptionSplit id,
    ''' and false matches the rest.
    ''' </summary>
    Private Function MakeRoomQueryNotTeaching(over As Boolean, teaching As Boolean, s As String, t As String, ByVal V As String, c As String)
        Dim Q As String
        Dim W As String
        Dim roomlist As String = ""
        Dim rooms As String = ""
        Dim criteria = ""
        Dim rl As String = ""

        Dim dtables As New DataTable
        ' Orders numeric room codes first, by value ('A' sorts before 'B'), then the other codes.
        ' This order drives roomlist and the IN filter.
        dtables = Database.GetDatabaseTable("SELECT DISTINCT roomcode,val(roomcode),iif(val(roomcode)>0,'A','B') FROM   rooms where teachingroom=true order by iif(val(roomcode)>0,'A','B'),val(roomcode),roomcode ", Database.dcSchool)
        If Not dtables Is Nothing AndAlso dtables.Rows.Count > 0 Then
            For Each r As DataRow In dtables.Rows
                roomlist &= Database.ToSqLText(r("roomcode"), "String") & ","
                rooms &= "[" & r("roomcode") & "],"
            Next
            ' Drops the trailing comma. It runs only when at least one row was added, so Remove
            ' never gets -1.
            roomlist = roomlist.Remove(roomlist.Length - 1)
            rooms = rooms.Remove(rooms.Length - 1)
        Else : Return ""
        End If
        ' With the box ticked, break periods are kept. Otherwise only teaching periods that are
        ' not breaks become rows.
        If chkNonTeachingPeriods.Checked Then
            criteria = " where lessons.teachingperiod=true"
        Else
            criteria = " where lessons.teachingperiod=true and lessons.breakperiod=false "
        End If
        W = ""
        If over Then
            ' q1 cross-joins every period with every room, so empty cells still produce rows. q2
            ' is left-joined on day, period and room to bring in the booked class. For example,
            ' DAYID 3 lesson 5 gives d = 305.
            W = "TRANSFORM count(q4.[s]) AS FirstOfs " & _
"SELECT q4.[d],q4.Lessonname as Lesson " & _
"FROM ( Select s,q3.roomcode,d,q3.lessonname " & _
"from   (select q1.roomcode,q1.d ,q2.newttid,q2.OSID,s ,lessonname " & _
"from   (SELECT distinct   days.DAYID*100+lessons.Lesson as d, Days.DAYID, lesson,Days.DayNumber, Days.day &' ' & Days.Week & ' ' & lessons.Description as LessonName, Lessons.TeachingPeriod, rooms.roomcode " & _
"FROM    (  Lessons INNER JOIN Days ON Lessons.PatternID = Days.LessonPatternID ) , rooms " & criteria & " AND (rooms.roomcode in (" & roomlist & ")))  as q1   " & _
"Left Join   (SELECT   NewTTID, OSID,   (" & SQLIF("  blocks.byear =99 ", " options.subject ", " (blocks.byear) & '-' & mid(blocks.description,1,2) ") & " " & IIf(teaching, " & '##' & options.subject ", "") & " ) AS s, NewTT.DAY,NewTT.period, blocks.byear,    Blocks.Block, Blocks.Description, options.Subject ,newtt.room " & _
"FROM         ((Blocks INNER JOIN NewTT ON Blocks.BlocksID = NewTT.BID)    inner join Options on newtt.OID=options.OptionsID) inner join OptionSplit on options.OptionsID =OptionSplit.OptionsID " & _
"where newtt.OSID " & IIf(teaching, "=", "<>") & "  optionsplit.OptionSplitID  )   as q2  on q1.DAYID=q2.DAY and q1.Lesson = q2.PERIOD and q1.roomcode=q2.room )   as q3   left join OptionSplit on q3.osid=optionsplit.OptionSplitID order by iif(val(q3.roomcode)>0,'a','b'),val(q3.roomcode),q3.roomcode) as  q4 GROUP BY q4.[d],q4.lessonname  PIVOT q4.roomcode  "
        Else
            ' Same shape as the branch above, except that first() shows one label per cell instead
            ' of a count.
            W = "TRANSFORM first(q4.[s]) AS FirstOfs " & _
"SELECT q4.[d],q4.Lessonname as Lesson " & _
"FROM ( Select s,q3.roomcode,d,q3.lessonname " & _
"from   (select q1.roomcode,q1.d ,q2.newttid,q2.OSID,s ,lessonname " & _
"from   (SELECT distinct   days.DAYID*100+lessons.Lesson as d, Days.DAYID, lesson,Days.DayNumber, Days.day &' ' & Days.Week & ' ' & lessons.Description as LessonName, Lessons.TeachingPeriod, rooms.roomcode " & _
"FROM    (  Lessons INNER JOIN Days ON Lessons.PatternID = Days.LessonPatternID ) , rooms " & criteria & " AND (rooms.roomcode in (" & roomlist & ")))  as q1   " & _
"Left Join    (SELECT   NewTTID, OSID,   " & IIf(c = "C", " options.subject ", SQLIF(" blocks.byear = 99 ", s, s) & " ") & "  AS s, NewTT.DAY,NewTT.period, blocks.byear,    Blocks.Block, Blocks.Description, options.Subject ,newtt.room " & _
"FROM         ((Blocks INNER JOIN NewTT ON Blocks.BlocksID = NewTT.BID)    inner join Options on newtt.OID=options.OptionsID) inner join OptionSplit on options.OptionsID =OptionSplit.OptionsID " & _
"where newtt.OSID " & IIf(teaching, "=", "<>") & "  optionsplit.OptionSplitID  )   as q2  on q1.DAYID=q2.DAY and q1.Lesson = q2.PERIOD and q1.roomcode=q2.room )   as q3   left join OptionSplit on q3.osid=optionsplit.OptionSplitID order by iif(val(q3.roomcode)>0,'a','b'),val(q3.roomcode),q3.roomcode ) as  q4 GROUP BY q4.[d],q4.lessonname  PIVOT q4.roomcode "
        End If
        Return W
    End Function
#End Region

#Region "SubTabs"

    ''' <summary>
    ''' Throws away the current grdStaff and builds a fresh, hidden grid inside tbStaff. It stays
    ''' hidden until cmbBlockFilter fills it and sets Visible. The click and scroll handlers are
    ''' attached to the new instance here.
    ''' </summary>
    Private Sub CreateStaffGrid()
        ' Create a data grid view
        grdStaff.Dispose()
        grdStaff = New DataGridView()
        ' Set the position and layout of the grid
        grdStaff.AllowUserToAddRows = False
        grdStaff.AllowUserToDeleteRows = False
        grdStaff.AllowUserToResizeColumns = False
        grdStaff.AllowUserToResizeRows = False
        grdStaff.CausesValidation = False
        grdStaff.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
        grdStaff.Dock = DockStyle.Fill
        grdStaff.EditMode = DataGridViewEditMode.EditOnEnter
        grdStaff.Location = New Drawing.Point(3, 18)
        grdStaff.Name = "grdStaff"
        grdStaff.RowHeadersVisible = False
        ' This overrides the EditOnEnter set a few lines above, so cells change only from code
        ' while still being selectable.
        grdStaff.EditMode = DataGridViewEditMode.EditProgrammatically
        grdStaff.RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing
        grdStaff.RowTemplate.Height = 24
        grdStaff.SelectionMode = DataGridViewSelectionMode.CellSelect
        grdStaff.Size = New Drawing.Size(100, 100)
        grdStaff.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None
        ' Allow cells to be 'selectable' but not editable
        grdStaff.DefaultCellStyle.SelectionBackColor = Color.LightPink
        ' Add it to the tab page to display it
        grdStaff.Visible = False
        grdStaff.Parent = tbStaff
        AddHandler grdStaff.CellClick, AddressOf grdStaff_CellClick
        AddHandler grdStaff.Scroll, AddressOf grdStaff_Scroll
    End Sub

    Private Sub frmTimetablingStaffGrid_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    End Sub

    Private Sub cmbBlockFilter_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbBlockFilter.SelectedIndexChanged
        ' Rebuilds the staff grid for the chosen block filter and only then shows it.
        FillStaffTimeGrid(-1, -1)
        grdStaff.Visible = True
    End Sub

#Region "RoomsTab"

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        FillRoomTimeGrid()
    End Sub

    Private Sub grdRooms_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles grdRooms.CellClick
        ' Header clicks report an index of -1 and are ignored. Both tests are evaluated because
        ' And does not short-circuit.
        If e.ColumnIndex >= 0 And e.RowIndex >= 0 Then
            FreezeControl(grdRooms)
            With grdRooms
                Dim dtables As New DataTable
                ' Room columns are named by room code, and cell 0 holds the encoded period. For
                ' example, 305 gives day 3, period 5.
                Dim roomcode As String = .Columns(e.ColumnIndex).Name
                Dim newttid As Integer
                Dim periodid As Integer = .Rows(e.RowIndex).Cells(0).Value
                Dim period As Integer = periodid Mod 100
                Dim day As Integer = periodid \ 100
                dtables = Database.GetDatabaseTable("Select newttid from Newtt inner join optionsplit on newtt.osid = optionsplit.optionsplitid  where newtt.room= " & Database.ToSqLText(roomcode, "String") & " AND [newtt].day = " & day & " and NEwtt.period = " & period, Database.dcSchool)
                newttid = 0
                'class is split down by rooms.
                lstRoomClasses.Items.Clear()
                ' lTTR is kept index-for-index with lstRoomClasses. Later handlers read
                ' lTTR(lstRoomClasses.SelectedIndex), so both must be cleared and filled together.
                lTTR.Clear()
                If Not dtables Is Nothing AndAlso dtables.Rows.Count > 0 Then
                    For Each rwCheck As DataRow In dtables.Rows 'work through classes
                        newttid = Val(rwCheck("newttid"))
                        lTTR.Add(newttid)
                        ' Each list entry reads "staffcode: subject (block description)". The text
                        ' before the colon is what the grid cell shows.
                        lstRoomClasses.Items.Add(LookUpInfo("Select optionsplit.stffcode & ': ' & options.subject & ' (' & blocks.description & ')' from ((Newtt inner join optionsplit on newtt.osid = optionsplit.optionsplitid) inner join options on newtt.oid=options.optionsid) inner join blocks on newtt.bid=blocks.blocksid where newtt.newttid=" & newttid, 0, 0, dcSchool) & "")
                    Next
                    If lstRoomClasses.Items.Count > 0 Then
                        lstRoomClasses.SelectedIndex = 0
                    End If
                    ' Inside this branch at least one row was added, so the count is 1 or more.
                    ' With one class, the cell takes its subject colour from scDictionary, or
                    ' white if none. Two or more classes mark a clash, shown white on black with
                    ' the first staff code.
                    Select Case lTTR.Count
                        Case 0

                        Case 1
                            If scDictionary.ContainsKey(LookUpInfo("Select subject from newtt inner join options on newtt.oid=options.optionsid where newttid=" & lTTR(0), 0, 0, dcSchool)) Then
                                .Rows(e.RowIndex).Cells(e.ColumnIndex).Style.BackColor = Color.FromArgb(scDictionary.Item(LookUpInfo("Select subject from newtt inner join options on newtt.oid=options.optionsid where newttid=" & lTTR(0), 0, 0, dcSchool)))
                            Else : .Rows(e.RowIndex).Cells(e.ColumnIndex).Style.BackColor = Color.White
                            End If
                            .Rows(e.RowIndex).Cells(e.ColumnIndex).Style.ForeColor = Color.Black
                            .Rows(e.RowIndex).Cells(e.ColumnIndex).Value = Mid(lstRoomClasses.Items(0), 1, InStr(lstRoomClasses.Items(0), ":") - 1)

                        Case Else
                            .Rows(e.RowIndex).Cells(e.ColumnIndex).Style.BackColor = Color.Black
                            .Rows(e.RowIndex).Cells(e.ColumnIndex).Style.ForeColor = Color.White
                            .Rows(e.RowIndex).Cells(e.ColumnIndex).Value = Mid(lstRoomClasses.Items(0), 1, InStr(lstRoomClasses.Items(0), ":") - 1)
                    End Select
                    Dim selectedcellrect As System.Drawing.Rectangle = grdRooms.GetCellDisplayRectangle(e.ColumnIndex, e.RowIndex, False)
                    ' Places the gbRooms panel right of the clicked cell unless it would overflow
                    ' the grid, in which case it goes to the left. For example, a cell ending at
                    ' 500 with a 200-wide panel in a 600-wide grid gives 700 > 600, so the panel
                    ' goes at cell.Left - 200.
                    gbRooms.Location = New Point(IIf(selectedcellrect.Right + gbRooms.Width > grdRooms.Width, selectedcellrect.Left - gbRooms.Width, selectedcellrect.Right), 0)
                    gbRooms.Visible = True
                Else
                    ' An empty room at that period has nothing to move, so the panel is hidden.
                    gbRooms.Visible = False
                End If
            End With
            UnFreezeControl(grdRooms)
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Each tab shows only the filter boxes that apply to it. The room and special-block tabs
    ''' reload their data on selection, while the staff grid is reloaded from cmbBlockFilter.
    ''' </summary>
    Private Sub tabStaff_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tabStaff.SelectedIndexChanged
        Dim tn As String = tabStaff.SelectedTab.Name
        Select Case tn
            Case "tbRoom"
                FillRoomTimeGrid()
                chkEmptyRows.Visible = False
                chkNonTeachingPeriods.Visible = False
                chkSubjectRooms.Visible = True
                chkEmptyRooms.visible = True
            Case "tbStaff"
                chkEmptyRows.Visible = True
                chkNonTeachingPeriods.Visible = True
                chkSubjectRooms.Visible = False
                chkEmptyRooms.Visible = False
            Case "tbPTStaff"
            Case "tbSpecialBlocks"
                FillSpecialBlocks()
        End Select
    End Sub

#End Region

#Region "Swap"
    Private Sub lstBlocks_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstBlocks.SelectedIndexChanged
        If lstBlocks.SelectedIndex < 0 Then Exit Sub
        ' lTT is indexed in step with lstBlocks. Fills lstSwap with the other OptionSplits of the
        ' same option as the selected booking, excluding the one it currently uses. Their ids go
        ' into lStaff.
        FillListControlwithID(lstSwap, "select optionsplit.optionsplitid, stffcode from newtt inner join optionsplit on newtt.oid=optionsplit.optionsid where NewTT.NewTTID=" & ToSqLText(lTT(lstBlocks.SelectedIndex), "Integer") & " AND optionsplit.optionsplitid <> newtt.osid", dcSchool, 1, lStaff)
    End Sub
    Private Sub butDelete_Click(sender As Object, e As EventArgs) Handles butDelete.Click
        If lstBlocks.SelectedIndex < 0 Then Exit Sub
        ' Detaches the selected booking from its OptionSplit by blanking osid.
        ExecuteQuery("update newtt set osid='' where newttid=" & lTT(lstBlocks.SelectedIndex), dcSchool, False)
    End Sub

#Region "Rooms"

    Private Sub lstRoomClasses_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstRoomClasses.SelectedIndexChanged
        If lstRoomClasses.SelectedIndex < 0 Then Exit Sub
        ' Uses the grid's current row, set by the preceding cell click, to recover day and period.
        Dim periodid As Integer = grdRooms.CurrentRow.Cells(0).Value
        Dim period As Integer = periodid Mod 100
        Dim day As Integer = periodid \ 100
        ' Despite its name, stffcode holds the subject of the selected class.
        Dim stffcode As String = LookUpInfo("select subject from (options inner join optionsplit on options.optionsid = optionsplit.optionsid) inner join newtt on optionsplit.optionsplitid=newtt.osid where newtt.newttid=" & lTTR(lstRoomClasses.SelectedIndex), 0, 0, dcSchool)
        Dim restriction As String = ""
        ' When ticked, candidates are limited to the home rooms of staff who teach that subject.
        ' For example, home rooms R1 and R2 give " where roomcode in (R1,R2) AND
        ' rooms.teachingroom = true", with each code formatted by ToSqLText. With no matches, or
        ' the box unticked, every teaching room is offered.
        If chkSubjectRooms.Checked Then
            Dim dt As DataTable = GetDatabaseTable("Select distinct homeroom from staffsubjects where subject =" & ToSqLText(stffcode, "string"), dcSchool)
            If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
                restriction = " where roomcode in ("
                For i As Integer = 0 To dt.Rows.Count - 1
                    restriction &= ToSqLText(dt.Rows(i).Item(0), "String") & IIf(i < dt.Rows.Count - 1, ",", ")")
                Next
                restriction &= " AND  rooms.teachingroom = true "
            Else : restriction = " where rooms.teachingroom = true "
            End If
        Else : restriction = " where rooms.teachingroom = true "
        End If

        ' Lists every candidate room with the id of the class already in it at that period, or 0
        ' when the room is free. Free rooms show just the code, and taken rooms show "code: staff
        ' (Year y subject)".
        FillListControlwithID(lstFilledRooms, " Select iif( q1.newttid is null , 0 , q1.newttid ), iif( q1.newttid is null , rooms.roomcode ,  rooms.roomcode & ': ' & q1.d ) from rooms left outer join (SELECT   optionsplit.STFFCODE & ' (Year '&(blocks.byear) & ' ' & options.Subject & ')' as d , newtt.newttid,NewTT.DAY, NewTT.PERIOD, NewTT.ROOM FROM ((OptionSplit INNER JOIN Options ON OptionSplit.OptionsID = Options.OptionsID) INNER JOIN NewTT ON  OptionSplit.OptionSplitID = NewTT.OSID) inner join blocks on newtt.bid=blocks.blocksid WHERE (NewTT.DAY = " & day & ") AND (NewTT.PERIOD = " & period & ")) as q1 on rooms.ROOMCODE=q1.room " & restriction & " order by " & SQLVal("ROOMCODE", 0) & " ", dcSchool, 1, lRooms, New String() {"No Room"})
        ' Inserting 0 at the front gives lRooms index 0 the id 0 and keeps its indices matching
        ' lstFilledRooms, which butRoomSwap_Click depends on.
        lRooms.Insert(0, 0)
        ' Selects the entry for the room the chosen class is in now. restriction is never empty
        ' here, so " and " is always the joiner.
        lstFilledRooms.SelectedItem = LookUpInfo(" Select iif( q1.newttid is null , 0 , q1.newttid ), iif( q1.d is null , rooms.roomcode ,  rooms.roomcode & ': ' & q1.d ) from rooms left outer join (SELECT   optionsplit.STFFCODE & ' (Year '&(blocks.byear) & ' ' & options.Subject & ')' as d , newtt.newttid,NewTT.DAY, NewTT.PERIOD, NewTT.ROOM FROM ((OptionSplit INNER JOIN Options ON OptionSplit.OptionsID = Options.OptionsID) INNER JOIN NewTT ON  OptionSplit.OptionSplitID = NewTT.OSID) inner join blocks on newtt.bid=blocks.blocksid WHERE (NewTT.DAY = " & day & ") AND (NewTT.PERIOD = " & period & ") and newttid=" & lTTR(lstRoomClasses.SelectedIndex) & " ) as q1 on rooms.ROOMCODE=q1.room " & restriction & IIf(restriction > "", " and ", " where ") & " q1.newttid is not null ", 1, 0, dcSchool)
    End Sub

    Private Sub butRoomSwap_Click(sender As Object, e As EventArgs) Handles butRoomSwap.Click
        ' A target id of 0 means a free room, and the room code is taken from the list text.
        ' Otherwise the target class is occupying the room, and the two classes trade rooms. For
        ' example, class 12 in R1 and class 15 in R2 become 15 in R1 and 12 in R2.
        Dim conversion As Integer = lRooms(lstFilledRooms.SelectedIndex)
        Dim newroom As String
        Dim oldttid As Integer = lTTR(lstRoomClasses.SelectedIndex)
        Dim oldroom As String


        newroom = IIf(conversion = 0, lstFilledRooms.SelectedItem, LookUpInfo("Select room from newtt where newttid=" & conversion, 0, 0, dcSchool))
        oldroom = LookUpInfo("Select room from newtt where newttid=" & oldttid, 0, 0, dcSchool)
        ' Picking the class's own entry would write its room back onto itself, so it is refused.
        If conversion = oldttid Then
            MsgBox("Swapping class with itself!")
            Exit Sub
        End If
        FreezeControl(grdRooms)
        If conversion <> 0 Then
            ExecuteQuery("Update newtt set room= " & ToSqLText(oldroom, "String") & " where newttid=" & conversion, dcSchool, False)
        End If
        ExecuteQuery("Update newtt set room= " & ToSqLText(newroom, "String") & " where newttid=" & oldttid, dcSchool, False)
        ' Both the vacated room and the new room are redrawn, because either may now hold zero,
        ' one or several classes.
        FillRoomCell(grdRooms.CurrentRow.Index, oldroom)
        FillRoomCell(grdRooms.CurrentRow.Index, newroom)

        ' Re-running the click handler reloads lstRoomClasses and lTTR and repositions the panel
        ' from the updated data.
        grdRooms_CellClick(sender, New DataGridViewCellEventArgs(grdRooms.CurrentCell.ColumnIndex, grdRooms.CurrentCell.RowIndex))
        UnFreezeControl(grdRooms)
    End Sub

    ''' <summary>
    ''' Redraws one room cell from the database using the same rules as the click handler: empty and
    ''' white, one class in its subject colour, or several as a white-on-black clash. c is the room
    ''' code, and c &amp; "" turns Nothing into an empty string.
    ''' </summary>
    Private Sub FillRoomCell(r As Integer, c As String)
        Dim periodid As Integer = grdRooms.CurrentRow.Cells(0).Value
        Dim period As Integer = periodid Mod 100
        Dim day As Integer = periodid \ 100
        Dim dt As DataTable = GetDatabaseTable(" SELECT     Options.Subject, OptionSplit.STFFCODE, NewTT.ROOM, NewTT.PERIOD, NewTT.DAY FROM       ((  OptionSplit INNER JOIN Options ON OptionSplit.OptionsID = Options.OptionsID) INNER JOIN Blocks ON Options.BlockID = Blocks.BlocksID) INNER JOIN NewTT ON OptionSplit.OptionSplitID = NewTT.OSID WHERE     (NewTT.ROOM = " & ToSqLText(c & "", "String") & ") AND (NewTT.PERIOD = " & period & ") AND (NewTT.DAY = " & day & ") ", dcSchool)
        ' Rooms without a grid column, or a row index past the end, are skipped without error.
        If Not dt Is Nothing AndAlso grdRooms.Columns.Contains(c) AndAlso grdRooms.Rows.Count > r Then
            With grdRooms.Rows(r).Cells(c)
                Select Case dt.Rows.Count
                    Case 0
                        .Value = ""
                        .Style.BackColor = Color.White
                        .Style.ForeColor = Color.Black
                    Case 1
                        .Value = dt.Rows(0).Item("STFFCODE")
                        If scDictionary.ContainsKey(dt.Rows(0).Item("Subject")) Then
                            .Style.BackColor = Drawing.Color.FromArgb(scDictionary(dt.Rows(0).Item("Subject")))
                            .Style.ForeColor = Color.Black
                        Else
                            .Style.BackColor = Color.White
                            .Style.ForeColor = Color.Black
                        End If
                    Case Else
                        .Value = dt.Rows(0).Item("STFFCODE")
                        .Style.BackColor = Color.Black
                        .Style.ForeColor = Color.White
                End Select
            End With
        End If
    End Sub

    Private Sub lstFilledRooms_DoubleClick(sender As Object, e As EventArgs) Handles lstFilledRooms.DoubleClick
        ' Double-clicking a candidate room runs the same swap as the button.
        butRoomSwap_Click(sender, New System.EventArgs)
    End Sub

#End Region
#End Region


End Class
