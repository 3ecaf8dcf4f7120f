''' <summary>
''' Lets a user place students into the options of a timetable block, or of a superblock whose
''' blocks share item numbers. Choosing an entry in lstBlocks builds one group box per option in
''' pnlClasses, each holding an add button, select none and select all buttons, a combo of
''' registration groups or classes, and a checked list of the students already in that option.
''' Students of the matching year who are in no option of the block are listed in clbStudents. The
''' add and remove handlers write optionlist rows, then set updateone and call the selection handler
''' again, so the existing lists and counts are refilled without rebuilding the controls. The string
''' lists lStudents and lClassStudents hold student codes in the same order as the items of their
''' checked lists, and the handlers map a checked index to a code through them.
''' </summary>
Public Class frmTimetablingClasses

    ''' <summary>
    ''' Student codes for clbStudents, one per list item at the same index, so lStudents(i) is the
    ''' code of item i.
    ''' </summary>
    Dim lStudents As New List(Of String)
    ''' <summary>
    ''' One code list per option group, indexed from 1 to the number of groups with slot 0 unused.
    ''' Entry n pairs with the nth group box and its checked list.
    ''' </summary>
    Dim lClassStudents() As List(Of String)
    ''' <summary>
    ''' When True, the selection handler refills the lists of the existing groups instead of
    ''' clearing and rebuilding pnlClasses. ProcessChanges also reads it to choose whole-group
    ''' filling.
    ''' </summary>
    Dim updateone As Boolean = False
    Private Sub frmTimetablingClasses_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If chkShowBlocks.Checked Then
            ' With the box checked, every block whose year is not 99 is listed, each tagged "(B)".
            ' The text starts with the numeric ID, which the selection handler reads back with
            ' Val.
            FillListControl(lstBlocks, "SELECT DISTINCT ([Blocks].[BlocksID]) & ': ' & ([Blocks].[bYear]) & ' - ' & [Blocks].[Description] & '(B)' AS Expr1,'B' as t, Blocks.bYear as y, Blocks.Description as d FROM (Blocks LEFT JOIN Options ON Blocks.BlocksID = Options.BlockID) LEFT JOIN OptionSplit ON Options.OptionsID = OptionSplit.OptionsID where blocks.byear<>99 ORDER BY   Blocks.bYear desc,'B',Blocks.Description  ", dcSchool, 0)

        Else
            ' Unchecked, the list holds blocks outside any superblock (superblockid=0) plus
            ' superblocks tagged "(S)". The t column is 'A' for superblocks, so within one year
            ' they sort before blocks.
            FillListControl(lstBlocks, "SELECT DISTINCT ([Blocks].[BlocksID]) & ': ' & ([Blocks].[bYear]) & ' - ' & [Blocks].[Description] & '(B)' AS Expr1,'B' as t, Blocks.bYear as y, Blocks.Description as d FROM (Blocks LEFT JOIN Options ON Blocks.BlocksID = Options.BlockID) LEFT JOIN OptionSplit ON Options.OptionsID = OptionSplit.OptionsID where blocks.byear<>99 and blocks.superblockid=0 Union SELECT DISTINCT ([SuperBlocks].[SuperBlocksID]) & ': ' & ([SuperBlocks].[sbYear]) & ' - ' & [SuperBlocks].[Description] & '(S)' AS Expr1,'A' as t, (SuperBlocks.sbYear), SuperBlocks.Description FROM ((Blocks LEFT JOIN Options ON Blocks.BlocksID = Options.BlockID) LEFT JOIN OptionSplit ON Options.OptionsID = OptionSplit.OptionsID) RIGHT JOIN SuperBlocks ON Blocks.SuperblockID = SuperBlocks.SuperBlocksID ORDER BY  Y desc,t,d ", dcSchool, 0)
        End If

    End Sub

    Private Sub lstBlocks_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstBlocks.SelectedIndexChanged
        ' Acts only when the sender's Name is lstBlocks. ProcessChanges and butRemove pass
        ' lstBlocks itself so that they get through this check.
        If sender.name <> "lstBlocks" Then Exit Sub
        If lstBlocks.SelectedItem Is Nothing Then Exit Sub

        ' Val reads the leading digits and stops at the colon, e.g. "12: 9 - Science(B)" gives 12.
        Dim blockid As Integer = Val(lstBlocks.SelectedItem)

        Dim lB As Char
        ' The "(S)" suffix marks a superblock. The resulting prefix letter starts every generated
        ' group and list name.
        lB = IIf(lstBlocks.SelectedItem.ToString.EndsWith("(S)"), "S", "B")


        ' Reads the year from the superblock or block table, matching the kind of the chosen
        ' entry.
        Dim yr As Integer = LookUpInfo("Select " & IIf(lB = "S", "  sbyear from Superblocks where superblocksid = ", " byear from blocks where blocksid=") & blockid, 0, 0, dcSchool)


        Dim numsubs As Integer
        Dim dcOptions As Data.DataTable
        Dim blocksid As Integer = 0
        If lB = "S" Then
            ' A null fixed flag is shown as unchecked. A superblock takes the flag of a block that
            ' belongs to it.
            chkFormBased.Checked = IIf(IsDBNull(LookUpInfo("Select fixed from blocks where superblockid=" & blockid, 0, 0, dcSchool)), False, LookUpInfo("Select fixed from blocks where superblockid=" & blockid, 0, 0, dcSchool))
            ' For a superblock, numsubs is the count of distinct item numbers across all of its
            ' blocks. One group is built per item.
            numsubs = FindRecords("Select distinct item from options inner join blocks on options.blockid = blocks.blocksid where superblockid=" & blockid, dcSchool)
            ' Only one block of the superblock supplies the options shown. The other blocks are
            ' reached later through the shared item number.
            blocksid = LookUpInfo("Select blocksid from blocks where superblockid=" & blockid, 0, 0, dcSchool)
            ' Ordering by item makes row a-1 the option for group a, so every lookup by a-1 below
            ' assumes this block has a row for each item.
            dcOptions = GetDatabaseTable("Select options.* from options inner join blocks  on options.blockid = blocks.blocksid  where blocksid=" & blocksid & " order by options.item", dcSchool)
        Else
            chkFormBased.Checked = IIf(IsDBNull(LookUpInfo("Select fixed from blocks where blocksid=" & blockid, 0, 0, dcSchool)), False, LookUpInfo("Select fixed from blocks where blocksid=" & blockid, 0, 0, dcSchool))
            numsubs = FindRecords("Select distinct item from options inner join blocks on options.blockid = blocks.blocksid where blocksid=" & blockid, dcSchool)
            dcOptions = GetDatabaseTable("Select options.* from options inner join blocks  on options.blockid = blocks.blocksid  where blocksid=" & blockid & " order by options.item,blocks.[size],blocks.description", dcSchool)
        End If

        ' Update mode finds the controls made earlier by their names and refills only the lists
        ' and the select all counts.
        If updateone Then
            For a As Integer = 1 To numsubs
                lClassStudents(a) = New List(Of String)
                ' Group boxes are found in pnlClasses by name, the prefix letter plus the option
                ' ID, e.g. "B123".
                Dim x As GroupBox = pnlClasses.Controls(lB & dcOptions.Rows(a - 1)("optionsID"))
                Dim y As CheckedListBox = x.Controls(lB & "LB" & dcOptions.Rows(a - 1)("optionsID"))
                ' Lists students whose registration group starts with the year below the block's
                ' year (year 8 gives '7%') and who hold this option in the block. Year 7 skips the
                ' current student filter.
                FillListControlwithStringID(y, "Select students.studcode , ucase(students.surname) & ', ' &students.forename, q1.optionsid from students left join (select  optionlist.studcode, options.* from (students inner join optionlist on students.studcode = optionlist.studcode) inner join options on optionlist.optionsid = options.optionsid where blockid=" & IIf(lB = "S", blocksid, blockid) & ") as q1 on students.studcode=q1.studcode where " & IIf(yr = 7, "", " currentstudent =true and ") & " registrationgroup like '" & yr - 1 & "%' and q1.optionsid = " & dcOptions.Rows(a - 1)("optionsID") & " order by surname,forename", dcSchool, 1, lClassStudents(a))
                Dim lbl As Button = x.Controls("A" & dcOptions.Rows(a - 1)("optionsID"))
                ' Shows the refreshed size of the option, e.g. "Select All 23".
                lbl.Text = "Select All " & y.Items.Count

            Next
            ' Students in the year with no option row in this block are those whose joined
            ' optionsid is null.
            FillListControlwithStringID(clbStudents, "Select students.studcode , ucase(students.surname) & ', ' &students.forename, q1.optionsid from students left join (select  optionlist.studcode, options.* from ( students inner join optionlist on students.studcode = optionlist.studcode ) inner join options on optionlist.optionsid = options.optionsid where blockid=" & IIf(lB = "S", blocksid, blockid) & ") as q1 on students.studcode=q1.studcode where " & IIf(yr = 7, "", " currentstudent =true and ") & " registrationgroup like '" & yr - 1 & "%' and q1.optionsid is null order by surname,forename", dcSchool, 1, lStudents)
        Else

            ' Removes the previous block's groups before new ones are built.
            pnlClasses.Controls.Clear()

            ' Sized to numsubs so that indices 1 to numsubs are available.
            ReDim lClassStudents(numsubs)
            For a As Integer = 1 To numsubs
                lClassStudents(a) = New List(Of String)

                Dim g As New GroupBox
                g.Name = lB & dcOptions.Rows(a - 1)("optionsID")
                g.Height = pnlClasses.Height
                ' Each group takes 95% of its equal share of the panel width. With a width of 1000
                ' and 4 groups, the width is 237.5, rounded to 238, and the groups start at x = 0,
                ' 250, 500 and 750.
                g.Width = 0.95 * pnlClasses.Width / numsubs
                g.Location = New Point((a - 1) * pnlClasses.Width / numsubs, 0)
                ' Anchored top and bottom so the group's height follows the panel when it resizes.
                g.Anchor = AnchorStyles.Bottom + AnchorStyles.Top
                g.BackColor = Color.SteelBlue
                g.Parent = pnlClasses
                g.Visible = True

                Dim b As Button = New Button
                ' The add button's name is prefix, "P" and the option ID, e.g. "SP123".
                ' ProcessChanges reads the prefix from character 1 and the ID from character 3
                ' onward.
                b.Name = lB & "P" & dcOptions.Rows(a - 1)("optionsID")
                b.Width = g.Width
                b.Top = 0
                b.Parent = g
                b.Height = 60
                b.Left = 0
                ' The set number shown is the group's position, e.g. "Add to Maths (Set 1)".
                b.Text = "Add to " & dcOptions.Rows(a - 1)("subject") & " (Set " & a & ")"
                b.BackColor = SystemColors.Control
                Dim aButton As Button = b
                AddHandler aButton.Click, AddressOf ProcessChanges
                b = New Button
                ' The select none and select all buttons carry no prefix. SelectSub takes the
                ' prefix from the parent group's name instead.
                b.Name = "N" & dcOptions.Rows(a - 1)("optionsID")
                b.Width = g.Width / 2
                b.Top = aButton.Bottom + 2
                b.Parent = g
                b.Height = 60
                b.Left = 0
                b.Text = "Select None"
                b.BackColor = SystemColors.Control
                Dim aButton2 As Button = b
                b = New Button
                b.Name = "A" & dcOptions.Rows(a - 1)("optionsID")
                b.Width = g.Width / 2
                b.Top = aButton.Bottom + 2
                b.Parent = g
                b.Height = 60
                b.Left = g.Width / 2
                b.Text = "Select All"
                b.BackColor = SystemColors.Control
                Dim aButton4 As Button = b
                AddHandler aButton2.Click, AddressOf SelectSub
                AddHandler aButton4.Click, AddressOf SelectSub

                Dim cmbSub As New ComboBox
                cmbSub.Name = "C" & dcOptions.Rows(a - 1)("optionsID")
                cmbSub.Width = g.Width
                cmbSub.Top = aButton2.Bottom + 2
                cmbSub.Parent = g
                cmbSub.Height = 30
                cmbSub.Left = 0
                cmbSub.Text = ""

                ' With the fixed flag set, the combo lists registration groups. Otherwise it lists
                ' classes as "code: staff subject", and ProcessChanges uses the colon to tell the
                ' two apart.
                If chkFormBased.Checked Then
                    ' Registration groups of the year below the block year. The current student
                    ' filter applies only above year 7.
                    FillListControl(cmbSub, "Select  distinct registrationgroup from students where registrationgroup like '" & yr - 1 & "%' " & IIf(yr > 7, " and currentstudent=true order by registrationgroup", ""), dcSchool, 0)
                Else
                    ' Classes for the option's subject whose code starts with the two-digit year
                    ' below, e.g. year 10 gives "09%".
                    FillListControl(cmbSub, "Select classes.clsscode &': '& stffcode & ' ' & subject from classes where subject = " & ToSqLTextOLE(dcOptions.Rows(a - 1)("subject"), "String") & " AND  clsscode like " & ToSqLTextOLE(Format(yr - 1, "00") & "%", "String") & " ORDER BY CLSSCODE", dcSchool, 0)
                End If

                Dim lbo As New CheckedListBox
                lbo.Name = lB & "LB" & dcOptions.Rows(a - 1)("optionsID")
                lbo.Width = g.Width
                lbo.Top = cmbSub.Bottom + 2
                lbo.Parent = g
                ' The list fills the rest of the group below the combo.
                lbo.Height = g.Height - cmbSub.Bottom - 4
                lbo.Left = 0
                lbo.IntegralHeight = False
                lbo.CheckOnClick = True
                Dim clbOption As CheckedListBox = lbo
                ' Fills the list and lClassStudents(a) together, so item positions and codes line
                ' up.
                FillListControlwithStringID(clbOption, "Select students.studcode , ucase(students.surname) & ', ' & students.forename, q1.optionsid from students left join (select  optionlist.studcode, options.* from (students inner join optionlist on students.studcode = optionlist.studcode) inner join options on optionlist.optionsid = options.optionsid where blockid=" & IIf(lB = "S", blocksid, blockid) & ") as q1 on students.studcode=q1.studcode where " & IIf(yr = 7, "", " currentstudent =true and ") & " registrationgroup like '" & yr - 1 & "%' and q1.optionsid = " & dcOptions.Rows(a - 1)("optionsID") & " order by surname,forename", dcSchool, 1, lClassStudents(a))

                aButton4.Text = "Select All " & clbOption.Items.Count
            Next
            ' Same query as the update path: students in the year holding no option of this block.
            FillListControlwithStringID(clbStudents, "Select students.studcode , ucase(students.surname) & ', ' & students.forename, q1.optionsid from students left join (select  options.optionsid,students.studcode from (students inner join optionlist on students.studcode = optionlist.studcode) inner join options on optionlist.optionsid = options.optionsid where options.blockid=" & IIf(lB = "S", blocksid, blockid) & ") as q1 on students.studcode=q1.studcode where " & IIf(yr = 7, "", " students.currentstudent = true and ") & " students.registrationgroup like '" & yr - 1 & "%' and q1.optionsid is null order by students.surname,students.forename", dcSchool, 1, lStudents)
        End If
    End Sub

    ''' <summary>
    ''' Shared click handler for the select none and select all buttons of every group.
    ''' </summary>
    Private Sub SelectSub(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim lB As Char
        lB = Mid(sender.Parent.Name, 1, 1)

        ' The sender's name is "N" or "A" plus the option ID. The list is found by that ID under
        ' the lB prefix taken from the button's own group box.
        For nob As Integer = 0 To DirectCast(pnlClasses.Controls(lB & Mid(sender.name, 2)).Controls(lB & "LB" & Mid(sender.name, 2)), CheckedListBox).Items.Count - 1
            ' Buttons named with "N" clear every item. Any other button checks every item.
            DirectCast(pnlClasses.Controls(lB & Mid(sender.name, 2)).Controls(lB & "LB" & Mid(sender.name, 2)), CheckedListBox).SetItemChecked(nob, IIf(sender.name.ToString.StartsWith("N"), False, True))
        Next
    End Sub

    ''' <summary>
    ''' Runs when an add button is clicked. Text in that group's combo replaces the option's whole
    ''' membership. Otherwise checked students in clbStudents are added, and checked students in any
    ''' group are moved to the clicked option.
    ''' </summary>
    Private Sub ProcessChanges(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim studentcounter As Integer = 1
        ' The clicked button's name, e.g. "SP123", gives option ID 123.
        Dim clsscode As Integer = Val(Mid(sender.name, 3))
        Dim Subject As String
        Dim ok As String
        ok = Mid(sender.name, 1, 1)
        ' The suffix & "" keeps Subject a string even when the combo text is Nothing.
        Subject = DirectCast(pnlClasses.Controls(ok & Mid(sender.name, 3)).Controls("C" & Mid(sender.name, 3)), ComboBox).Text & ""
        ' Non-empty combo text turns on updateone, which sends control to the whole-group branch
        ' below. The combo is cleared so it is not reused on the next click.
        If Subject > "" Then
            updateone = True
            DirectCast(pnlClasses.Controls(ok & Mid(sender.name, 3)).Controls("C" & Mid(sender.name, 3)), ComboBox).Text = ""
        End If

        ' A name whose digits give zero makes the method do nothing, not even the refresh.
        If clsscode > 0 Then
            Dim dcClasses As Data.DataTable = Nothing
            If updateone = False Then
                If ok = "S" Then

                    ' For a superblock, the clicked option's superblock and item number select the
                    ' matching option in every block of that superblock.
                    Dim superblock As Integer = LookUpInfo("select superblockid from blocks inner join options on blocks.blocksid=options.blockid where optionsid =" & clsscode, 0, 0, dcSchool)
                    Dim item As Integer = LookUpInfo("select item from options inner join blocks on options.blockid = blocks.blocksid where options.optionsid =" & clsscode, 0, 0, dcSchool)
                    dcClasses = GetDatabaseTable("Select options.optionsid, blocksid from (blocks inner join superblocks on blocks.superblockid=superblocks.superblocksid) inner join options on blocks.blocksid=options.blockid  where superblocksid=" & superblock & " AND item = " & item, dcSchool)
                End If
                For cscount As Integer = 0 To clbStudents.Items.Count - 1
                    If clbStudents.GetItemChecked(cscount) Then

                        ' The checked index maps to a student code through the parallel lStudents
                        ' list.
                        Dim studcode As String = lStudents(cscount)
                        If ok = "S" Then

                            For Each dcRow As Data.DataRow In dcClasses.Rows
                                ' A superblock student gets one optionlist row for each block's
                                ' option with the clicked item number.
                                ExecuteQuery("insert into  optionlist (optionsid,studcode) values (" & dcRow.Item("optionsid") & "," & ToSqLTextOLE(studcode, "String") & ")", dcSchool, False)
                            Next
                        Else

                            ExecuteQuery("insert into  optionlist (optionsid,studcode) values (" & clsscode & "," & ToSqLTextOLE(studcode, "String") & ")", dcSchool, False)
                        End If

                    End If


                Next
                ' Groups are visited in the order they were added, so studentcounter pairs each
                ' group with its code list in lClassStudents.
                For Each g As GroupBox In pnlClasses.Controls
                    ' The group name without its prefix letter is the option ID, e.g. "B45" gives
                    ' 45.
                    Dim groupoptionid As Integer = Mid(g.Name, 2)
                    If ok = "S" Then
                        Dim superblock As Integer = LookUpInfo("select superblockid from blocks inner join options on blocks.blocksid = options.blockid where optionsid =" & clsscode, 0, 0, dcSchool)
                        Dim checkeditem As Integer = LookUpInfo("select item from options where optionsid =" & groupoptionid, 0, 0, dcSchool)
                        Dim clickeditem As Integer = LookUpInfo("select item from options where optionsid =" & clsscode, 0, 0, dcSchool)
                        ' Options of the superblock sharing the group's item number, one per
                        ' block, ordered by block ID.
                        dcClasses = GetDatabaseTable("Select options.optionsid  from (blocks inner join superblocks on blocks.superblockid=superblocks.superblocksid) inner join options on blocks.blocksid=options.blockid  where item=" & checkeditem & " AND superblockid = " & superblock & " order by blocks.blocksid ", dcSchool)
                        ' The options that have the clicked item number, in the same block order,
                        ' so row n of each table belongs to the same block.
                        Dim dcLinkClasses = GetDatabaseTable("Select options.optionsid  from (blocks inner join superblocks on blocks.superblockid=superblocks.superblocksid) inner join options on blocks.blocksid=options.blockid  where item=" & clickeditem & " AND superblockid = " & superblock & " order by blocks.blocksid ", dcSchool)


                        ' Students are moved only when both items exist in the same number of
                        ' blocks, so the two tables pair up row by row.
                        If dcClasses.Rows.Count = dcLinkClasses.rows.count Then
                            For cscount As Integer = 0 To DirectCast(g.Controls("SLB" & Mid(g.Name, 2)), CheckedListBox).Items.Count - 1

                                If DirectCast(g.Controls("SLB" & Mid(g.Name, 2)), CheckedListBox).GetItemChecked(cscount) Then


                                    Dim studcode As String = lClassStudents(studentcounter)(cscount)
                                    For crow As Integer = 0 To dcClasses.Rows.Count - 1
                                        ' A student who has no row for the source option in a
                                        ' block is inserted into that block's target option.
                                        ' Otherwise the existing row is moved.
                                        If FindRecords("Select * from optionlist where  studcode=" & ToSqLTextOLE(studcode, "String") & " AND optionsid=" & dcClasses.Rows(crow)("optionsid"), dcSchool) = 0 Then
                                            ExecuteQuery("insert into optionlist (optionsid,studcode) values (" & dcLinkClasses.rows(crow)("optionsid") & " , " & ToSqLTextOLE(studcode, "String") & ")", dcSchool, False)
                                        Else
                                            ExecuteQuery("update optionlist set optionsid=" & dcLinkClasses.rows(crow)("optionsid") & " where studcode=" & ToSqLTextOLE(studcode, "String") & " AND optionsid=" & dcClasses.Rows(crow)("optionsid"), dcSchool, False)
                                        End If

                                    Next

                                End If

                            Next
                        End If

                    Else
                        For cscount As Integer = 0 To DirectCast(g.Controls("BLB" & Mid(g.Name, 2)), CheckedListBox).Items.Count - 1
                            If DirectCast(g.Controls("BLB" & Mid(g.Name, 2)), CheckedListBox).GetItemChecked(cscount) Then
                                Dim studcode As String = lClassStudents(studentcounter)(cscount)
                                ' In a plain block, each checked student's row for the group's
                                ' option is moved to the clicked option. For the clicked group
                                ' itself, the value does not change.
                                ExecuteQuery("update optionlist set optionsid=" & clsscode & " where studcode=" & ToSqLTextOLE(studcode, "String") & " AND optionsid=" & groupoptionid, dcSchool, False)
                            End If

                        Next
                    End If
                    studentcounter = studentcounter + 1
                Next
            Else
                ' on1 is read from the same name as clsscode, so checkeditem and clickeditem below
                ' are equal and both tables hold the same options.
                Dim on1 As Integer = Mid(sender.Name, 3)

                If ok = "S" Then
                    Dim superblock As Integer = LookUpInfo("select superblockid from blocks inner join options on blocks.blocksid = options.blockid where optionsid =" & clsscode, 0, 0, dcSchool)
                    Dim checkeditem As Integer = LookUpInfo("select item from options where optionsid =" & on1, 0, 0, dcSchool)
                    Dim clickeditem As Integer = LookUpInfo("select item from options where optionsid =" & clsscode, 0, 0, dcSchool)
                    dcClasses = GetDatabaseTable("Select options.optionsid  from (blocks inner join superblocks on blocks.superblockid=superblocks.superblocksid) inner join options on blocks.blocksid=options.blockid  where item=" & checkeditem & " AND superblockid = " & superblock & " order by blocks.blocksid ", dcSchool)
                    Dim dcLinkClasses = GetDatabaseTable("Select options.optionsid  from (blocks inner join superblocks on blocks.superblockid=superblocks.superblocksid) inner join options on blocks.blocksid=options.blockid  where item=" & clickeditem & " AND superblockid = " & superblock & " order by blocks.blocksid ", dcSchool)
                    If dcClasses.Rows.Count = dcLinkClasses.rows.count Then
                        For crow As Integer = 0 To dcClasses.Rows.Count - 1
                            ' Each matched option is emptied first, so the chosen group replaces
                            ' the option's membership rather than adding to it.
                            ExecuteQuery("Delete from optionlist where optionsid=" & dcClasses.Rows(crow).Item("optionsid"), dcSchool, False)
                            If Subject.Contains(":") Then
                                ' The class code is the text before the colon, e.g. "10X1: staff
                                ' Maths" gives "10X1". Members are found through reps and must be
                                ' current students.
                                Dim formgroup As String = Mid(Subject, 1, InStr(Subject, ":") - 1)
                                ExecuteQuery(" insert into optionlist (studcode,optionsid)   select students.studcode, " & dcLinkClasses.Rows(crow)("optionsid") & " from reps inner join students on reps.studcode = students.studcode where currentstudent=true and reps.clsscode = " & ToSqLTextOLE(formgroup, "String") & " ", dcSchool, False)

                            Else
                                ' Val of the group name gives its year, e.g. "9A" gives 9. Groups
                                ' of year 6 or below also take pupils not marked current.
                                ExecuteQuery(" insert into optionlist (studcode,optionsid)   select students.studcode, " & dcLinkClasses.Rows(crow)("optionsid") & " from students where " & IIf(Val(Subject) > 6, "currentstudent=true and ", "") & " students.registrationgroup  = " & ToSqLTextOLE(Subject, "String") & " ", dcSchool, False)
                            End If

                        Next
                    End If

                Else
                    ' For a plain block, only the clicked option is emptied and then refilled.
                    ExecuteQuery("Delete from optionlist where optionsid=" & clsscode, dcSchool, False)
                    If Subject.Contains(":") Then


                        ' Text before the colon is taken as a class code, as in the superblock
                        ' branch.
                        Dim txt As String = Mid(Subject, 1, InStr(Subject, ":") - 1)

                        ExecuteQuery(" insert into optionlist (studcode,optionsid)   select students.studcode, " & clsscode & " from reps inner join students on reps.studcode = students.studcode where currentstudent=true and reps.clsscode = " & ToSqLTextOLE(txt, "String") & " ", dcSchool, False)
                    Else
                        ' A registration group fills the option with its students. Only groups
                        ' with a year above 6 apply the current student filter.
                        ExecuteQuery(" insert into optionlist (studcode,optionsid)   select students.studcode, " & clsscode & " from students where " & IIf(Val(Subject) > 6, "currentstudent=true and ", "") & " students.registrationgroup  = " & ToSqLTextOLE(Subject, "String") & " ", dcSchool, False)
                    End If

                End If
            End If

            ' Refreshes the lists in update mode, so the controls and their handlers stay and only
            ' the contents and counts change.
            updateone = True
            lstBlocks_SelectedIndexChanged(lstBlocks, e)
            updateone = False
        End If
    End Sub

    ''' <summary>
    ''' Shared handler for butAll and butNone. The sender decides whether every unassigned student
    ''' is checked or cleared.
    ''' </summary>
    Private Sub butAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butAll.Click, butNone.Click
        For a As Integer = 0 To clbStudents.Items.Count - 1
            clbStudents.SetItemChecked(a, IIf(sender Is butAll, True, False))
        Next

    End Sub

    Private Sub butRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butRemove.Click
        ' Counts groups from 1 to match the lClassStudents index. For superblocks it is also used
        ' as the item number.
        Dim studentcounter As Integer = 1
        ' Deletes the optionlist rows of the students checked in each group, then refreshes the
        ' lists.
        For Each g As GroupBox In pnlClasses.Controls
            Dim lB As Char

            lB = Mid(g.Name, 1, 1)
            Dim clsscode As Integer = Mid(g.Name, 2)

            If lB = "S" Then

                Dim superblock As Integer = LookUpInfo("select superblockid from blocks inner join options on blocks.blocksid=options.blockid where optionsid=" & Mid(g.Name, 2), 0, 0, dcSchool)
                ' Options in the superblock whose item number equals the group's position, so a
                ' student is removed from that item in every block.
                Dim dcClasses As Data.DataTable = GetDatabaseTable(" select optionsid  from blocks inner join options on blocks.blocksid=options.blockid where options.item = " & studentcounter & " and blocks.superblockid=" & superblock, dcSchool)

                For cscount As Integer = 0 To DirectCast(g.Controls(lB & "LB" & Mid(g.Name, 2)), CheckedListBox).Items.Count - 1

                    If DirectCast(g.Controls(lB & "LB" & Mid(g.Name, 2)), CheckedListBox).GetItemChecked(cscount) Then


                        ' The checked index gives the student code through the group's parallel
                        ' code list.
                        Dim studcode As String = lClassStudents(studentcounter)(cscount)
                        For Each drow As Data.DataRow In dcClasses.Rows
                            ExecuteQuery("delete from optionlist where studcode=" & ToSqLTextOLE(studcode, "String") & " AND optionsid=" & drow("optionsid"), dcSchool, False)
                        Next

                    End If

                Next
            Else
                For cscount As Integer = 0 To DirectCast(g.Controls(lB & "LB" & Mid(g.Name, 2)), CheckedListBox).Items.Count - 1

                    If DirectCast(g.Controls(lB & "LB" & Mid(g.Name, 2)), CheckedListBox).GetItemChecked(cscount) Then

                        Dim studcode As String = lClassStudents(studentcounter)(cscount)
                        ' For a plain block, only the row for the group's own option is deleted.
                        ExecuteQuery("delete from optionlist  where studcode=" & ToSqLTextOLE(studcode, "String") & " AND optionsid=" & clsscode, dcSchool, False)
                    End If

                Next
            End If
            studentcounter = studentcounter + 1
        Next
        ' Refreshes the lists in place, as ProcessChanges does after its changes.
        updateone = True
        lstBlocks_SelectedIndexChanged(lstBlocks, e)
        updateone = False

    End Sub

    Private Sub chkShowBlocks_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShowBlocks.CheckedChanged
        ' Refills lstBlocks with the query that matches the new state of the check box.
        frmTimetablingClasses_Load(sender, e)
    End Sub

    Private Sub frmTimetablingClasses_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Passes the form as sender. The selection handler acts only when the sender's Name is
        ' lstBlocks.
        lstBlocks_SelectedIndexChanged(sender, e)
    End Sub
End Class
