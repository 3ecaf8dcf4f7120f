''' <summary>
''' Maintains a tree of superblocks, blocks and options and edits the database rows behind them.
''' FillOptions rebuilds the TreeView from two queries, keying every node with a four-character
''' prefix followed by an ID. tvwBlocks_AfterSelect reads that prefix to choose which group box to
''' show and fills the shared Selected* fields, which the button and list handlers then use in their
''' SQL. Each handler writes to the database, calls RefreshBlock to rebuild the tree, and then
''' re-finds the node it wants by key, because the rebuild replaces every node. The split panel
''' grows numbered staff, lesson and checkbox controls on demand, and OverUnder colours it by
''' comparing their total with the block size. Option locks are stored as pairs in optionlocks and
''' mirrored in a checked list that lockflag shields from its own events.
''' </summary>
Public Class frmTimetablingBlocks
    Inherits SAForm
    ''' <summary>
    ''' Set True at the start of RefreshBlock and set back to False only when that method finishes
    ''' without an error.
    ''' </summary>
    Private Refreshing As Boolean
    ''' <summary>
    ''' RefreshBlock calls ExpandAll on each entry after every rebuild, so each entry must be a
    ''' TreeNode.
    ''' </summary>
    Public ExpandedNodes As New Collection

    ''' <summary>
    ''' Adds up the lesson counts in the split spinners and compares the sum with the size of the
    ''' block that owns SelectedOption. The panel turns blue when they match, red when the splits
    ''' exceed the size and green when they fall short. For example, with a block size of 6, splits
    ''' of 4 and 3 give Diff 1 (red), and splits of 2 and 2 give Diff -2 (green).
    ''' </summary>
    Private Sub OverUnder()
        Dim NoL As Integer
        Dim Total As Integer
        Dim Diff As Integer
        Dim xSplit As NumericUpDown

        ' splits holds only the spinners that tvwBlocks_AfterSelect built for the current option,
        ' so the sum covers that option alone.
        For Each xSplit In splits
            Total += xSplit.Value

        Next

        ' Joins the option to its block so the block's Size column comes first; the result is
        ' treated as the number of lessons the splits should total.
        NoL = LookUpInfo("select [blocks].[Size],blocks.blocksid from blocks inner join options on blocks.blocksid = options.blockid where optionsid = " & SelectedOption & "", 0, 0, dcSchool)

        Diff = Total - NoL

        If Diff = 0 Then
            gbSplit.BackColor = Color.Blue
        ElseIf Diff > 0 Then
            gbSplit.BackColor = Color.Red
        ElseIf Diff < 0 Then
            gbSplit.BackColor = Color.Green
        End If


    End Sub
    ''' <summary>
    ''' Rebuilds the whole tree from the database, re-expands the nodes in ExpandedNodes, and
    ''' reloads the side panels for whatever node the tree reports as selected. The tree is hidden
    ''' during the rebuild so the cleared, half-filled tree is never shown.
    ''' </summary>
    Sub RefreshBlock()

        ' Any error jumps to L0. That path makes the tree visible again but leaves Refreshing True
        ' and skips the panel reload.
        On Error GoTo L0
        Refreshing = True
        Dim SelN As TreeNode
        SelN = tvwBlocks.SelectedNode
        tvwBlocks.Visible = False


        FillOptions()
        Dim EnNode As TreeNode
        For Each EnNode In ExpandedNodes
            EnNode.ExpandAll()
        Next
        ' Calls the selection handler directly so the panels are refilled from fresh data. When
        ' the tree reports no selected node, the handler receives Nothing and changes nothing.
        tvwBlocks_AfterSelect(Me, New System.Windows.Forms.TreeViewEventArgs(tvwBlocks.SelectedNode))
        tvwBlocks.Visible = True
        Refreshing = False
        Exit Sub

L0:
        tvwBlocks.Visible = True

    End Sub
    ''' <summary>
    ''' Builds two top-level branches. Under Super Blocks the path is year ("Syyy"+SBYear), then
    ''' superblock ("Ssss"+id), then block ("Sbbb"+id), then option ("Sooo"+id). Under Blocks the
    ''' path is year ("Byyy"), then block ("Bbbb"), then option ("Booo") for blocks outside any
    ''' superblock. Every row walks down from its branch root, reusing a child whose key already
    ''' exists and creating it otherwise. For example, the row (SBYear 10, superblock 3, block 12
    ''' "Set A", option 40, item 1, Maths) yields Year 10 &gt; superblock &gt; "Set A (12)" &gt; "1:
    ''' Maths (40)".
    ''' </summary>
    Private Sub FillOptions()

        Dim D As New DataTable
        Dim bk As String
        bk = ""

        ' Left joins keep superblocks that have no blocks, and blocks that have no options, with
        ' null IDs further right. The ordering delivers rows for the same year, superblock and
        ' block one after another, and lists options in item order.
        D = GetDatabaseTable("SELECT SuperBlocks.*, Blocks.description as bd,blocks.blocksid, Options.* FROM (SuperBlocks left JOIN Blocks ON SuperBlocks.SuperBlocksID = Blocks.SuperblockID) LEFT JOIN Options ON Blocks.BlocksID = Options.BlockID order by superblocks.SBYear,superblocks.description,superblocks.superblocksid,blocks.block,blocks.description,blocks.blocksid,options.item", dcSchool)

        ' Clearing discards every existing TreeNode, so any node reference held elsewhere no
        ' longer belongs to the tree; callers re-find nodes by Name afterwards.
        tvwBlocks.Nodes.Clear()

        tvwBlocks.Nodes.Add("SUPERBLOCKS", "Super Blocks")
        If D.Rows.Count > 0 Then
            Dim ck As String
            ck = ""
            bk = ""
            Dim xNodeS As TreeNode
            For x = 0 To D.Rows.Count - 1
                xNodeS = tvwBlocks.Nodes.Item("SUPERBLOCKS")
                ' The year key is built before the lookup and reused when the node has to be
                ' created.
                bk = "Syyy" & D.Rows(x).Item("SBYear")

                ' A lookup by key in a TreeNodeCollection returns Nothing when no direct child has
                ' that key, which is the signal to create the node.
                If Not xNodeS.Nodes.Item("Syyy" & D.Rows(x).Item("SBYear")) Is Nothing Then
                    xNodeS = xNodeS.Nodes.Item(bk)

                Else

                    tvwBlocks.Nodes.Item("SUPERBLOCKS").Nodes.Add(bk, "Year " & D.Rows(x).Item("SBYear"))
                    xNodeS = tvwBlocks.Nodes.Item("SUPERBLOCKS").Nodes.Item(bk)

                End If
                ' Superblock keys carry the superblock ID, so superblocks that share a description
                ' stay separate.
                ck = "Ssss" & D.Rows(x).Item("superblocksid")
                If Not xNodeS.Nodes.Item("Ssss" & D.Rows(x).Item("superblocksid")) Is Nothing Then
                    xNodeS = xNodeS.Nodes.Item(ck)
                Else
                    ' When the ID is null, xNodeS stays on the year node and the block and option
                    ' steps attach below it.
                    If Not IsDBNull(D.Rows(x).Item("superblocksID")) Then
                        xNodeS.Nodes.Add(ck, D.Rows(x).Item("description"))
                        xNodeS = xNodeS.Nodes.Item(ck)

                    End If
                End If

                ' A superblock with no blocks reaches this step with a null blocksid. Both null
                ' checks below then skip, leaving only the year and superblock nodes for that row.
                bk = "Sbbb" & D.Rows(x).Item("blocksid")
                If Not xNodeS.Nodes.Item("Sbbb" & D.Rows(x).Item("blocksid")) Is Nothing Then
                    xNodeS = xNodeS.Nodes.Item(bk)
                Else
                    If Not IsDBNull(D.Rows(x).Item("blocksID")) Then
                        ' Uses the alias bd for the block description because "description" in
                        ' this result set holds the superblock's description. The ID is shown in
                        ' brackets.
                        xNodeS.Nodes.Add(bk, D.Rows(x).Item("bd") & " (" & D.Rows(x).Item("blocksid") & ")")
                        xNodeS = xNodeS.Nodes.Item(bk)

                    End If

                End If
                ' Each option appears in only one joined row, so the option leaf is added without
                ' an existence check.
                If Not IsDBNull(D.Rows(x).Item("optionsID")) Then
                    xNodeS.Nodes.Add("Sooo" & D.Rows(x).Item("optionsID"), D.Rows(x).Item("item") & ": " & D.Rows(x).Item("Subject") & " (" & D.Rows(x).Item("optionsID") & ")")
                End If
            Next
        End If

        ' --------------- now add all blocks not in a superblock

        D = GetDatabaseTable("Select blocks.*,options.* from blocks left join options on blocks.blocksid=options.blockID  where superblockID = " & 0 & "  and blocks.BYear<99 order by blocks.BYear,blocks.block,description,blocks.blocksid,options.item", dcSchool)
        ' The second branch lists blocks whose superblockID is 0 and whose BYear is below 99. Its
        ' "B" key prefixes differ from the "S" prefixes of the first branch, so a Find by key
        ' never matches across branches.
        tvwBlocks.Nodes.Add("BLOCKS", "Blocks")
        bk = ""
        If D.Rows.Count > 0 Then
            Dim ck As String
            ck = ""
            bk = ""
            Dim xNode2 As TreeNode
            For x = 0 To D.Rows.Count - 1
                xNode2 = tvwBlocks.Nodes.Item("BLOCKS")
                ' Year nodes here are keyed by the block's BYear. A year node exists only while at
                ' least one unattached block has that year.
                bk = "Byyy" & D.Rows(x).Item("BYear")
                If Not xNode2.Nodes.Item("Byyy" & D.Rows(x).Item("BYear")) Is Nothing Then
                    xNode2 = xNode2.Nodes.Item(bk)
                Else
                    xNode2.Nodes.Add(bk, "Year " & D.Rows(x).Item("BYear"))
                    xNode2 = xNode2.Nodes.Item(bk)
                End If

                bk = "Bbbb" & D.Rows(x).Item("blocksid")
                If Not xNode2.Nodes.Item("Bbbb" & D.Rows(x).Item("blocksid")) Is Nothing Then
                    xNode2 = xNode2.Nodes.Item(bk)
                Else
                    ' The nodes come from a left join starting at blocks, so this null check only
                    ' matters if blocksid itself is missing.
                    If Not IsDBNull(D.Rows(x).Item("blocksID")) Then

                        xNode2.Nodes.Add(bk, D.Rows(x).Item("Description") & " (" & D.Rows(x).Item("blocksid") & ")")
                        xNode2 = xNode2.Nodes.Item(bk)
                    End If
                End If
                ' A block with no options gives one row with a null optionsID, which leaves the
                ' block node as a leaf.
                If Not IsDBNull(D.Rows(x).Item("optionsID")) Then
                    xNode2.Nodes.Add("Booo" & D.Rows(x).Item("optionsID"), D.Rows(x).Item("item") & ": " & D.Rows(x).Item("Subject") & " (" & D.Rows(x).Item("optionsID") & ")")
                End If
            Next
        End If
    End Sub

    Private Sub ConsolidateBlocks()
    End Sub

    Private Sub chkConsolidate_Click()
    End Sub

    Private Sub cmdAddOption_Click()

        gbBlocks.Visible = False
    End Sub

    ''' <summary>
    ''' Asks for a description and a lesson count, then inserts a block with no superblock and Fixed
    ''' true. Its Lessonsplit is a string of "1"s, one per lesson. The year comes from the selected
    ''' block node's year ancestor and stays 0 when neither block prefix is selected. After the
    ''' rebuild the year node is revealed by key.
    ''' </summary>
    Private Sub cmdBlockAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBlockAdd.Click

        ' add a block

        Dim ne As String
        Dim size As String
        Dim D As New DataTable
        Dim xNodeS As TreeNode
        Dim ByYear As Integer

        ne = InputBox("Enter Description", "Block Creation", "Block Name here...")

        ' A cancelled InputBox returns an empty string, so cancelling either prompt adds nothing.
        If Trim(ne) = "" Then Exit Sub

        size = InputBox("Enter No of Lessons", "Block Creation for " & ne, "6")

        If Trim(size) = "" Then Exit Sub

        ' Val returns 0 for non-numeric text, so "abc" is rejected along with values outside the
        ' range allowed by nudBlocksLessons.
        If Val(size) = 0 Or Math.Round(Val(size)) < nudBlocksLessons.Minimum Or Math.Round(Val(size)) > nudBlocksLessons.Maximum Then
            MsgBox("Invalid Data: No block added!", MsgBoxStyle.Exclamation, "Invalid Data")
            Exit Sub
        End If
        ' Normalises the count to a whole number. For example, "6.4" becomes 6, so both the Size
        ' value and the length of the Lessonsplit string are 6.
        size = CStr(CInt(Val(size)))

        ' The first four characters of a node's Name give its kind; the rest is the ID.
        Select Case Mid(tvwBlocks.SelectedNode.Name, 1, 4)
            Case "Sbbb"
                ' A superblock's block sits two levels below its year node. Year node text is
                ' "Year " plus the year, so Mid from character 6 leaves the number; for example,
                ' "Year 10" gives 10.
                ByYear = Val(Mid(tvwBlocks.SelectedNode.Parent.Parent.Text, 6))
            Case "Bbbb"
                ByYear = Val(Mid(tvwBlocks.SelectedNode.Parent.Text, 6))
        End Select

        ExecuteQuery("Insert into blocks (BYear,SuperblockID,Description,[Size],Fixed,Lessonsplit) Values (" & ByYear & "," & 0 & "," & ToSqLTextOLE(ne, "String") & "," & size & ",true,'" & StrDup(CInt(size), "1") & "')", dcSchool, False)

        ' The new node is never added to the tree; only its Name is used, so RevealNode can find
        ' the rebuilt year node that carries the same key.
        xNodeS = New TreeNode
        xNodeS.Name = "Byyy" & ByYear
        RefreshBlock()
        RevealNode(xNodeS)
    End Sub

    ''' <summary>
    ''' Adds a block from the add panel, using the year combo, the description box and the lesson
    ''' spinner. It then reveals the new block by taking the highest blocksid as its key. That key
    ''' is the new row only if newly inserted IDs are always the largest.
    ''' </summary>
    Private Sub cmdBlocksAddNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBlocksAddNew.Click
        Dim D As New DataTable
        Dim xNodeS As TreeNode
        Dim x As Integer
        ExecuteQuery("Insert into blocks (BYear,SuperBlockID,Description,[Size],Fixed,Lessonsplit) Values (" & Val(cmbBlockAddYear.Text) & "," & 0 & "," & ToSqLTextOLE(txtBlockAddDescription.Text, "String") & "," & nudBlockAddLessons.Value & ",true,'" & StrDup(CInt(nudBlockAddLessons.Value), "1") & "')", dcSchool, False)

        xNodeS = New TreeNode
        xNodeS.Name = "Bbbb" & LookUpInfo("select blocksid from blocks order by blocksid desc", 0, 0, dcSchool)
        RefreshBlock()
        ' Empties and focuses the description box so another block can be typed straight away.
        cmdBlockAddClear_Click()
        RevealNode(xNodeS)
    End Sub

    Private Sub cmdBlockAddClear_Click()
        txtBlockAddDescription.Text = ""
        txtBlockAddDescription.Focus()
    End Sub

    Private Sub cmdBlockClear_Click()

        lstBlockOptions.Items.Clear()

        EditingFlag = False
        cmbBlockYear.Enabled = True
        cmdBlockAdd.Text = "Add Block to Year ..."
        FillOptions()

    End Sub

    Private Sub cmdBlockConsolidate_Click()

        ConsolidateBlocks()



        FillOptions()


    End Sub


    ''' <summary>
    ''' Deletes the selected block after confirmation. Its options' split rows go first, then its
    ''' timetable rows, the block itself and its options. The split delete must run before the
    ''' options are deleted, because its subquery finds the splits through Options.BlockID.
    ''' </summary>
    Private Sub butBlocksDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butBlocksDelete.Click
        '  delete a block

        Dim Result As Integer
        Result = MsgBox("Are you sure you want to delete Block " & tvwBlocks.SelectedNode.Text, MsgBoxStyle.YesNo, "Block Deletion(Permanent)")
        Dim xNodeP As TreeNode
        Dim hl As Boolean

        ' MsgBox returns 7 for No and 2 for Cancel; either one abandons the delete.
        If Result = 7 Or Result = 2 Then
            Exit Sub
        End If

        ExecuteQuery("DELETE * FROM OptionSplit WHERE (OptionsID IN (SELECT Options.OptionsID FROM OptionSplit " & " INNER JOIN Options ON optionsplit.optionsid = Options.OptionsID WHERE Options.BlockID =  " _
       & SelectedBlockName & "))", dcSchool, False)

        ' Checked before the rebuild, while the node is still in the tree. If the block was its
        ' parent's only child, an unattached block's year node disappears with it, so the
        ' grandparent is revealed instead.
        If tvwBlocks.SelectedNode.Parent.Nodes.Count = 1 Then
            hl = True
        Else
            hl = False
        End If


        ' NewTT rows carry the block ID in BID; they are removed so no timetable slot points at
        ' the deleted block.
        ExecuteQuery("delete  from NewTT where BID= " & SelectedBlockName & "", dcSchool, False)
        ExecuteQuery("Delete * from blocks where blocksid= " & SelectedBlockName & "", dcSchool, False)
        ExecuteQuery("Delete *  from options where blockid= " & SelectedBlockName & "", dcSchool, False)

        If hl Then

            ' These nodes belong to the old tree, but RevealNode only uses their Name, so they
            ' still locate the rebuilt nodes.
            xNodeP = tvwBlocks.SelectedNode.Parent.Parent

        Else
            xNodeP = tvwBlocks.SelectedNode.Parent
        End If


        RefreshBlock()
        RevealNode(xNodeP)

    End Sub

    ''' <summary>
    ''' Saves the block panel's description, size, Fixed flag and year. A block inside a superblock
    ''' that moves to another year is first confirmed and then detached by setting superblockid to
    ''' 0. If the user declines, nothing is saved. The tree is then rebuilt and the block re-found
    ''' by its old key.
    ''' </summary>
    Private Sub butBlockSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butBlockSave.Click

        Dim getblock As New DataTable
        Dim xNodeS As TreeNode
        getblock = GetDatabaseTable("select * from blocks  where  blocksid = " & SelectedBlockName & "", dcSchool)

        If Not getblock Is Nothing Then
            If getblock.Rows.Count = 1 Then
                ' Superblock membership is tied to a year. For example, a block in superblock 3 of
                ' year 10 saved with year 11 triggers the warning; saved with year 10 it takes the
                ' plain update below.
                If getblock.Rows(0).Item("BYear") <> Val(cmbBlockYear.Text) And getblock.Rows(0).Item("superblockid") > 0 Then
                    Dim Answer As Integer
                    Answer = MsgBox("This will remove the Block from its superblock. Are you sure?", MsgBoxStyle.YesNo Or MsgBoxStyle.Critical Or MsgBoxStyle.DefaultButton2, "Warning")
                    If Answer = MsgBoxResult.Yes Then
                        ExecuteQuery("update blocks set Description= " & ToSqLTextOLE(txtBlockDescription.Text, "String") & ",[Size]=" & nudBlocksLessons.Value & ",Fixed=" & IIf(chkBlockFormBased.Checked, "true", "false") & ",BYear=" & Val(cmbBlockYear.Text) & ",superblockid=0 where blocks.blocksid=" & SelectedBlockName, dcSchool, False)
                    End If
                Else
                    ExecuteQuery("update blocks set Description= " & ToSqLTextOLE(txtBlockDescription.Text, "String") & ",[Size]=" & nudBlocksLessons.Value & ",Fixed=" & IIf(chkBlockFormBased.Checked, "true", "false") & ",BYear=" & Val(cmbBlockYear.Text) & " where blocks.blocksid=" & SelectedBlockName, dcSchool, False)
                End If
            End If
        End If
        xNodeS = SelectedBlock
        RefreshBlock()
        RevealNode(xNodeS)
    End Sub

    Private Sub cmdBreak_Click()
    End Sub


    Private Sub cmdRemoveBlock_Click()


    End Sub
    ''' <summary>
    ''' Deletes every split row whose checkbox is ticked, using the optionsplitid kept in the
    ''' spinner's Tag. splits and the chkSplit controls are built in the same loop, so index x
    ''' refers to the same split in both.
    ''' </summary>
    Private Sub butRemoveSplit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butRemoveSplit.Click
        Dim xNodeS As TreeNode
        xNodeS = tvwBlocks.SelectedNode
        Dim x As Integer
        For x = 0 To splits.Count - 1

            If CType(gbSplit.Controls("chkSplit" & x), CheckBox).Checked Then
                ExecuteQuery("Delete from optionsplit where optionsplitid=" & splits(x).Tag, dcSchool, False)
            End If

        Next
        RefreshBlock()
        RevealNode(xNodeS)
    End Sub
    Private Sub cmdSplitCancel_Click()
        RefreshBlock()
    End Sub
    ''' <summary>
    ''' Selects the node whose Name matches t.Name anywhere in the tree, then expands it and every
    ''' ancestor up to the branch root. t may be a detached node, since only its Name is read. When
    ''' nothing matches, the tree just receives focus.
    ''' </summary>
    Private Sub RevealNode(t As TreeNode)
        Dim xNode() As TreeNode
        Dim xNode2 As TreeNode

        ' Find with True searches all levels and returns matches in tree order; the first match is
        ' used.
        xNode = tvwBlocks.Nodes.Find(t.Name, True)
        If xNode.Length > 0 Then

            xNode2 = xNode(0)
            tvwBlocks.SelectedNode = xNode2
            xNode2.Expand()
            ' A branch root has no parent, so the upward walk is skipped for it. Otherwise the
            ' loop climbs Parent links until it reaches a root named BLOCKS or SUPERBLOCKS, or a
            ' node with an empty name.
            If xNode2.Name = "BLOCKS" Or xNode2.Name = "SUPERBLOCKS" Or xNode2.Name = "" Then
            Else
                Do
                    xNode2 = xNode2.Parent
                    xNode2.Expand()
                Loop Until xNode2.Name = "BLOCKS" Or xNode2.Name = "SUPERBLOCKS" Or xNode2.Name = ""
            End If
        End If
        tvwBlocks.Focus()
    End Sub
    ''' <summary>
    ''' Writes the lesson count and staff code of every split row of the selected option, matching
    ''' the row at position x-1 in the query result to the controls numbered x-1. Each open summary
    ''' form is told about the new staff code and about the code the combo held when it gained
    ''' focus, then refreshes one row. The handler also runs from the Validated event of every split
    ''' spinner and combo.
    ''' </summary>
    Private Sub butSplitSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butSplitSave.Click
        ' save the rows of the current split


        Dim D0 As New DataTable
        Dim xNodeS As TreeNode
        xNodeS = tvwBlocks.SelectedNode

        ' Takes the option ID from the selected node's key after its four-character prefix, so the
        ' selected node must be an option node.
        D0 = GetDatabaseTable("select * from optionsplit  where  optionsid = " & Mid(tvwBlocks.SelectedNode.Name, 5) & "", dcSchool)

        If D0.Rows.Count > 0 Then
            For x = 1 To D0.Rows.Count
                ExecuteQuery("Update optionsplit set lessons= " & Val(CType(gbSplit.Controls("vsSplit" & x - 1), NumericUpDown).Value) & ", stffcode= " & ToSqLTextOLE(CType(gbSplit.Controls("cmbOptionStaff" & x - 1), ComboBox).Text, "String") & " where optionsplitid= " & D0.Rows(x - 1).Item("optionsplitid"), dcSchool, False)
                Dim Frm As Form
                For Each Frm In frmMenu.MdiChildren
                    ' Open summary windows are found by comparing the MDI child's full type name
                    ' as a string.
                    If Frm.GetType().ToString() = "EvbeTo.frmTimetablingSummary" Then
                        CType(Frm, frmTimetablingSummary).updatestaff.Add(CType(gbSplit.Controls("cmbOptionStaff" & x - 1), ComboBox).Text)
                        ' oldvalue is added only once and then cleared, so later rows in this loop
                        ' do not report it again.
                        If oldvalue > "" Then
                            CType(Frm, frmTimetablingSummary).updatestaff.Add(oldvalue)
                            oldvalue = ""
                        End If
                        CType(Frm, frmTimetablingSummary).UpdateSummaryOneRow()
                    End If
                Next
            Next
        End If

    End Sub
    ''' <summary>
    ''' Inserts a superblock for the chosen year and description, then reveals it using the highest
    ''' superblocksid as its key.
    ''' </summary>
    Private Sub butSuperBlockAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butSuperBlockAdd.Click
        ExecuteQuery("Insert Into Superblocks (SBYear,Description) VALUES (" & Val(cmbSuperblockAddYear.Text) & "," & ToSqLTextOLE(txtSuperBlockAddDescription.Text, "String") & ")", dcSchool, False)
        Dim xNodeS As TreeNode
        xNodeS = New TreeNode("")
        xNodeS.Name = "Ssss" & LookUpInfo("Select superblocksid from superblocks order by superblocksid desc", 0, 0, dcSchool)
        RefreshBlock()
        RevealNode(xNodeS)

    End Sub

    Private Sub cmdSuperblockAddClear_Click()

    End Sub

    ''' <summary>
    ''' Deletes the selected superblock after confirmation. Its blocks are detached first by setting
    ''' superblockID to 0, so after the rebuild they appear under the Blocks branch.
    ''' </summary>
    Private Sub butSuperBlockDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butSuperBlockDelete.Click
        ' delete current superblock
        Dim getblock As New DataTable

        Dim Result As Integer
        Result = MsgBox("Are you sure you want to delete SuperBlock " & tvwBlocks.SelectedNode.Text, MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, "Block Deletion(Permanent)")

        If Result = 7 Or Result = 2 Then
            Exit Sub
        End If
        Dim xNodeP As TreeNode
        ' The year node above the superblock is taken from the old tree and later found again by
        ' its Name.
        xNodeP = SelectedSuperblock.Parent

        ExecuteQuery("UPDATE blocks  Set superblockID=0 WHERE superblockid = " & Val(SelectedSuperblockName) & " ", dcSchool, False)
        ExecuteQuery("Delete from superblocks where superblocksid=" & SelectedSuperblockName, dcSchool, False)


        RefreshBlock()
        RevealNode(xNodeP)
    End Sub

    Private Sub cmdSuperBlockMove_Click()
        ' move selected block into a different superblock


    End Sub

    ''' <summary>
    ''' Saves the superblock's description and year, asking first if the year changes. Instead of
    ''' rebuilding, it moves the existing node under the year node for the new year. If no year node
    ''' with that key exists in the tree, the row is still updated but the tree is left as it was.
    ''' </summary>
    Private Sub butSuperblockSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butSuperblockSave.Click
        ' save the super block year that is really all.

        Dim D As New DataTable
        Dim i As Integer
        ' Re-reads the selected superblock from the tree, because the update and the node move
        ' below both depend on it.
        SelectedSuperblock = tvwBlocks.SelectedNode
        SelectedSuperblockName = Mid(tvwBlocks.SelectedNode.Name, 5)

        D = GetDatabaseTable("select * from superblocks  where  superblocksid = " & Mid(tvwBlocks.SelectedNode.Name, 5) & "", dcSchool)

        If D.Rows.Count > 0 Then

            ' The empty Then branch means no question is asked when the year is unchanged.
            If D.Rows(0).Item("SByear") = Val(cmbSuperblockYear.Text) Then
            Else
                Dim Answer As Integer
                Answer = MsgBox("Are you sure you want to change this SuperBlock to Year " & cmbSuperblockYear.Text, MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2)
                ' Only an explicit No cancels; any other answer continues to the update.
                If Answer = MsgBoxResult.No Then
                    Exit Sub
                End If
            End If
            ExecuteQuery("Update Superblocks set Description =" & ToSqLTextOLE(txtSuperblockDescription.Text, "String") & " , SBYear = " & Val(cmbSuperblockYear.Text) & " where superblocksid=" & SelectedSuperblockName, dcSchool, False)
            Dim xNode() As TreeNode
            Dim xNode2 As TreeNode

            ' The key is built from the combo text, so it matches only when that text equals the
            ' stored year as written, for example "10".
            xNode = tvwBlocks.Nodes.Find("Syyy" & cmbSuperblockYear.Text, True)
            If xNode.Length > 0 Then

                xNode2 = xNode(0)
                tvwBlocks.SelectedNode = xNode2
                ' A TreeNode can belong to only one collection, so it must be removed from its old
                ' parent before being added to the new year node.
                SelectedSuperblock.Parent.Nodes.Remove(SelectedSuperblock)
                xNode2.Nodes.Add(SelectedSuperblock)
                xNode2.Expand()
                Do
                    xNode2 = xNode2.Parent
                    xNode2.Expand()
                Loop Until xNode2.Name = "BLOCKS" Or xNode2.Name = "SUPERBLOCKS" Or xNode2.Name = ""
            End If
        End If


    End Sub
    ''' <summary>
    ''' Moves the selected option up one place. It lowers that option's item by one and raises the
    ''' item of the option above it by one, with list positions taken as positions in the
    ''' item-ordered query. For example, items 1,2,3 with index 2 selected become 1,3,2 by ID, so
    ''' the option moves to position 1. The swap relies on neighbouring items differing by exactly
    ''' one, which the removal handler keeps by renumbering items 1 to n.
    ''' </summary>
    Private Sub butUp_Click(ByVal sender As System.Object, ByVal e2 As System.EventArgs) Handles butUp.Click
        Dim sct As Integer
        Dim xNodeS As TreeNode
        xNodeS = SelectedBlock
        Dim xNode() As TreeNode
        Dim xNode2 As TreeNode
        Dim D As New DataTable
        sct = lstBlockOptions.SelectedIndex
        ' Index 0 cannot move up, and -1 means nothing is selected.
        If lstBlockOptions.SelectedIndex <= 0 Then Exit Sub

        D = GetDatabaseTable("Select * from options where blockid= " & SelectedBlockName & "  order by item", dcSchool)
        If D.Rows.Count = 0 Then Exit Sub
        ExecuteQuery("Update options set item=item-1 where optionsid=" & D.Rows(lstBlockOptions.SelectedIndex).Item("OptionsID"), dcSchool, False)
        ExecuteQuery("Update options set item=item+1 where optionsid=" & D.Rows(lstBlockOptions.SelectedIndex - 1).Item("OptionsID"), dcSchool, False)
        RefreshBlock()
        ' Re-finds the block by key after the rebuild. Selecting it refills lstBlockOptions, so
        ' the list selection is restored only afterwards.
        xNode = tvwBlocks.Nodes.Find(xNodeS.Name, True)
        If xNode.Length > 0 Then

            xNode2 = xNode(0)
            tvwBlocks.SelectedNode = xNode2
            xNode2.Expand()
            Do
                xNode2 = xNode2.Parent
                xNode2.Expand()
            Loop Until xNode2.Name = "BLOCKS" Or xNode2.Name = "SUPERBLOCKS" Or xNode2.Name = ""
        End If

        ' The moved option now sits one place higher.
        lstBlockOptions.SelectedIndex = sct - 1

    End Sub
    ''' <summary>
    ''' Mirror of butUp_Click: it raises the selected option's item by one and lowers the item of
    ''' the option below it by one.
    ''' </summary>
    Private Sub butDown_Click(ByVal sender As System.Object, ByVal e2 As System.EventArgs) Handles butDown.Click
        Dim sct As Integer
        Dim xNodeS As TreeNode
        xNodeS = SelectedBlock
        Dim xNode() As TreeNode
        Dim xNode2 As TreeNode
        Dim D As New DataTable
        sct = lstBlockOptions.SelectedIndex
        ' The last entry cannot move down, and -1 means nothing is selected.
        If lstBlockOptions.SelectedIndex < 0 Or lstBlockOptions.SelectedIndex = lstBlockOptions.Items.Count - 1 Then Exit Sub

        D = GetDatabaseTable("Select * from options where blockid= " & SelectedBlockName & "  order by item", dcSchool)
        If D.Rows.Count = 0 Then Exit Sub
        ExecuteQuery("Update options set item=item+1 where optionsid=" & D.Rows(lstBlockOptions.SelectedIndex).Item("OptionsID"), dcSchool, False)
        ExecuteQuery("Update options set item=item-1 where optionsid=" & D.Rows(lstBlockOptions.SelectedIndex + 1).Item("OptionsID"), dcSchool, False)
        RefreshBlock()
        xNode = tvwBlocks.Nodes.Find(xNodeS.Name, True)
        If xNode.Length > 0 Then

            xNode2 = xNode(0)
            tvwBlocks.SelectedNode = xNode2
            xNode2.Expand()
            Do
                xNode2 = xNode2.Parent
                xNode2.Expand()
            Loop Until xNode2.Name = "BLOCKS" Or xNode2.Name = "SUPERBLOCKS" Or xNode2.Name = ""
        End If

        lstBlockOptions.SelectedIndex = sct + 1


    End Sub

    Private Sub Command1_Click()

    End Sub

    Private Sub cmdJoin_Click()

    End Sub

    Private Sub cmdSave_Click()
        ' dont need to save after every keystroke
    End Sub

    ''' <summary>
    ''' Adds an empty split row (no staff, 0 lessons) to the selected option, provided the option
    ''' row still exists. Revealing the option node afterwards rebuilds the split panel with one
    ''' more row.
    ''' </summary>
    Private Sub butAddSplit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butAddSplit.Click
        ' add an extra activity to the table
        ' first get the details of the options
        Dim xNodeS As TreeNode
        xNodeS = tvwBlocks.SelectedNode
        Dim D As New DataTable

        D = GetDatabaseTable("Select * from options where optionsid= " & SelectedOption & " ", dcSchool)

        If D.Rows.Count > 0 Then
            ' insert another row and refresh the block screen
            ExecuteQuery("Insert into optionsplit (optionsid,stffcode,lessons) values ( " & SelectedOption & ",'',0)", dcSchool, False)
        End If

        RefreshBlock()
        RevealNode(xNodeS)

    End Sub

    Private Sub Command4_Click()

    End Sub

    Private Sub Command5_Click()

    End Sub




    ''' <summary>
    ''' Each activation rebuilds the tree and re-selects the last selected node by key, so changes
    ''' made in other windows are shown.
    ''' </summary>
    Private Sub frmTimetablingBlocks_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        RefreshBlock()
        If SelectedNode IsNot Nothing Then
            RevealNode(SelectedNode)
        End If
    End Sub

    ''' <summary>
    ''' Fills the subject list and the four year combos, which all use the same list of distinct
    ''' registration groups of current students. The tree is built only when at least one year
    ''' exists. Selecting Nodes(0), the Super Blocks root, fires the selection handler and shows the
    ''' add-superblock panel.
    ''' </summary>
    Private Sub frmTimetablingBlocks_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' no selection at the moment
        BlockKey = "SUPERBLOCKS"
        Dim selectedval As Integer = 0

        FillListControl(lstBlockSubjects, "Select subject from subjects order  by subject", dcSchool, 0)
        FillListControl(cmbBlockYear, "Select distinct " & SQLVal("registrationgroup", DataType.String) & " from students  where currentstudent= true order by " & SQLVal("registrationgroup", DataType.String) & "", dcSchool, 0)
        FillListControl(cmbBlockAddYear, "Select distinct " & SQLVal("registrationgroup", DataType.String) & " from students  where currentstudent= true order by " & SQLVal("registrationgroup", DataType.String) & "", dcSchool, 0)
        FillListControl(cmbSuperblockYear, "Select distinct " & SQLVal("registrationgroup", DataType.String) & " from students  where currentstudent= true order by " & SQLVal("registrationgroup", DataType.String) & "", dcSchool, 0)
        FillListControl(cmbSuperblockAddYear, "Select distinct " & SQLVal("registrationgroup", DataType.String) & " from students  where currentstudent= true order by " & SQLVal("registrationgroup", DataType.String) & "", dcSchool, 0)

        If cmbBlockYear.Items.Count > 0 Then
            cmbBlockYear.SelectedIndex = 0
            cmbBlockAddYear.SelectedIndex = 0
            cmbSuperblockYear.SelectedIndex = 0
            cmbSuperblockAddYear.SelectedIndex = 0
            FillOptions()

            tvwBlocks.SelectedNode = tvwBlocks.Nodes(0)
        End If

    End Sub
    Private Sub Form_Unload(ByVal Cancel As Integer)

    End Sub
    Private Sub grdOptions_Click()
    End Sub

    Private Sub lblLesson_Click(ByVal Index As Integer)


    End Sub
    Private Sub lstOptions_Click()
    End Sub
    ''' <summary>
    ''' Removes the double-clicked option from the block together with its split rows and timetable
    ''' rows. It then renumbers the remaining options 1 to n in their existing order. For example,
    ''' items 1,2,3,4 with the second removed become 1,3,4 and then 1,2,3. Afterwards it restores
    ''' the list selection at the same index, or at the last entry when the removed option was last.
    ''' </summary>
    Private Sub lstBlockOptions_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstBlockOptions.MouseDoubleClick
        ' remove the selected option from the current block
        Dim D0 As New DataTable
        Dim blid As Integer
        Dim sct As Integer
        Dim itm As Integer
        Dim xNode() As TreeNode
        Dim D2 As DataTable
        sct = lstBlockOptions.SelectedIndex
        If lstBlockOptions.SelectedIndex = -1 Then Exit Sub

        D0 = GetDatabaseTable("SELECT * FROM OPTIONs WHERE BLOCKid= " & SelectedBlockName & " ORDER BY ITEM ", dcSchool)

        ' List positions match the rows ordered by item, so the selected index picks the option's
        ' row; blid holds that option's ID.
        blid = D0.Rows(lstBlockOptions.SelectedIndex).Item("optionsID")
        itm = D0.Rows(lstBlockOptions.SelectedIndex).Item("item")

        ExecuteQuery("delete  from optionsplit where optionsplit.optionsid= " & blid & "", dcSchool, False)
        ExecuteQuery("delete  from options where options.optionsid= " & blid & "", dcSchool, False)
        ExecuteQuery("delete  from NewTT where OID= " & blid & "", dcSchool, False)

        D2 = GetDatabaseTable("Select * from options  where  blockid= " & SelectedBlockName & " order by item", dcSchool)
        For i = 0 To D2.Rows.Count - 1
            ' i+1 turns the zero-based row position into a consecutive item number starting at 1.
            ExecuteQuery("Update options set item = " & i + 1 & " where options.optionsid= " & D2.Rows(i).Item("optionsid") & "", dcSchool, False)
        Next i
        RefreshBlock()


        tvwBlocks.SelectedNode = SelectedBlock
        ' SelectedBlock belongs to the replaced tree, so the rebuilt block node is found by its
        ' Name.
        xNode = tvwBlocks.Nodes.Find(SelectedBlock.Name, True)
        If xNode.Length > 0 Then

            Dim xNode2 As TreeNode
            xNode2 = xNode(0)
            xNode2.ExpandAll()
            tvwBlocks.SelectedNode = xNode2
            Do
                xNode2 = xNode2.Parent
                xNode2.Expand()
            Loop Until xNode2.Name = "BLOCKS" Or xNode2.Name = "SUPERBLOCKS" Or xNode2.Name = ""
        End If
        ' When the list is now empty, Count-1 is -1, which clears the selection.
        If sct > lstBlockOptions.Items.Count - 1 Then
            lstBlockOptions.SelectedIndex = lstBlockOptions.Items.Count - 1
        Else
            lstBlockOptions.SelectedIndex = sct
        End If

    End Sub
    ''' <summary>
    ''' Adds the double-clicked subject to the block as a new option. With nothing selected it goes
    ''' last, with item equal to the new list count. Otherwise it goes just after the selected
    ''' option. The new option gets one split covering the whole block size, and a timetable row in
    ''' every slot where the block is already placed.
    ''' </summary>
    Private Sub lstBlockSubjects_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstBlockSubjects.MouseDoubleClick
        ' add all the classes into the database table

        Dim xNode() As TreeNode
        Dim newopt As Object
        Dim D As New DataTable
        Dim HoldIndex As Integer
        Dim D2 As DataTable
        Dim i As Integer
        Dim xNode2 As TreeNode

        HoldIndex = lstBlockOptions.SelectedIndex
        If lstBlockOptions.SelectedIndex = -1 Then
            lstBlockOptions.Items.Add(lstBlockSubjects.Text)
            HoldIndex = lstBlockOptions.Items.Count - 1
            ExecuteQuery("Insert into options (blockid,item,subject) values (" & SelectedBlockName & "," & lstBlockOptions.Items.Count & "," & ToSqLTextOLE(lstBlockSubjects.Text, "string") & ")", dcSchool, False)
        Else
            ' Shifts later options up to make room. For example, items 1..4 with index 1 selected:
            ' rows 2 and 3 become items 4 and 5, and the new option takes item 3 (index 1 + 2).
            lstBlockOptions.Items.Insert(lstBlockOptions.SelectedIndex + 1, lstBlockSubjects.Text)
            HoldIndex = HoldIndex + 1
            D2 = GetDatabaseTable("Select * from options  where  blockid= " & SelectedBlockName & " order by item", dcSchool)

            For i = 0 To D2.Rows.Count - 1
                If i > lstBlockOptions.SelectedIndex Then
                    ExecuteQuery("Update options set item = " & i + 2 & " where options.optionsid= " & D2.Rows(i).Item("optionsid") & "", dcSchool, False)
                End If
            Next i
            ExecuteQuery("Insert into options (blockid,item,subject) values (" & SelectedBlockName & "," & lstBlockOptions.SelectedIndex + 2 & "," & ToSqLTextOLE(lstBlockSubjects.Text, "string") & ")", dcSchool, False)
        End If

        ' The highest optionsid is taken as the option just inserted.
        newopt = LookUpInfo("Select optionsid from options order by optionsid desc", 0, 0, dcSchool)
        ' The single split row gets no staff, and its lesson count is the size of the block the
        ' new option belongs to.
        ExecuteQuery("Insert into optionsplit (OptionsID,stffcode,lessons) values (" & newopt & ",''," & LookUpInfo("select [Size], optionsid from blocks inner join options on blocks.blocksid=options.blockid where optionsid= " & newopt & "", 0, 0, dcSchool) & ")", dcSchool, False)

        D = GetDatabaseTable("Select * from optionsplit where optionsid= " & newopt & " ", dcSchool)

        ' Lists each distinct day, period and superblock ID where this block already has timetable
        ' rows.
        D = GetDatabaseTable("SELECT DISTINCT NewTT.DAY, NewTT.PERIOD,SID From NewTT WHERE (((NewTT.BID)= " & SelectedBlockName & " ))", dcSchool)

        For i = 0 To D.Rows.Count - 1

            ' HoldIndex is the new option's zero-based list position, so HoldIndex + 1 is stored
            ' as its item in each slot.
            ExecuteQuery("insert into NewTT ([Day],[period],[SID],[bid],[oid],[item]) VALUES (" & D.Rows(i).Item("DAY") & " , " & D.Rows(i).Item("Period") & " , " & D.Rows(i).Item("SID") & " , " & SelectedBlockName & " , " & newopt & " , " & HoldIndex + 1 & ")", dcSchool, False)

        Next

        RefreshBlock()

        xNode = tvwBlocks.Nodes.Find(SelectedBlock.Name, True)
        If xNode.Length > 0 Then

            xNode2 = xNode(0)
            xNode2.ExpandAll()
            tvwBlocks.SelectedNode = xNode2
            Do
                xNode2 = xNode2.Parent
                xNode2.Expand()
            Loop Until xNode2.Name = "BLOCKS" Or xNode2.Name = "SUPERBLOCKS" Or xNode2.Name = ""
        End If
        ' Selects the newly added option in the rebuilt list.
        lstBlockOptions.SelectedIndex = HoldIndex


    End Sub
    ''' <summary>
    ''' Takes the double-clicked block out of the selected superblock and resets the superblock ID
    ''' on its timetable rows. It then deletes whole timetable slots whose row count no longer
    ''' matches the option count of the blocks involved. The list text starts with the block ID, for
    ''' example "12: Set A (4 options)", so Val reads 12.
    ''' </summary>
    Private Sub lstSuperblockIn_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstSuperblockIn.MouseDoubleClick

        Dim D As New DataTable

        Dim xNodeS() As String

        ' this is actually making a block not in a superblock
        ExecuteQuery("Update Blocks Set superblockid  = 0  where blocksid = " & Val(lstSuperblockIn.Text) & "", dcSchool, False)
        ExecuteQuery("Update NewTT Set sid  = 0  where bid = " & Val(lstSuperblockIn.Text) & "", dcSchool, False)

        ' Groups superblock slots by day, period and superblock, and compares each slot's row
        ' count with the option count of every block still in that superblock. Any slot where a
        ' count differs is deleted in full.
        D = GetDatabaseTable("SELECT DISTINCT q1.DAY, q1.PERIOD, q1.SID, q2.SuperblockID, q1.CountOfTTID, q2.CountOfItem FROM (SELECT DISTINCT NewTT.DAY, NewTT.PERIOD, NewTT.SID, Count(NewTT.newTTID) AS CountOfTTID from NewTT GROUP BY NewTT.DAY, NewTT.PERIOD, NewTT.SID) AS q1 INNER JOIN (SELECT DISTINCT Blocks.SuperblockID, Blocks.BlocksID, Count(Options.Item) AS CountOfItem FROM Blocks INNER JOIN Options ON Blocks.BlocksID = Options.BlockID GROUP BY Blocks.SuperblockID, Blocks.BlocksID) AS q2 ON q1.SID = q2.SuperblockID WHERE (((q1.SID)<>0) AND ((q2.SuperblockID)<>0) AND ((q1.CountOfTTID)<>[q2].[countofItem]))", dcSchool)

        For x = 0 To D.Rows.Count - 1
            ExecuteQuery("delete from NewTT where day = " & D.Rows(x).Item("day") & " and period = " & D.Rows(x).Item("period") & " and sid = " & D.Rows(x).Item("sid") & " ", dcSchool, False)

        Next

        ' Does the same check for slots not in a superblock (SID 0), comparing each slot's rows
        ' for one block with that block's option count.
        D = GetDatabaseTable("SELECT DISTINCT q1.DAY, q1.PERIOD, q1.SID, q2.BlocksID, q1.CountOfTTID, q2.CountOfItem FROM (SELECT DISTINCT NewTT.DAY, NewTT.PERIOD, NewTT.sID,NewTT.BID, Count(NewTT.NewTTID) AS CountOfTTID from NewTT GROUP BY NewTT.DAY, NewTT.PERIOD,NewTT.sID, NewTT.BID) AS q1 INNER JOIN (SELECT DISTINCT  Blocks.BlocksID, Count(Options.Item) AS CountOfItem FROM Blocks INNER JOIN Options ON Blocks.BlocksID = Options.BlockID GROUP BY Blocks.SuperblockID, Blocks.BlocksID) AS q2 ON q1.bID = q2.blocksID WHERE (((q1.SID)=0) AND ((q2.BlocksID)<>0) AND ((q1.CountOfTTID)<>[q2].[countofItem]))", dcSchool)

        For x = 0 To D.Rows.Count - 1
            ExecuteQuery("delete  from NewTT where day = " & D.Rows(x).Item("day") & " and period = " & D.Rows(x).Item("period") & " and Bid = " & D.Rows(x).Item("Blocksid") & " ", dcSchool, False)
        Next


        ' After the rebuild, the detached block (now under the Blocks branch) is revealed first
        ' and the superblock second, so the superblock ends up selected.
        xNodeS = {"Bbbb" & Val(lstSuperblockIn.Text), SelectedSuperblock.Name}
        RefreshBlock()

        Dim Nam As String
        For Each Nam In xNodeS
            Dim xNode() As TreeNode
            xNode = tvwBlocks.Nodes.Find(Nam, True)
            If xNode.Length > 0 Then
                Dim xNode2 As TreeNode
                xNode2 = xNode(0)
                tvwBlocks.SelectedNode = xNode2
                Do
                    xNode2 = xNode2.Parent
                    xNode2.Expand()
                Loop Until xNode2.Name = "BLOCKS" Or xNode2.Name = "SUPERBLOCKS" Or xNode2.Name = ""
            End If
        Next

    End Sub
    ''' <summary>
    ''' Adds the double-clicked unattached block to the selected superblock. It refuses when the
    ''' superblock already has blocks and the new block's option count differs from the smallest
    ''' count among them. The block's timetable rows then take the superblock's ID.
    ''' </summary>
    Private Sub lstSuperblockOut_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstSuperblockOut.MouseDoubleClick

        ' add an unclashed block to this superblock
        Dim D As New DataTable
        Dim xNodeS() As String


        D = GetDatabaseTable("select max(q1.countofOptionId) as maxq1, min(q1.countofoptionID) as minq1 from (SELECT SuperBlocks.SuperBlocksID, Blocks.BlocksID, Count(Options.OptionsID) AS CountOfOptionID FROM (Blocks left JOIN Options ON Blocks.BlocksID = Options.BlockID) INNER JOIN SuperBlocks ON Blocks.SuperblockID = SuperBlocks.SuperBlocksID GROUP BY SuperBlocks.SuperBlocksID, Blocks.BlocksID HAVING (((SuperBlocks.SuperBlocksID)= " & SelectedSuperblockName & " ))) as q1 ", dcSchool)
        ' With no blocks in the superblock, minq1 is null; appending "" makes Val return 0, so an
        ' empty superblock accepts any block. For example, existing blocks with 4 options reject a
        ' block with 5.
        If Val(D.Rows(0).Item("minq1") & "") > 0 Then
            If D.Rows(0).Item("minq1") <> LookUpInfo("SELECT count(optionsid) as SumOp frOM Blocks inner join options on blocks.blocksid=options.blockid where Blocks.BlocksID = " & Val(lstSuperblockOut.Text) & " ", 0, 0, dcSchool) Then
                MsgBox("Not all blocks in this superblock will have the same number of options. Exiting")
                Exit Sub
            End If
        End If

        Dim xNode() As TreeNode
        Dim xNode2 As TreeNode
        Dim nam As String
        ExecuteQuery("Update Blocks Set superblockid  = " & SelectedSuperblockName & " where blocksid = " & Val(lstSuperblockOut.Text) & "", dcSchool, False)
        ExecuteQuery("Update NewTT Set sid  = " & SelectedSuperblockName & " where bid = " & Val(lstSuperblockOut.Text) & "", dcSchool, False)
        ' After the rebuild the block appears under its "Sbbb" key; it is revealed first and the
        ' superblock second.
        xNodeS = {"Sbbb" & Val(lstSuperblockOut.Text), SelectedSuperblock.Name}
        RefreshBlock()

        For Each nam In xNodeS

            xNode = tvwBlocks.Nodes.Find(nam, True)
            If xNode.Length > 0 Then

                xNode2 = xNode(0)
                tvwBlocks.SelectedNode = xNode2
                Do
                    xNode2 = xNode2.Parent
                    xNode2.Expand()
                Loop Until xNode2.Name = "BLOCKS" Or xNode2.Name = "SUPERBLOCKS" Or xNode2.Name = ""
            End If
        Next

    End Sub
    ''' <summary>
    ''' Option ID parsed from the last selected option node key; it drives the split panel, the lock
    ''' list and the split handlers.
    ''' </summary>
    Dim SelectedOption As Integer
    ''' <summary>
    ''' Last node passed to the selection handler; the Activated handler re-reveals it by Name.
    ''' </summary>
    Dim SelectedNode As TreeNode
    ''' <summary>
    ''' Block node from the last block selection; after rebuilds only its Name is used, to find the
    ''' new node.
    ''' </summary>
    Dim SelectedBlock As TreeNode
    ''' <summary>
    ''' Block ID parsed from the selected block key and used in every block and option query.
    ''' </summary>
    Dim SelectedBlockName As Integer
    Dim SelectedSuperblock As TreeNode
    ''' <summary>
    ''' Superblock ID parsed from the selected superblock key.
    ''' </summary>
    Dim SelectedSuperblockName As Integer
    Dim BlockKey As String
    Dim EditingFlag As Boolean
    Dim BlockYear As Integer
    Dim BlockNumber As Integer
    Dim lessonsplit As String
    Dim maxlesson As Integer
    ''' <summary>
    ''' The split spinners currently on the panel, kept in split-index order for OverUnder and
    ''' butRemoveSplit_Click.
    ''' </summary>
    Dim splits As New List(Of NumericUpDown)
    ''' <summary>
    ''' Shows the panel that matches the selected node's kind, read from the first four characters
    ''' of its Name, and loads that item's data. Top-level nodes fall into the "BLOC" and "SUPE"
    ''' cases because their names are BLOCKS and SUPERBLOCKS.
    ''' </summary>
    Private Sub tvwBlocks_AfterSelect(sender As Object, e As System.Windows.Forms.TreeViewEventArgs) Handles tvwBlocks.AfterSelect

        Dim D4, D3 As New DataTable
        Dim bk As String
        bk = ""
        If e.Node Is Nothing Then
            bk = ""
        Else
            bk = e.Node.Name
            SelectedNode = e.Node


            Select Case Mid(e.Node.Name, 1, 4)

                Case "Byyy" ' year heading
                    gbSplit.Visible = False
                    gbBlocks.Visible = False
                    gbSuperblock.Visible = False
                    gbSuperblockAdd.Visible = False
                    gbBlocksAdd.Visible = True

                    gbBlocksAdd.Text = "Add Block to Year " & Mid(e.Node.Name, 5)
                    Call cmdBlockAddClear_Click()
                    ' The add panel is locked to the year taken from the node key, for example
                    ' "Byyy10" gives 10.
                    cmbBlockAddYear.Text = Mid(e.Node.Name, 5)
                    cmbBlockAddYear.Enabled = False



                Case "BLOC" ' block heading
                    gbSplit.Visible = False
                    gbBlocks.Visible = False
                    gbSuperblock.Visible = False
                    gbSuperblockAdd.Visible = False
                    gbBlocksAdd.Visible = True
                    gbBlocksAdd.Text = "Add Block"
                    cmbBlockAddYear.Enabled = True
                    Call cmdBlockAddClear_Click()

                Case "Syyy" ' year super-block
                    gbSplit.Visible = False
                    gbBlocks.Visible = False
                    gbSuperblock.Visible = False
                    gbBlocksAdd.Visible = False
                    gbSuperblockAdd.Visible = True

                    gbSuperblockAdd.Text = "Add Super Block to Year " & Mid(e.Node.Name, 5)
                    Call cmdSuperblockAddClear_Click()
                    cmbSuperblockAddYear.Text = Mid(e.Node.Name, 5)
                    cmbSuperblockAddYear.Enabled = False

                Case "SUPE" ' heading
                    gbSplit.Visible = False
                    gbBlocks.Visible = False
                    gbSuperblock.Visible = False
                    gbBlocksAdd.Visible = False
                    gbSuperblockAdd.Visible = True
                    gbSuperblockAdd.Text = "Add Super Block"
                    cmbSuperblockAddYear.Enabled = True
                    Call cmdSuperblockAddClear_Click()
                Case "Ssss" ' d superblock
                    gbSplit.Visible = False
                    gbBlocks.Visible = False
                    gbSuperblockAdd.Visible = False
                    gbBlocksAdd.Visible = False
                    SelectedSuperblock = e.Node
                    ' The ID after the prefix is converted to an Integer on assignment.
                    SelectedSuperblockName = Mid(e.Node.Name, 5)
                    ' Each entry reads "id: description (n options)". The double-click handlers
                    ' depend on the entry starting with the block ID.
                    FillListControl(lstSuperblockIn, "Select  E1 & ': ' &  E2 & ' (' & CID & ' options)'   FROM  (SELECT Blocks.BlocksID AS E1, Blocks.Description AS E2, Count(Options.OptionsID) AS CID FROM Blocks left JOIN Options ON Blocks.BlocksID = Options.BlockID  Where (((Blocks.SuperblockID) = " & SelectedSuperblockName & "))GROUP BY Blocks.BlocksID, Blocks.Description) as q1 ", dcSchool, 0)
                    ' Candidates are unattached blocks of the superblock's year; the parent node
                    ' key "Syyy"+year supplies that year.
                    FillListControl(lstSuperblockOut, "Select (E1) & ': ' & ( E2) & ' (' & ( CID) & ' options)'   FROM  (SELECT Blocks.BlocksID AS E1, Blocks.Description AS E2, Count(Options.OptionsID) AS CID FROM Blocks left JOIN Options ON Blocks.BlocksID = Options.BlockID  Where blocks.BYear = " & Val(Mid(e.Node.Parent.Name, 5)) & " and superblockid=0 GROUP BY blocks.BYear, Blocks.BlocksID, Blocks.Description) AS q1", dcSchool, 0)
                    txtSuperblockDescription.Text = LookUpInfo("select description from superblocks where superblocksid= " & SelectedSuperblockName & " ", 0, 0, dcSchool)
                    cmbSuperblockYear.Text = LookUpInfo("select SBYear from superblocks where superblocksid= " & SelectedSuperblockName & " ", 0, 0, dcSchool)
                    gbSuperblock.Visible = True


                Case "Bbbb", "Sbbb"  ' d superblock's blocks
                    gbBlocks.Visible = True
                    gbSuperblockAdd.Visible = False
                    gbBlocksAdd.Visible = False
                    gbSuperblock.Visible = False
                    gbSplit.Visible = False

                    SelectedBlock = e.Node
                    ' Val reads the digits after "Bbbb" or "Sbbb", so both branches share this
                    ' panel.
                    SelectedBlockName = Val(Mid(e.Node.Name, 5))
                    BlockKey = e.Node.Name
                    If BlockKey > "" Then

                        FillListControl(lstBlockOptions, "SELECT subject FROM OPTIONs WHERE BLOCKid= " & SelectedBlockName & " ORDER BY ITEM; ", dcSchool, 0)
                        txtBlockDescription.Text = LookUpInfo("SELECT Description from blocks  where blocksid = " & SelectedBlockName & "", 0, 0, dcSchool)
                        nudBlocksLessons.Value = LookUpInfo("SELECT [Size] from blocks  where blocksid = " & SelectedBlockName & "", 0, 0, dcSchool)
                        ' A null Fixed value shows as unchecked.
                        chkBlockFormBased.Checked = IIf(IsDBNull(LookUpInfo("SELECT fixed from blocks  where blocksid = " & SelectedBlockName & "", 0, 0, dcSchool)), 0, LookUpInfo("SELECT fixed from blocks  where blocksid = " & SelectedBlockName & "", 0, 0, dcSchool))
                        cmbBlockYear.Text = LookUpInfo("SELECT BYear from blocks  where blocksid = " & SelectedBlockName & "", 0, 0, dcSchool)
                    End If
                    gbBlocks.Visible = True
                Case "Sooo", "Booo" ' d option
                    gbSuperblockAdd.Visible = False
                    gbBlocksAdd.Visible = False
                    gbSuperblock.Visible = False
                    gbBlocks.Visible = False
                    gbSplit.Visible = True

                    ' The option ID comes from the node key, for example "Sooo40" gives 40.
                    SelectedOption = Val(Mid(e.Node.Name, 5))

                    Dim numsplits As Integer
                    Dim Rows As Integer
                    Dim stname As String

                    Dim x As Integer
                    ' Counts the same rows that D4 reads, so numsplits also bounds the row indexes
                    ' used on D4 below.
                    numsplits = FindRecords("select * from optionsplit where optionsid= " & SelectedOption & "", dcSchool)

                    D4 = GetDatabaseTable("Select * from optionsplit where optionsid= " & SelectedOption & " order by optionsplitID", dcSchool)

                    ' Block size; it becomes each spinner's Maximum.
                    Rows = LookUpInfo("select [blocks].[Size],blocks.blocksid from blocks inner join options on blocks.blocksid = options.blockid where optionsid = " & SelectedOption & "", 0, 0, dcSchool)
                    stname = LookUpInfo("select [options].[subject],blocks.blocksid from blocks inner join options on blocks.blocksid = options.blockid where optionsid = " & SelectedOption & "", 0, 0, dcSchool)
                    ' The block's year filters the staff list below.
                    BlockYear = LookUpInfo("select blocks.BYear from blocks inner join options on blocks.blocksid = options.blockid where optionsid = " & SelectedOption & "", 0, 0, dcSchool)

                    ' Disposes controls numbered from numsplits up to the previous split count, so
                    ' only one set per current row remains. For example, moving from an option
                    ' with 3 splits to one with 1 disposes controls 1 and 2; control 0 is reused.
                    For x = numsplits To splits.Count - 1
                        If gbSplit.Controls("vsSplit" & x) IsNot Nothing Then gbSplit.Controls("vsSplit" & x).Dispose()
                        If gbSplit.Controls("cmbOptionStaff" & x) IsNot Nothing Then gbSplit.Controls("cmbOptionStaff" & x).Dispose()
                        If gbSplit.Controls("chkSplit" & x) IsNot Nothing Then gbSplit.Controls("chkSplit" & x).Dispose()
                    Next
                    ' Rebuilt in index order below, so splits(x) lines up with the controls
                    ' numbered x.
                    splits.Clear()


                    For x = 0 To numsplits - 1
                        Dim Cmb As ComboBox
                        Dim vs As NumericUpDown
                        Dim chk As CheckBox

                        ' Handlers are attached only when a control is created; reused controls
                        ' keep theirs, so no event fires twice.
                        If gbSplit.Controls("cmbOptionStaff" & x) Is Nothing Then
                            Cmb = New ComboBox
                            Cmb.Name = "cmbOptionStaff" & x

                            ' Rows are 30 pixels apart: row x sits at y = 30 + 30x.
                            Cmb.Location = New Point(30, 30 + 30 * x)
                            Cmb.Size = New Size(70, 20)
                            Cmb.Visible = True
                            Cmb.Parent = gbSplit
                            Cmb.Tag = D4.Rows(x).Item("optionsplitid")
                            ' Leaving a combo saves every split row through the save handler.
                            AddHandler Cmb.Validated, AddressOf butSplitSave_Click

                            ' Records the staff code shown when the combo gains focus, so the save
                            ' can also report the code it replaced.
                            AddHandler Cmb.GotFocus, AddressOf RememberStaff2
                        Else
                            Cmb = gbSplit.Controls("cmbOptionStaff" & x)
                            Cmb.Tag = D4.Rows(x).Item("optionsplitid")

                        End If

                        If gbSplit.Controls("vsSplit" & x) Is Nothing Then
                            vs = New NumericUpDown
                            vs.Name = "vsSplit" & x
                            vs.Location = New Point(120, 30 + 30 * x)
                            vs.Size = New Size(70, 20)
                            vs.Visible = True
                            vs.Parent = gbSplit

                            vs.Tag = D4.Rows(x).Item("optionsplitid")
                            AddHandler vs.Validated, AddressOf butSplitSave_Click
                            ' Every spinner change recolours the panel.
                            AddHandler vs.ValueChanged, AddressOf UpdateSplitTotal
                        Else
                            vs = gbSplit.Controls("vsSplit" & x)
                            vs.Tag = D4.Rows(x).Item("optionsplitid")
                        End If
                        splits.Add(vs)

                        If gbSplit.Controls("chkSplit" & x) Is Nothing Then
                            chk = New CheckBox
                            chk.Name = "chkSplit" & x

                            chk.Location = New Point(200, 30 + 30 * x)
                            chk.Size = New Size(20, 20)
                            chk.Visible = True
                            chk.Text = ""
                            chk.Parent = gbSplit
                            chk.Tag = D4.Rows(x).Item("optionsplitid")

                        Else

                            chk = gbSplit.Controls("chkSplit" & x)
                            chk.Tag = D4.Rows(x).Item("optionsplitid")

                        End If
                        ' Maximum is set before Value so the stored lesson count can be clamped.
                        ' For example, size 6 with 8 stored lessons shows 6.
                        CType(gbSplit.Controls("vsSplit" & x), NumericUpDown).Minimum = 0
                        CType(gbSplit.Controls("vsSplit" & x), NumericUpDown).Maximum = Rows
                        CType(gbSplit.Controls("vsSplit" & x), NumericUpDown).Tag = D4.Rows(x).Item("optionsplitid")

                        If Val(D4.Rows(x).Item("Lessons")) <= CType(gbSplit.Controls("vsSplit" & x), NumericUpDown).Maximum Then
                            CType(gbSplit.Controls("vsSplit" & x), NumericUpDown).Value = Val(D4.Rows(x).Item("Lessons"))
                        Else
                            CType(gbSplit.Controls("vsSplit" & x), NumericUpDown).Value = CType(gbSplit.Controls("vsSplit" & x), NumericUpDown).Maximum

                        End If
                        ' Called inside the loop, it sums only the spinners added so far; the call
                        ' on the last row gives the final colour.
                        OverUnder()

                        ' Staff are offered when they teach the option's subject and their years
                        ' field contains the block year followed by "/", or is null. For example,
                        ' year 10 matches "9/10/11/".
                        FillListControl(gbSplit.Controls("cmbOptionStaff" & x), "select distinct stffcode from staffSubjects where subject= " & ToSqLTextOLE(stname, "String") & "  and ( years like '%" & BlockYear & "/%' or years is null)  order by stffcode", dcSchool, 0)

                        If IsDBNull(D4.Rows(x).Item("STFFCODE")) = False Then
                            CType(gbSplit.Controls("cmbOptionStaff" & x), ComboBox).Text = D4.Rows(x).Item("STFFCODE")
                        Else
                            CType(gbSplit.Controls("cmbOptionStaff" & x), ComboBox).Text = ""

                        End If
                        ' Appending "" turns a null code into an empty string before it is
                        ' reported.
                        RememberStaff(D4.Rows(x).Item("STFFCODE") & "")
                    Next

                    ' The add and remove buttons sit on the row below the last split.
                    butAddSplit.Location = New Point(30, 30 + 30 * (numsplits + 1))
                    butRemoveSplit.Location = New Point(150, 30 + 30 * (numsplits + 1))

                    butSplitSave.Location = New Point(30, 80 + 30 * (numsplits + 1))
                    ' The save button stays hidden because saving happens through the Validated
                    ' handlers.
                    butSplitSave.Visible = False

                    lblLocks.Location = New Point(30, 150 + 30 * (numsplits + 1))
                    clbLocks.Location = New Point(30, 180 + 30 * (numsplits + 1))


                    ' Lists the other options of the same block; the parent node key gives the
                    ' block ID. Each entry ends with "(optionsid)".
                    FillListControl(clbLocks, "Select (item) & ': ' & subject & ' (' & (optionsid ) & ')' from options where blockid=" & Val(Mid(e.Node.Parent.Name, 5)) & " AND optionsid <> " & SelectedOption & " order by Item", dcSchool, 0)

                    Dim OtherOption As Integer
                    Dim n2 As Integer
                    ' Stops clbLocks_ItemCheck from writing to the database while the checks are
                    ' set from stored data.
                    lockflag = True
                    For n2 = 0 To clbLocks.Items.Count - 1
                        ' Reads the ID after the last "(", for example "2: French (41)" gives 41.
                        OtherOption = Val(Mid(CStr(clbLocks.Items(n2)), InStrRev(CStr(clbLocks.Items(n2)), "(") + 1))

                        ' The item is ticked when exactly one lock row joins the two options, in
                        ' either order.
                        If FindRecords("Select * from optionlocks where ( option1 =" & OtherOption & " and option2= " & SelectedOption & ") OR ( option2 =" & OtherOption & " and option1= " & SelectedOption & ")", dcSchool) = 1 Then
                            clbLocks.SetItemCheckState(n2, CheckState.Checked)
                        End If
                    Next
                    lockflag = False

                Case Else
                    gbSuperblockAdd.Visible = False
                    gbBlocksAdd.Visible = False
                    gbSplit.Visible = False
                    gbBlocks.Visible = False
                    gbSuperblock.Visible = False
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Adds the staff code to the updatestaff list of every open summary window.
    ''' </summary>
    Private Sub RememberStaff(s As String)
        Dim Frm As Form
        For Each Frm In frmMenu.MdiChildren
            If Frm.GetType().ToString() = "EvbeTo.frmTimetablingSummary" Then
                CType(Frm, frmTimetablingSummary).updatestaff.Add(s)
            End If

        Next
    End Sub
    ''' <summary>
    ''' Staff code captured when a split combo gained focus; butSplitSave_Click reports it once and
    ''' then clears it.
    ''' </summary>
    Dim oldvalue As String = ""
    Private Sub RememberStaff2(sender As System.Windows.Forms.Control, e As EventArgs)
        oldvalue = CType(sender, ComboBox).Text
    End Sub
    ''' <summary>
    ''' Attached to each spinner's ValueChanged; it takes no parameters, and Visual Basic's relaxed
    ''' delegate conversion lets it be wired without them.
    ''' </summary>
    Private Sub UpdateSplitTotal()
        OverUnder()
    End Sub
    Private Sub tvwBlocks_Expand(Node As TreeNode)
    End Sub
    Private Sub tvwBlocks_MouseDown(Button As Integer, Shift As Integer, X As Single, Y As Single)
    End Sub

    Private Sub txtBlock_Change(Index As Integer)
    End Sub
    Private Sub txtBlockAddSize_LostFocus()
    End Sub
    Private Sub udBlockAddSize_Change()
    End Sub
    Private Sub udSize_Change()
    End Sub
    Private Sub DistributeBoxes(l As String)
    End Sub

    ''' <summary>
    ''' True while code sets the lock checkboxes itself, which makes the ItemCheck handler skip.
    ''' </summary>
    Private lockflag As Boolean
    ''' <summary>
    ''' Adds or removes a lock between SelectedOption and the clicked option, then re-reads every
    ''' lock from the database. A new lock is extended to a whole group: every option already linked
    ''' to either of the two gets linked to both, and to each other. For example, with 40 and 41
    ''' locked and option 42 selected, checking 41 stores 41-42 and then 40-42, so all three are
    ''' linked in pairs.
    ''' </summary>
    Private Sub clbLocks_ItemCheck(sender As System.Object, e As System.Windows.Forms.ItemCheckEventArgs) Handles clbLocks.ItemCheck
        Dim OnChangedValue As Integer
        ' The clicked entry's option ID is read from the trailing "(id)" of the selected item.
        OnChangedValue = Val(Mid(CStr(clbLocks.SelectedItem), InStrRev(CStr(clbLocks.SelectedItem), "(") + 1))

        Dim locks As New DataTable
        Dim a, b As Integer
        If OnChangedValue > 0 And lockflag = False Then
            ' Read before the insert, so it lists only options already linked to either option.
            ' Each row's o is used as the ID of such a linked option.
            locks = GetDatabaseTable("(Select distinct " & SQLIF(" option1=" & OnChangedValue, " option2 ", " option1 ") & " as o   from optionlocks where (option1=" & OnChangedValue & " or option2 = " & OnChangedValue & ")) UNION (Select distinct " & SQLIF(" option1=" & SelectedOption, " option2 ", " option1 ") & " as o   from optionlocks where (option1=" & SelectedOption & " or option2 = " & SelectedOption & "))", dcSchool)
            Dim dr As DataRow
            ' ItemCheck runs before the item changes, so NewValue is the state the user is moving
            ' to.
            If e.NewValue = CheckState.Checked Then
                ExecuteQuery("insert into optionlocks (Option1,Option2)  Values (" & OnChangedValue & "," & SelectedOption & ")", dcSchool, False)
                For i = 0 To locks.Rows.Count - 1
                    For j = i + 1 To locks.Rows.Count - 1
                        ' Each missing pair among the linked options is added, tested in both
                        ' column orders, so no pair is stored twice.
                        If FindRecords("Select * from optionlocks where (option1= " & locks.Rows(i).Item("o") & " and option2=" & locks.Rows(j).Item("o") & ") OR (option2= " & locks.Rows(i).Item("o") & " and option1=" & locks.Rows(j).Item("o") & ") ", dcSchool) = 0 Then
                            ExecuteQuery("insert into optionlocks (Option1,Option2)  Values (" & locks.Rows(i).Item("o") & "," & locks.Rows(j).Item("o") & ")", dcSchool, False)
                        End If
                    Next
                    If FindRecords("Select * from optionlocks where (option1= " & locks.Rows(i).Item("o") & " and option2=" & OnChangedValue & ") OR (option2= " & locks.Rows(i).Item("o") & " and option1=" & OnChangedValue & ") ", dcSchool) = 0 Then
                        ExecuteQuery("insert into optionlocks (Option1,Option2)  Values (" & locks.Rows(i).Item("o") & "," & OnChangedValue & ")", dcSchool, False)
                    End If
                    If FindRecords("Select * from optionlocks where (option1= " & locks.Rows(i).Item("o") & " and option2=" & SelectedOption & ") OR (option2= " & locks.Rows(i).Item("o") & " and option1=" & SelectedOption & ") ", dcSchool) = 0 Then
                        ExecuteQuery("insert into optionlocks (Option1,Option2)  Values (" & locks.Rows(i).Item("o") & "," & SelectedOption & ")", dcSchool, False)
                    End If
                Next
            Else
                ' Unchecking deletes the direct lock in either column order, and then every lock
                ' between SelectedOption and the options linked to either one.
                ExecuteQuery("Delete from optionlocks where (option1=" & OnChangedValue & " AND option2 = " & SelectedOption & ") or (option2=" & OnChangedValue & " AND option1 = " & SelectedOption & ")", dcSchool, False)

                For Each dr In locks.Rows
                    ExecuteQuery("Delete from optionlocks where (option1=" & dr.Item("o") & " AND option2 = " & SelectedOption & ") or (option2=" & dr.Item("o") & " AND option1 = " & SelectedOption & ")", dcSchool, False)
                Next
            End If

            ' SetItemCheckState raises ItemCheck again, so lockflag is raised while the list is
            ' re-synced.
            lockflag = True
            For b = 0 To clbLocks.Items.Count - 1
                a = Val(Mid(CStr(clbLocks.Items(b)), InStrRev(CStr(clbLocks.Items(b)), "(") + 1))

                If FindRecords("Select * from optionlocks where ( option1 =" & a & " and option2= " & SelectedOption & ") OR ( option2 =" & a & " and option1= " & SelectedOption & ")", dcSchool) = 1 Then
                    clbLocks.SetItemCheckState(b, CheckState.Checked)
                Else
                    clbLocks.SetItemCheckState(b, CheckState.Unchecked)
                End If
            Next

            lockflag = False

        End If
    End Sub
    Private Sub lstSuperblockOut_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles lstSuperblockOut.SelectedIndexChanged

    End Sub
End Class
