' Lets the user place blocks and superblocks of one year into timetable slots stored in the NewTT
' table, and take them out again. Choosing a year, toggling chkBlock or resizing the form runs
' lstYears_SelectedIndexChanged. That handler redraws the slot grid dgvBlocks and the list
' dgvBlockList, which shows how many lessons each block still needs. A mouse-up on dgvBlocks
' stores the selection in sc and builds preview grids in pnlBlocks through FillBlock and FillDay.
' A right click builds a menu whose remove, swap and insert handlers read sc, change NewTT and
' then call the year handler again. Each refresh resets sc to Nothing, so a menu action needs a
' new selection made after the last refresh.
Imports System.Windows.Forms

Public Class frmTimetablingBlocksAssign
    Inherits SAForm

    ''' <summary>
    ''' Cells selected in dgvBlocks, captured on mouse-up or by the select all/none buttons. The
    ''' context menu and all the NewTT-changing handlers read it, and it is Nothing after every
    ''' refresh.
    ''' </summary>
    Private sc As DataGridViewSelectedCellCollection
    ''' <summary>
    ''' Refills the year list each time the form is activated, and keeps the earlier selected
    ''' position when the refilled list is still long enough.
    ''' </summary>
    Private Sub frmTimetablingBlocksAssign_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

        ' Stays 0 when nothing was selected, so the first year is picked by default.
        Dim itmindex As Integer

        If (lstYears.SelectedIndex >= 0) Then itmindex = lstYears.SelectedIndex

        ' Takes years from superblocks or from blocks depending on chkBlock. Only values below 99
        ' are listed.
        FillListControl(lstYears, "Select distinct  " & CStr(IIf(chkBlock.Checked, "[SBYear] from superblocks where [SBYear]<99 order by [SBYear]", "[BYear] from blocks where [BYear]<99 order by [BYear]")) & " ", dcSchool, 0) 'hide years>99


        If lstYears.Items.Count > 0 Then
            ' For example, if index 3 was selected before but the list now has 2 items, the
            ' selection falls back to index 0. Changing SelectedIndex raises
            ' lstYears_SelectedIndexChanged, which redraws the grids.
            If itmindex < lstYears.Items.Count Then
                lstYears.SelectedIndex = itmindex
            Else
                lstYears.SelectedIndex = 0
            End If
        End If

    End Sub

    Private Sub frmTimetablingBlocksAssign_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

    ''' <summary>
    ''' Relabels and recolours the toggle, then calls the year handler directly so both grids are
    ''' redrawn in "SB" or "BL" mode. The year list itself is refilled only on the next activation.
    ''' </summary>
    Private Sub chkBlock_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkBlock.CheckedChanged
        If chkBlock.Checked Then
            chkBlock.Text = "SuperBlocks"
            chkBlock.BackColor = Color.LightSteelBlue
        Else
            chkBlock.Text = "Blocks"
            chkBlock.BackColor = Color.SteelBlue
        End If

        ' Passes the toggle's sender and event args through. The year handler does not use them.
        lstYears_SelectedIndexChanged(sender, e)

    End Sub

    ''' <summary>
    ''' Main refresh path, also called after every menu action, on resize and on toggle. It redraws
    ''' the timetable, rebuilds the block list with a remaining-lessons column and clears sc.
    ''' </summary>
    Private Sub lstYears_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstYears.SelectedIndexChanged

        If lstYears.SelectedIndex >= 0 Then

            ' The columns are cleared first so that the L column added below does not carry over
            ' from an earlier refresh.
            dgvBlockList.Columns.Clear()
            ' Draws the year's timetable into dgvBlocks in superblock ("SB") or block ("BL") mode
            ' for today's date.
            FillTimetable(lstYears.Text, True, dgvBlocks, lstYears.Text, IIf(chkBlock.Checked, "SB", "BL"), Now.Date, True, "N"c)
            ' The first half lists the year's superblocks, with N as the sum of their member
            ' blocks' sizes. The UNION adds standalone blocks (superblockid=0), with N as their
            ' own size. Sorting on t descending puts 'S' rows before 'B' rows, then larger N
            ' first.
            FillTable(dgvBlockList, "SELECT     SuperBlocksID as I, Superblocks.Description, 'S' AS T, SUM(Blocks.[Size]) AS N" & _
                    " FROM         Superblocks INNER JOIN" & _
                    " Blocks ON Superblocks.SuperBlocksID = Blocks.SuperBlockID GROUP BY Superblocks.SuperBlocksID, Superblocks.Description, Superblocks.[SBYear] HAVING      Superblocks.[SBYear] =" & lstYears.Text & _
                    " UNION Select blocksid as I,  description,'B' as t, [size] as N from blocks where [BYear] =" & lstYears.Text & " and superblockid=0 GROUP BY Blocks.Blocksid, Blocks.Description, blocks.[BYear] ,[size] HAVING      Blocks.[BYear] =" & lstYears.Text & _
                    " order by t desc, n desc, description", dcSchool)

            ' The id column stays in the grid, hidden, because the loop below and the single-cell
            ' preview in dgvBlocks_CellMouseUp read it by name.
            dgvBlockList.Columns("I").Visible = False

            ' L holds the lessons still to place: the required count N minus the slots already
            ' used.
            dgvBlockList.Columns.Add("L", "L")

            For Each r As DataGridViewRow In dgvBlockList.Rows

                ' Superblocks match NewTT on sid and plain blocks on bid. Only teaching, non-break
                ' lessons of the day's lesson pattern are counted.
                If r.Cells("T").Value = "S" Then
                    ' Counts distinct day/period pairs, so a slot with several NewTT rows (one per
                    ' option item) counts once. For example, N = 5 placed in 3 slots gives L = 2.
                    r.Cells("L").Value = r.Cells("N").Value - FindRecords("Select distinct newtt.[day],newtt.period from ((newtt inner join superblocks on newtt.sid=superblocks.superblocksid) inner join days on newtt.[day]=days.dayid ) inner join lessons on days.lessonpatternid=lessons.patternid and newtt.period=lessons.lesson where lessons.teachingperiod=true and lessons.breakperiod=false and newtt.sid=" & r.Cells("I").Value, dcSchool)
                Else

                    ' Same count as above, but for a standalone block matched through newtt.bid.
                    r.Cells("L").Value = r.Cells("N").Value - FindRecords("Select distinct newtt.[day],newtt.period from ((newtt inner join blocks on newtt.bid=blocks.blocksid) inner join days on newtt.[day]=days.dayid ) inner join lessons on days.lessonpatternid=lessons.patternid and newtt.period=lessons.lesson where lessons.teachingperiod=true and lessons.breakperiod=false and newtt.bid=" & r.Cells("I").Value, dcSchool)

                End If

                ' White means exactly placed. Red means over-placed, for example N = 4 in 5 slots
                ' gives -1. Green means lessons are still to place.
                Select Case r.Cells("L").Value
                    Case Is = 0
                        r.DefaultCellStyle.BackColor = Color.White
                    Case Is < 0
                        r.DefaultCellStyle.BackColor = Color.Red
                    Case Else
                        r.DefaultCellStyle.BackColor = Color.Green

                End Select
            Next

        End If
        ' The grid was just rebuilt, so any remembered selection no longer matches it.
        sc = Nothing

    End Sub

    ''' <summary>
    ''' Every resize event reruns the full refresh, including all its database queries.
    ''' </summary>
    Private Sub frmTimetablingBlocksAssign_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        lstYears_SelectedIndexChanged(sender, e)
    End Sub

    ''' <summary>
    ''' On a right click, builds a context menu from the current sc. Remove and swap are shown only
    ''' where they can apply, and insert entries appear only for empty target cells.
    ''' </summary>
    Private Sub dgvBlocks_CellMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvBlocks.CellMouseClick
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' Cleared each time so that entries from an earlier right click do not pile up.
            mnuBlocks.Items.Clear()
            Dim rem1 As ToolStripItem = mnuBlocks.Items.Add("Remove Blocks", Nothing, New EventHandler(AddressOf mnuRemove_Click))
            Dim rem2 As ToolStripItem = mnuBlocks.Items.Add("Swap Blocks", Nothing, New EventHandler(AddressOf mnuSwap_Click))

            ' Stays True only if every selected cell is blank. It decides between offering removal
            ' and offering insertion.
            Dim okToAdd As Boolean = True

            If Not sc Is Nothing Then
                For Each d As DataGridViewCell In sc
                    ' Appending "" turns a Nothing value into an empty string before Trim, so
                    ' empty cells count as blank.
                    If Trim(d.Value & "") > "" Then okToAdd = False
                Next

                ' Remove is shown only when at least one selected cell already holds something.
                rem1.Visible = Not okToAdd And Not sc Is Nothing AndAlso sc.Count > 0

                ' Swap needs exactly two cells, because mnuSwap_Click pairs slot 0 with slot 1.
                rem2.Visible = Not sc Is Nothing AndAlso sc.Count = 2

                If okToAdd Then
                    ' The same superblock/standalone-block union as the list query. It is read
                    ' fresh here, not from dgvBlockList.
                    Dim dt As DataTable = GetDatabaseTable("SELECT    Superblocks.SuperBlocksID as I, Superblocks.Description, 'S' AS T, SUM(Blocks.[Size]) AS N" & _
                        " FROM         Superblocks INNER JOIN" & _
                        " Blocks ON Superblocks.SuperBlocksID = Blocks.SuperBlockID GROUP BY Superblocks.SuperBlocksID, Superblocks.Description, Superblocks.[SBYear] HAVING      Superblocks.[SBYear] =" & lstYears.Text & _
                        " UNION " & _
                        " Select blocksid, description,'B' as t, [size] as N from blocks where [bYear] =" & lstYears.Text & " and superblockid=0" & _
                        " order by t desc, n desc, description", dcSchool)
                    For Each drow As DataRow In dt.Rows

                        If drow("T") = "S" Then
                            ' A superblock is offered only while its placed slot count is below N.
                            ' For example, N = 3 with 3 slots used is not listed.
                            If FindRecords("Select distinct newtt.[day],newtt.period from ((newtt inner join superblocks on newtt.sid=superblocks.superblocksid) inner join days on newtt.[day]=days.dayid ) inner join lessons on days.lessonpatternid=lessons.patternid and newtt.period=lessons.lesson where lessons.teachingperiod=true and lessons.breakperiod=false and newtt.sid=" & drow("I"), dcSchool) < drow("N") Then
                                ' The id goes in brackets at the end of the text because
                                ' mnuAddS_Click reads it back from between the last "(" and ")".
                                mnuBlocks.Items.Add("Insert " & drow("Description") & " (" & drow("I") & ")", Nothing, New EventHandler(AddressOf mnuAddS_Click))
                            End If
                        Else
                            If FindRecords("Select distinct newtt.[day],newtt.period from ((newtt inner join blocks on newtt.bid=blocks.blocksid) inner join days on newtt.[day]=days.dayid ) inner join lessons on days.lessonpatternid=lessons.patternid and newtt.period=lessons.lesson where lessons.teachingperiod=true and lessons.breakperiod=false and newtt.bid=" & drow("I"), dcSchool) < drow("N") Then
                                ' Standalone blocks go to mnuAddB_Click, which parses the same
                                ' bracketed id.
                                mnuBlocks.Items.Add("Insert " & drow("Description") & " (" & drow("I") & ")", Nothing, New EventHandler(AddressOf mnuAddB_Click))
                            End If
                        End If
                    Next

                End If

                ' Reached only when sc is set. A right click before any selection after a refresh
                ' shows no menu.
                mnuBlocks.Show(MousePosition) 'Shows the menu at the mouse position
            End If
        End If
    End Sub

    Private Sub dgvBlocks_CellMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvBlocks.CellMouseDown

    End Sub

    ''' <summary>
    ''' Builds a preview grid for one block or superblock b (t "S" or other) at day d, period p.
    ''' When justrows is False it rebuilds the columns: Day, Lesson, Block and then one column per
    ''' option split. Each call then appends one row and fills it through FillDay, so calling again
    ''' with justrows True adds a second slot to the same columns.
    ''' </summary>
    Private Sub FillBlock(ByVal b As Integer, ByVal t As String, ByVal d As Integer, ByVal p As Integer, ByVal grdstaff As DataGridView, ByVal justrows As Boolean)
        Dim c1, c2 As Color
        Dim c3 As Color
        ' Two shades alternated by option item parity, so neighbouring options are told apart.
        c1 = Color.FromArgb(160, 200, 200)
        c2 = Color.FromArgb(200, 250, 250)
        Dim c As DataGridViewTextBoxColumn
        Dim blocks As DataTable = New DataTable
        Dim cs1, cs2, s As DataGridViewCellStyle
        cs1 = New DataGridViewCellStyle
        cs2 = New DataGridViewCellStyle
        cs1.BackColor = c1
        cs1.Alignment = DataGridViewContentAlignment.TopCenter
        ' The clone keeps the centred alignment. Only the back colour differs between the two
        ' styles.
        cs2 = cs1.Clone
        cs2.BackColor = c2
        c3 = c1

        If Not justrows Then
            ' For a superblock, every member block's option splits are read through superblockID.
            ' For a block, only its own splits are read.
            If t = "S" Then
                ' The ORDER BY must match the one in FillDay, because FillDay writes its result
                ' row j into cell j+3 of this grid.
                blocks = GetDatabaseTable("SELECT Blocks.SuperblockID, Blocks.BlocksID, Options.[Item], subjects.code, Blocks.[Size], Options.Subject,options.optionsid, OptionSplit.STFFCODE, OptionSplit.Lessons, OptionSplit.OptionsplitID, Blocks.[bYear]" & _
                   " FROM (Blocks INNER JOIN (OptionSplit INNER JOIN Options ON OptionSplit.OptionsID = Options.OptionsID) ON Blocks.BlocksID = Options.BlockID)" & _
                   " inner join subjects on options.subject = subjects.subject" & _
                   " Where (((Blocks.superblockID) = " & b & ")) " & _
                   " ORDER BY Options.[Item], Blocks.[Size] DESC , Options.Subject, OptionSplit.Lessons DESC,optionsplit.optionsplitid", dcSchool)
            Else
                blocks = GetDatabaseTable("SELECT Blocks.SuperblockID, Blocks.BlocksID, Options.[Item], subjects.code, Blocks.[Size], Options.Subject,options.optionsid, OptionSplit.STFFCODE, OptionSplit.Lessons, OptionSplit.OptionsplitID, Blocks.[bYear]" & _
                   " FROM (Blocks INNER JOIN (OptionSplit INNER JOIN Options ON OptionSplit.OptionsID = Options.OptionsID) ON Blocks.BlocksID = Options.BlockID)" & _
                   " inner join subjects on options.subject = subjects.subject" & _
                   " Where (((Blocks.blocksID) = " & b & ")) " & _
                   " ORDER BY Options.[Item], Blocks.[Size] DESC , Options.Subject, OptionSplit.Lessons DESC,optionsplit.optionsplitid", dcSchool)
            End If

            ' The three frozen leading columns are why FillDay offsets its cells by 3.
            With grdstaff
                .Columns.Clear()
                Dim colday As DataGridViewTextBoxColumn
                colday = New DataGridViewTextBoxColumn
                colday.Name = "Day"
                colday.HeaderText = "Day"
                colday.AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                colday.ReadOnly = True
                colday.Frozen = True

                Dim collesson As DataGridViewTextBoxColumn
                collesson = New DataGridViewTextBoxColumn
                collesson.Name = "Lesson"
                collesson.HeaderText = "Lesson"
                collesson.AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                collesson.ReadOnly = True
                collesson.Frozen = True


                .Columns.Add(colday)
                .Columns.Add(collesson)

                .Columns.Add("Block", "Block")
                .Columns("Block").Frozen = True
                ' Colours for groups of locked options. Groups take colours in turn modulo the
                ' array length, so the eleventh group reuses Orange.
                Dim clrs() As Color = {Color.Orange, Color.LimeGreen, Color.Crimson, Color.Coral, Color.Goldenrod, Color.DarkSalmon, Color.Lime, Color.LightSalmon, Color.Red, Color.Sienna}
                Dim currentcolor As Integer = 0
                Dim highlightstyle As DataGridViewCellStyle
                .ColumnHeadersHeight = 100
                ' Names of split columns already coloured as a lock partner. They keep that colour
                ' instead of starting a new one.
                Dim highlightedcolumns As List(Of String) = New List(Of String)
                For Each rw As DataRow In blocks.Rows
                    c = New DataGridViewTextBoxColumn
                    ' Column names are "O" plus the split id. The lock-partner lookups below find
                    ' columns by this name.
                    c.Name = "O" & rw("OptionsplitID")
                    c.ReadOnly = True
                    c.HeaderText = rw("Code") & vbCrLf & rw("stffcode") & vbCrLf & rw("Lessons")
                    c.Width = 50
                    ' Even items get cs1 and odd items get cs2. These style objects are shared by
                    ' every column of the same parity.
                    c.DefaultCellStyle = IIf(rw("item") Mod 2 = 0, cs1, cs2)
                    With c
                        .HeaderCell.Style = IIf(rw("item") Mod 2 = 0, cs1, cs2)
                    End With
                    .Columns.Add(c)

                    ' Reads option locks in which this option is on either side.
                    Dim blocks2 As DataTable = GetDatabaseTable("Select * from optionlocks where option1=" & rw("optionsid") & " OR option2=" & rw("optionsid") & "", dcSchool)
                    If Not blocks2 Is Nothing AndAlso blocks2.Rows.Count > 0 Then
                        ' A column already coloured as a partner passes on its existing colour to
                        ' its own partners, so a chain of locks shares one colour.
                        If highlightedcolumns.Contains(c.Name) Then
                            highlightstyle = c.DefaultCellStyle.Clone
                        Else
                            highlightstyle = c.DefaultCellStyle.Clone
                            ' A new colour is taken and currentcolor advances only for a column
                            ' not yet in a group.
                            highlightstyle.BackColor = clrs(currentcolor Mod clrs.Length)
                            c.DefaultCellStyle = highlightstyle
                            c.HeaderCell.Style = highlightstyle
                            highlightedcolumns.Add(c.Name)
                            currentcolor = currentcolor + 1
                        End If
                        For Each rw2 As DataRow In blocks2.Rows
                            ' The partner is whichever side is not this option: Option2 when this
                            ' option is Option1, otherwise Option1.
                            If rw2("Option1") = rw("Optionsid") Then
                                Dim splitopts As DataTable = GetDatabaseTable("Select optionsplitid from optionsplit where optionsid=" & rw2("Option2"), dcSchool)
                                If Not splitopts Is Nothing AndAlso splitopts.Rows.Count > 0 Then
                                    For Each rw3 As DataRow In splitopts.Rows
                                        ' Only partner columns already added are recoloured. When
                                        ' option A comes before its partner B, A first gets one
                                        ' colour, then B's turn gives B a new colour and recolours
                                        ' A to match.
                                        If .Columns.Contains("O" & rw3("Optionsplitid")) Then
                                            .Columns("O" & rw3("Optionsplitid")).defaultcellstyle = highlightstyle
                                            .Columns("O" & rw3("Optionsplitid")).headercell.style = highlightstyle
                                            highlightedcolumns.Add("O" & rw3("Optionsplitid"))
                                        End If
                                    Next
                                End If
                            Else

                                Dim splitopts As DataTable = GetDatabaseTable("Select optionsplitid from optionsplit where optionsid=" & rw2("Option1"), dcSchool)
                                If Not splitopts Is Nothing AndAlso splitopts.Rows.Count > 0 Then
                                    For Each rw3 As DataRow In splitopts.Rows
                                        If .Columns.Contains("O" & rw3("Optionsplitid")) Then
                                            .Columns("O" & rw3("Optionsplitid")).defaultcellstyle = highlightstyle
                                            .Columns("O" & rw3("Optionsplitid")).headercell.style = highlightstyle
                                            highlightedcolumns.Add("O" & rw3("Optionsplitid"))
                                        End If
                                    Next
                                End If
                            End If
                        Next

                    End If
                Next
                ' The tracking list is needed only while the columns are built.
                highlightedcolumns = Nothing
            End With
        End If
        With grdstaff
            ' Adds one row per call. Day and Lesson go into this new last row.
            .Rows.Add(1)
            ' Shows the day's name together with its week for day id d.
            .Rows(.Rows.Count - 1).Cells("Day").Value = LookUpInfo("Select day & ' ' & week from days where dayid=" & d, 0, 0, dcSchool)
            .Rows(.Rows.Count - 1).Cells("Lesson").Value = LookUpInfo("Select description from lessons inner join days on lessons.patternid = days.lessonpatternid where dayid = " & d & " AND lesson = " & p, 0, 0, dcSchool)
            ' The block name is always written to row 0, so a row added with justrows True leaves
            ' its Block cell empty.
            .Rows(0).Cells("Block").Value = LookUpInfo("Select description from " & IIf(t = "S", " superblocks where superblocksid= ", " blocks where blocksid= ") & b, 0, 0, dcSchool)
            Dim countcol As Integer = 0
            Dim countrow As Integer = 0
            Dim sn As Color
            sn = Color.White

            Dim lt, mt, lm As Color

            c3 = sn

            lt = Color.FromArgb(200, 200, 200)
            mt = Color.FromArgb(250, 250, 200)
            lm = Color.FromArgb(250, 250, 100)


            ' Fills the option split cells of the row just added.
            FillDay(.Rows.Count - 1, d, p, b, t, grdstaff)


        End With

    End Sub

    ''' <summary>
    ''' Fills row i with one cell per option split of block or superblock BL. Each cell shows what
    ''' that split's teacher (STFFCODE) is doing at day d, period p. Cell colour and font show
    ''' whether the teacher is free, teaching this split, teaching something else, or booked more
    ''' than once.
    ''' </summary>
    Private Sub FillDay(ByVal i As Integer, ByVal d As Integer, ByVal p As Integer, ByVal BL As Integer, ByVal t As String, ByVal grdStaff As DataGridView)
        ' An id of 0 leaves the row's option cells as FillBlock left them.
        If BL = 0 Then Exit Sub
        Dim days As DataTable = New DataTable
        ' A copy of the grid's base font, from which regular and bold variants are made per cell.
        Dim ff As Font = New Font(grdStaff.DefaultCellStyle.Font.FontFamily, grdStaff.DefaultCellStyle.Font.Size)
        If t = "S" Then
            ' q1 lists the block's option splits. q2 lists every NewTT lesson at (d, p) with its
            ' teacher. The left join on STFFCODE gives, per split, lessoncount (that teacher's
            ' lessons in the slot) and a year-plus-code description. Because 'L' sorts above 'A',
            ' lessonflag is 'L' when any matching lesson is this same split.
            days = GetDatabaseTable("SELECT q1.OptionSplitID, q1.STFFCODE, COUNT(q2.SID) AS lessoncount ,max(" & _
                                    "(" & SQLIF(" q2.[bYear] & ' ' & q2.Code is null", " ' ' ", " q2.[bYear] & ' ' & q2.Code ") & " )) as description, " & _
                                    "max( " & _
                                    "( " & SQLIF(" q1.OptionSplitID=q2.OptionSplitID ", " 'L' ", " 'A' ") & _
                                    " )) as lessonflag" & _
                                    " FROM " & _
                                    " (SELECT Blocks.SuperBlockID, Blocks.BlocksID, Options.Item, Subjects.Code, " & _
                                    " Blocks.[Size], Options.Subject, OptionSplit.STFFCODE, OptionSplit.Lessons, OptionSplit.OptionSplitID," & _
                                    "      Blocks.[bYear]" & _
                                    "   FROM (( Blocks INNER JOIN" & _
                                    "     Options ON Blocks.BlocksID = Options.BlockID " & _
                                    " ) INNER JOIN" & _
                                    "    OptionSplit   ON OptionSplit.OptionsID = Options.OptionsID" & _
                                    " ) INNER JOIN" & _
                                    "      Subjects ON Options.Subject = Subjects.Subject" & _
                                    "   WHERE (Blocks.SuperBlockID = " & BL & ")) AS q1 LEFT OUTER JOIN " & _
                                    "   (SELECT NewTT.SID, NewTT.[day], NewTT.PERIOD, OptionSplit_1.STFFCODE, Blocks_1.[bYear], Subjects_1.Code, OptionSplit_1.OptionSplitID" & _
                                    "    FROM " & _
                                    " (((NewTT INNER JOIN" & _
                                    "       OptionSplit AS OptionSplit_1 ON NewTT.OSID = OptionSplit_1.OptionSplitID) INNER JOIN " & _
                                    "      Options AS Options_1 ON OptionSplit_1.OptionsID = Options_1.OptionsID) INNER JOIN" & _
                                    "       Subjects AS Subjects_1 ON Options_1.Subject = Subjects_1.Subject) INNER JOIN" & _
                                    "       Blocks AS Blocks_1 ON Options_1.BlockID = Blocks_1.BlocksID" & _
                                    "    WHERE (NewTT.[day] = " & d & ") AND (NewTT.PERIOD = " & p & ")) AS q2 ON q1.STFFCODE = q2.STFFCODE " & _
                                    "GROUP BY q1.OptionSplitID, q1.STFFCODE, q1.Item,q1.[size],q1.subject, q1.Lessons,q1.code ORDER BY " & _
                                    "  q1.Item, q1.[size] desc, q1.subject,q1.Lessons DESC,q1.optionsplitid ", dcSchool)
        Else
            ' The same query, but q1 filters on BlocksID for a standalone block.
            days = GetDatabaseTable("SELECT q1.OptionSplitID, q1.STFFCODE, COUNT(q2.SID) AS lessoncount ,max(" & _
                                    "(" & SQLIF(" q2.[bYear] & ' ' & q2.Code is null", " ' ' ", " q2.[bYear] & ' ' & q2.Code ") & " )) as description, " & _
                                    "max( " & _
                                    "( " & SQLIF(" q1.OptionSplitID=q2.OptionSplitID ", " 'L' ", " 'A' ") & _
                                    " )) as lessonflag" & _
                                    " FROM " & _
                                    " (SELECT Blocks.SuperBlockID, Blocks.BlocksID, Options.Item, Subjects.Code," & _
                                    " Blocks.[Size], Options.Subject, OptionSplit.STFFCODE, OptionSplit.Lessons, OptionSplit.OptionSplitID," & _
                                    "      Blocks.[bYear]" & _
                                    "   FROM (( Blocks INNER JOIN" & _
                                    "    Options ON Blocks.BlocksID = Options.BlockID" & _
                                    " ) INNER JOIN" & _
                                    "    OptionSplit   ON OptionSplit.OptionsID = Options.OptionsID) " & _
                                    " INNER JOIN" & _
                                    "      Subjects ON Options.Subject = Subjects.Subject" & _
                                    "   WHERE (Blocks.BlocksID = " & BL & ")) AS q1 LEFT OUTER JOIN " & _
                                    "   (SELECT NewTT.SID, NewTT.[day], NewTT.PERIOD, OptionSplit_1.STFFCODE, Blocks_1.[bYear], Subjects_1.Code, OptionSplit_1.OptionSplitID" & _
                                    "    FROM " & _
                                    " (((NewTT INNER JOIN" & _
                                    "       OptionSplit AS OptionSplit_1 ON NewTT.OSID = OptionSplit_1.OptionSplitID) INNER JOIN " & _
                                    "      Options AS Options_1 ON OptionSplit_1.OptionsID = Options_1.OptionsID) INNER JOIN" & _
                                    "       Subjects AS Subjects_1 ON Options_1.Subject = Subjects_1.Subject) INNER JOIN" & _
                                    "       Blocks AS Blocks_1 ON Options_1.BlockID = Blocks_1.BlocksID" & _
                                    "    WHERE (NewTT.[day] = " & d & ") AND (NewTT.PERIOD = " & p & ")) AS q2 ON q1.STFFCODE = q2.STFFCODE " & _
                                    "GROUP BY q1.OptionSplitID, q1.STFFCODE, q1.Item,q1.[size],q1.subject, q1.Lessons,q1.code ORDER BY " & _
                                    " q1.Item, q1.[size] desc, q1.subject,q1.Lessons DESC ,q1.optionsplitid", dcSchool)
        End If



        With grdStaff
            Dim clss As Integer
            clss = LookUpInfo("Select " & IIf(t = "S", " [sbYear] from superblocks where superblocksid=", "[bYear] from  blocks where blocksid=") & BL, 0, 0, dcSchool)

            Dim countcol As Integer = 0
            Dim first As Boolean = False
            Dim countrow As Integer = 0
            Dim lt, mt, lm As Color

            ' Result row j goes into cell j+3, after Day, Lesson and Block. The column order from
            ' FillBlock's identical sort keeps each value under its own split.
            For j As Integer = 0 To days.Rows.Count - 1
                Dim flk As Integer = j
                Select Case days.Rows(j)("LessonCount")
                    ' No lessons for that teacher in the slot leaves the cell blank.
                    Case Is = 0
                        .Rows(i).Cells(flk + 3).Value = ""
                    Case Is = 1
                        ' Text is shown only when the split has a staff code. Red means the
                        ' teacher's lesson here is this split. Blue with light text means the
                        ' teacher is teaching elsewhere.
                        .Rows(i).Cells(flk + 3).Value = IIf(days.Rows(j)("Stffcode") & "" > "", days.Rows(j)("description"), "")
                        If days.Rows(j)("LessonFlag") = "L" Then
                            .Rows(i).Cells(flk + 3).Style.BackColor = Color.Red
                            .Rows(i).Cells(flk + 3).Style.Font = New Font(ff, FontStyle.Regular)
                        Else
                            .Rows(i).Cells(flk + 3).Style.ForeColor = Color.MintCream
                            .Rows(i).Cells(flk + 3).Style.Font = New Font(ff, FontStyle.Regular)
                            .Rows(i).Cells(flk + 3).Style.BackColor = Color.FromArgb(85, 140, 255)
                        End If
                    ' Two or more lessons for the same teacher in one slot use the same colours in
                    ' bold.
                    Case Else
                        .Rows(i).Cells(flk + 3).Value = IIf(days.Rows(j)("Stffcode") & "" > "", days.Rows(j)("description"), "")
                        If days.Rows(j)("LessonFlag") = "L" Then
                            .Rows(i).Cells(flk + 3).Style.BackColor = Color.Red
                            .Rows(i).Cells(flk + 3 + countrow).Style.ForeColor = Color.Yellow
                            .Rows(i).Cells(flk + 3).Style.Font = New Font(ff, FontStyle.Bold)
                        Else
                            .Rows(i).Cells(flk + 3).Style.ForeColor = Color.MintCream
                            .Rows(i).Cells(flk + 3).Style.Font = New Font(ff, FontStyle.Bold)
                            .Rows(i).Cells(flk + 3).Style.BackColor = Color.FromArgb(85, 140, 255)
                        End If
                End Select
                ' The description "99 N/I" is replaced by the text "NOT IN" on a dark background.
                Select Case .Rows(i).Cells(flk + 3).Value
                    Case Is = "99 N/I"
                        .Rows(i).Cells(flk + 3).Value = "NOT IN"
                        .Rows(i).Cells(flk + 3).Style.BackColor = Color.FromArgb(50, 25, 25)

                End Select
            Next
        End With
    End Sub

    ''' <summary>
    ''' Keeps sc in step with the user's clicks and rebuilds the preview panel. One selected cell
    ''' previews every listed block at that slot. Two cells preview the blocks in each slot together
    ''' with their rows at the other slot. Any other count hides the panel.
    ''' </summary>
    Private Sub dgvBlocks_CellMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvBlocks.CellMouseUp
        With Me.dgvBlocks
            Dim c As DataGridViewCell
            ' In a cell with the left button, the earlier selection is restored except for the
            ' clicked cell. This lets a click add a cell to, or remove it from, the remembered
            ' set.
            If e.RowIndex >= 0 And e.ColumnIndex >= 0 Then
                If Not sc Is Nothing And e.Button = Windows.Forms.MouseButtons.Left Then
                    For Each c In sc
                        If c.RowIndex = e.RowIndex And c.ColumnIndex = e.ColumnIndex Then
                            .Rows(c.RowIndex).Cells(c.ColumnIndex).Selected = False
                        Else
                            .Rows(c.RowIndex).Cells(c.ColumnIndex).Selected = True
                        End If
                    Next
                End If

                sc = .SelectedCells
            ElseIf Not sc Is Nothing Then
                For Each c In sc
                    .Rows(c.RowIndex).Cells(c.ColumnIndex).Selected = True
                Next
            End If
            If Not sc Is Nothing Then

                ' Goes backwards because disposing a control removes it from the panel's Controls
                ' and shifts the later indexes.
                For i As Integer = pnlBlocks.Controls.Count - 1 To 0 Step -1
                    pnlBlocks.Controls(i).Dispose()
                Next
                If e.Button = Windows.Forms.MouseButtons.Left Then


                    Dim col As Integer
                    Dim row As Integer
                    Dim r As Integer
                    Select Case sc.Count
                        Case 1
                            ' The column name minus its first character is used as the day id, and
                            ' AdjustForBreaks maps the grid row and day to the NewTT period.
                            col = Mid(dgvBlocks.Columns(sc(0).ColumnIndex).Name, 2)
                            row = AdjustForBreaks(sc(0).RowIndex, True, Mid(dgvBlocks.Columns(sc(0).ColumnIndex).Name, 2))
                            pnlBlocks.Visible = True
                            pnlBlocks.BringToFront()

                            For r = 0 To dgvBlockList.Rows.Count - 1
                                Dim bc As DataGridView


                                bc = New DataGridView
                                bc.Parent = pnlBlocks

                                bc.Width = pnlBlocks.Width - 30
                                bc.Left = 5

                                bc.Height = 90
                                ' Grids are stacked 87 pixels apart but are 90 high. For example,
                                ' r = 2 starts at 174.
                                bc.Top = r * 87
                                bc.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.DisplayedCells
                                bc.ScrollBars = ScrollBars.Horizontal

                                bc.AllowUserToAddRows = False
                                bc.AllowUserToResizeRows = False
                                bc.AllowUserToOrderColumns = False
                                bc.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing

                                With bc
                                    .BringToFront()
                                    ' Each list entry's hidden id and type are previewed as if
                                    ' placed in the selected slot.
                                    FillBlock(dgvBlockList.Rows(r).Cells("I").Value, dgvBlockList.Rows(r).Cells("T").Value, col, row, bc, False)
                                    .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
                                    .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
                                End With

                            Next
                            pnlBlocks.Visible = True

                        Case 2
                            For r = 0 To sc.Count - 1
                                col = Mid(dgvBlocks.Columns(sc(r).ColumnIndex).Name, 2)
                                row = AdjustForBreaks(sc(r).RowIndex, True, Mid(dgvBlocks.Columns(sc(r).ColumnIndex).Name, 2))

                                Dim t As String

                                ' A slot holding any superblock row of this year is treated as
                                ' "S", otherwise as "B".
                                If FindRecords("Select * from Newtt inner join superblocks on newtt.sid=superblocks.superblocksid where  day=" & col & " AND period = " & row & " AND [sbYear]=" & lstYears.Text, dcSchool) = 0 Then
                                    t = "B"
                                Else
                                    t = "S"
                                End If
                                Dim cblock As Integer
                                If t = "B" Then
                                    ' cblock is the block or superblock id found in this slot for
                                    ' the chosen year.
                                    cblock = LookUpInfo("Select bid from newtt inner join blocks on newtt.bid = blocks.blocksid where day=" & col & " AND period = " & row & " AND [bYear] =" & lstYears.Text & "", 0, 0, dcSchool)
                                Else
                                    cblock = LookUpInfo("Select sid from newtt inner join superblocks on newtt.sid = superblocks.superblocksid where day=" & col & " AND period = " & row & " AND [sbYear] =" & lstYears.Text & "", 0, 0, dcSchool)
                                End If

                                pnlBlocks.Visible = False

                                If pnlBlocks.Controls("dgvSlot" & CStr(r + 1)) Is Nothing Then
                                    Dim bc As DataGridView


                                    bc = New DataGridView
                                    bc.Parent = pnlBlocks

                                    bc.Width = pnlBlocks.Width - 30
                                    bc.Left = 5

                                    bc.Height = 102
                                    bc.Top = r * 99
                                    bc.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.DisplayedCells
                                    bc.ScrollBars = ScrollBars.Horizontal

                                    bc.AllowUserToAddRows = False
                                    bc.AllowUserToResizeRows = False
                                    bc.AllowUserToOrderColumns = False
                                    bc.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
                                    bc.Name = "dgvSlot" & CStr(r + 1)
                                    bc.Visible = True
                                    With bc
                                        .BringToFront()
                                    End With
                                Else
                                    pnlBlocks.Controls("dgvSlot" & CStr(r + 1)).Visible = True
                                End If

                                ' The first call builds the columns and a row for this slot.
                                FillBlock(cblock, t, col, row, pnlBlocks.Controls("dgvSlot" & CStr(r + 1)), False)

                                ' 1 - r picks the other selected cell: r = 0 uses cell 1 and r = 1
                                ' uses cell 0.
                                col = Mid(dgvBlocks.Columns(sc(1 - r).ColumnIndex).Name, 2)
                                row = AdjustForBreaks(sc(1 - r).RowIndex, True, Mid(dgvBlocks.Columns(sc(1 - r).ColumnIndex).Name, 2))

                                ' Appends a row for the same block at the other slot, so the
                                ' teacher clashes a swap would cause show up before it is made.
                                FillBlock(cblock, t, col, row, pnlBlocks.Controls("dgvSlot" & CStr(r + 1)), True)

                                ' Header height is auto-sized only after both rows are filled.
                                CType(pnlBlocks.Controls("dgvSlot" & CStr(r + 1)), DataGridView).ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize


                            Next
                            pnlBlocks.Visible = True

                        Case Else
                            pnlBlocks.Visible = False
                            Exit Select
                    End Select
                End If

            End If
        End With
    End Sub

    ''' <summary>
    ''' Swaps the contents of the two selected slots by rewriting the day and period of their NewTT
    ''' rows.
    ''' </summary>
    Private Sub mnuSwap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If sc Is Nothing OrElse Not sc.Count = 2 Then Exit Sub


            Dim ID() As Integer
            Dim t() As Char
            Dim c() As DataTable
            Dim day() As Integer
            Dim period(), col, row, r As Integer

            ReDim c(1)
            ReDim ID(sc.Count - 1)
            ReDim t(sc.Count - 1)
            ReDim day(sc.Count - 1)
            ReDim period(sc.Count - 1)

            Dim sw As Integer
            For col = 0 To sc.Count - 1
                day(col) = Mid(dgvBlocks.Columns(sc(col).ColumnIndex).Name, 2)
                period(col) = AdjustForBreaks(sc(col).RowIndex, True, Mid(dgvBlocks.Columns(sc(col).ColumnIndex).Name, 2))
                ' Collects every NewTT row id in each slot for this year: superblock rows plus
                ' standalone block rows.
                c(col) = GetDatabaseTable("Select distinct newttid from superblocks inner join newtt on superblocks.superblocksid = newtt.sid where newtt.[day]=" & day(col) & " AND newtt.period=" & period(col) & " and superblocks.[sbYear] = " & lstYears.Text & " UNION Select distinct newttid from blocks inner join newtt on blocks.blocksid = newtt.bid where newtt.[day]=" & day(col) & " AND newtt.period=" & period(col) & " and blocks.[bYear] = " & lstYears.Text & " and blocks.superblockid=0", dcSchool)
            Next

            ' Both sets are read before any update, so rows moved into slot 1 are not picked up
            ' again as slot 1's own rows. For example, slot A rows {5, 6} and slot B row {9} give
            ' 5 and 6 moved to B and 9 moved to A.
            For sw = 0 To sc.Count - 1
                If c(sw).Rows.Count > 0 Then
                    For r = 0 To c(sw).Rows.Count - 1
                        ExecuteQuery("Update newtt set period=" & period(1 - sw) & " , [day]=" & day(1 - sw) & " where newttid=" & c(sw).Rows(r)("Newttid"), dcSchool, False)

                    Next

                End If
            Next

            ' Redraws the grids and clears sc.
            lstYears_SelectedIndexChanged(sender, e)

    End Sub

    ''' <summary>
    ''' Deletes from NewTT whatever the year has in each selected slot.
    ''' </summary>
    Private Sub mnuRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If sc Is Nothing Then Exit Sub

            Dim ID(), r As Integer
            Dim t() As Char
            Dim day(), period(), col, row As Integer
            Dim c As DataTable

            ReDim ID(sc.Count - 1)
            ReDim t(sc.Count - 1)
            ReDim day(sc.Count - 1)
            ReDim period(sc.Count - 1)


            For col = 0 To sc.Count - 1
                day(col) = Mid(dgvBlocks.Columns(sc(col).ColumnIndex).Name, 2)
                period(col) = AdjustForBreaks(sc(col).RowIndex, True, Mid(dgvBlocks.Columns(sc(col).ColumnIndex).Name, 2))
                ' Only the first row found per slot is used, so one superblock or standalone block
                ' per slot is removed.
                c = GetDatabaseTable("Select distinct superblocksid as I,'S' as T from superblocks inner join newtt on superblocks.superblocksid = newtt.sid where newtt.[day]=" & day(col) & " AND newtt.period=" & period(col) & " and superblocks.[sbYear] = " & lstYears.Text & " UNION Select distinct blocksid as I, 'B' as T from blocks inner join newtt on blocks.blocksid = newtt.bid where newtt.[day]=" & day(col) & " AND newtt.period=" & period(col) & " and blocks.[bYear] = " & lstYears.Text & " and blocks.superblockid=0", dcSchool)
                If c.Rows.Count > 0 Then
                    ID(col) = c.Rows(0)("I")
                    t(col) = c.Rows(0)("T")

                End If
            Next

            For d As Integer = 0 To sc.Count - 1
                ' An empty slot leaves ID at its default 0 and is skipped.
                If ID(d) <> 0 Then
                ' Removes every NewTT row of that block at the slot, including one row per option
                ' item.
                ExecuteQuery( _
                    "Delete *  " & _
                    " from  newtt " & _
                    " where " & _
                    IIf(t(d) = "S", " SID = ", " BID = ") & ID(d) & _
                    " AND day=" & day(d) & _
                    " AND period = " & period(d), dcSchool, False)
                End If
            Next

            lstYears_SelectedIndexChanged(sender, e)


    End Sub
    
    ''' <summary>
    ''' Inserts a standalone block, whose id comes from the clicked menu text, into every selected
    ''' cell, with one NewTT row per option.
    ''' </summary>
    Private Sub mnuAddB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If sc Is Nothing Then Exit Sub

            Dim ID, d, r As Integer
            Dim t() As Char
            Dim day(), period(), col, row As Integer
            Dim c As DataTable
            Dim s As Integer

            ' Reads the number between the last "(" and ")". For example, "Insert X (42)" starts
            ' one past "(" and is ")" position minus "(" position minus 1 characters long, which
            ' gives "42".
            If InStrRev(CType(sender, ToolStripItem).Text, "(") > 0 Then
                ID = 0
                ID = Mid(CType(sender, ToolStripItem).Text, InStrRev(CType(sender, ToolStripItem).Text, "(") + 1, InStrRev(CType(sender, ToolStripItem).Text, ")") - InStrRev(CType(sender, ToolStripItem).Text, "(") - 1)
                ReDim t(sc.Count - 1)
                ReDim day(sc.Count - 1)
                ReDim period(sc.Count - 1)

                ' d is the count of the block's options, and the number of rows written per cell.
                d = FindRecords("Select distinct options.OptionsID  " & _
                                                "from " & _
                                                "OptionS where blockid = " & ID, dcSchool)

                For col = 0 To sc.Count - 1
                    day(col) = Mid(dgvBlocks.Columns(sc(col).ColumnIndex).Name, 2)
                    period(col) = AdjustForBreaks(sc(col).RowIndex, True, Mid(dgvBlocks.Columns(sc(col).ColumnIndex).Name, 2))
                Next
                If d > 0 Then
                    Dim gr As DataTable = GetDatabaseTable("Select  options.OptionsID  " & _
                                                           "from " & _
                                                           "OptionS where blockid = " & ID & " ORDER by item", dcSchool)
                    For s = 0 To sc.Count - 1


                        ' Writes items 1 to d with options taken in item order from gr. Three
                        ' options and two selected cells give six rows.
                        For r = 1 To d
                            ExecuteQuery("insert into    newtt  " & _
                                         "(sid,bid,oid,[day],period,item) values (" & _
                                         "0," & ID & "," & _
                                         gr.Rows(r - 1)("optionsid") & "," & _
                                         day(s) & " , " & _
                                         period(s) & "," & _
                                         r & ")", dcSchool, False)

                        Next
                    Next
                    ' Refreshes only when rows were written.
                    lstYears_SelectedIndexChanged(sender, e)
                End If
            End If

    End Sub

    ''' <summary>
    ''' Inserts a superblock, whose id comes from the menu text, into every selected cell. The rows
    ''' carry the superblock id in sid and 0 in bid.
    ''' </summary>
    Private Sub mnuAddS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If sc Is Nothing Then Exit Sub
        Dim ID, d, r As Integer
        Dim t() As Char
        Dim day(), period(), col, row As Integer
        Dim c As DataTable
        Dim s As Integer

        If InStrRev(CType(sender, ToolStripItem).Text, "(") > 0 Then
            Dim id2 As Integer = Mid(CType(sender, ToolStripItem).Text, InStrRev(CType(sender, ToolStripItem).Text, "(") + 1, InStrRev(CType(sender, ToolStripItem).Text, ")") - InStrRev(CType(sender, ToolStripItem).Text, "(") - 1)

            ' Looks up a member block of the superblock. Its option count decides how many item
            ' rows go into each cell.
            ID = LookUpInfo("Select blocksid from blocks where superblockid=" & id2, 0, 0, dcSchool)

            ReDim t(sc.Count - 1)
            ReDim day(sc.Count - 1)
            ReDim period(sc.Count - 1)

            d = FindRecords("Select distinct options.OptionsID  " & _
                                            "from " & _
                                            "OptionS where blockid= " & ID, dcSchool)

            For col = 0 To sc.Count - 1
                day(col) = Mid(dgvBlocks.Columns(sc(col).ColumnIndex).Name, 2)
                period(col) = AdjustForBreaks(sc(col).RowIndex, True, Mid(dgvBlocks.Columns(sc(col).ColumnIndex).Name, 2))
            Next

            If d > 0 Then
                For s = 0 To sc.Count - 1
                    For r = 1 To d
                        ' No oid is written here, unlike the block insert. Items run from 1 to d.
                        ExecuteQuery("insert into   newtt  " & _
                                     "(sid,bid,[day],period,item) values (" & _
                                     id2 & "," & _
                                     "0," & _
                                     day(s) & " , " & _
                                     period(s) & "," & _
                                     r & ")", dcSchool, False)
                    Next

                Next
                lstYears_SelectedIndexChanged(sender, e)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Selects every dgvBlocks cell whose text equals the clicked row's second column, the
    ''' description. sc is not updated here.
    ''' </summary>
    Private Sub dgvBlockList_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvBlockList.CellClick
        dgvBlocks.ClearSelection()
        For r As Integer = 0 To dgvBlocks.Rows.Count - 1
            For c As Integer = 0 To dgvBlocks.Columns.Count - 1
                If dgvBlocks.Item(c, r).Value = dgvBlockList.CurrentRow.Cells.Item(1).Value Then
                    dgvBlocks.Item(c, r).Selected = True
                End If
            Next
        Next

    End Sub

    ''' <summary>
    ''' Serves both buttons, and sender decides between selecting and clearing. Columns headed "L"
    ''' are skipped.
    ''' </summary>
    Private Sub butSelectNone_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butSelectNone.Click, butSelectAll.Click
        For r As Integer = 0 To dgvBlocks.Rows.Count - 1
            For c As Integer = 0 To dgvBlocks.Columns.Count - 1
                If Not dgvBlocks.Columns(c).HeaderText = "L" Then
                    If sender Is butSelectAll Then
                        dgvBlocks.Rows(r).Cells(c).Selected = True
                    Else
                        dgvBlocks.Rows(r).Cells(c).Selected = False
                    End If
                End If

            Next
        Next
        ' Stores the new selection so the menu actions act on it.
        sc = dgvBlocks.SelectedCells
    End Sub

    ''' <summary>
    ''' Any cell in a column headed "L" is deselected as soon as it becomes selected, whichever path
    ''' selected it.
    ''' </summary>
    Private Sub dgvBlocks_CellStateChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellStateChangedEventArgs) Handles dgvBlocks.CellStateChanged
        If e.Cell Is Nothing Or Not e.StateChanged = DataGridViewElementStates.Selected Then Exit Sub
        If e.Cell.OwningColumn.HeaderText = "L" Then e.Cell.Selected = False
    End Sub

    Private Sub dgvBlocks_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvBlocks.CellContentClick
    End Sub

    Private Sub dgvBlocks_CellMouseEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvBlocks.CellMouseEnter
    End Sub


End Class
