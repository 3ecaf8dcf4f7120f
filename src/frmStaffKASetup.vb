''' <summary>
''' Lets staff keep, for each subject, a list of NC strands with their level descriptors and a list
''' of Key Assessments with their own descriptors, along with which strands each Key Assessment is
''' linked to. Everything is saved through SQL passed to ExecuteQuery on dcSchool. Choosing a
''' subject sets currentsubject and reloads both sides. Selecting a strand or Key Assessment sets
''' currentstrandID or currentKADID, which every later descriptor, link, edit and reorder query
''' uses. Each visible list is paired with an ID list filled by the same ORDER BY, so one index
''' names the same record in both. Lists can be exported, or imported from Excel sheets whose second
''' row holds the expected headings.
''' </summary>
Public Class frmStaffKASetup
    ''' <summary>
    ''' Names the list to export: "NC Strands", "NC Descriptors", "KA List" or "KA Descriptors". The
    ''' export buttons set it just before frmMenu.ExportPrint is called. It is Public, so it is
    ''' visible outside this form.
    ''' </summary>
    Public InternalPrint As String
    ''' <summary>
    ''' Set only when the user has no subjects; Timer1_Tick then closes the form.
    ''' </summary>
    Dim leaveflag As Boolean
    ''' <summary>
    ''' Subject name taken from cmbSubjects; every strand and Key Assessment query filters on it.
    ''' </summary>
    Dim currentsubject As String
    ''' <summary>
    ''' NCStrandID of the selected strand, read from lstStrandIDs at the selected position;
    ''' descriptor loads and inserts, renames and reordering use it.
    ''' </summary>
    Dim currentstrandID As Integer
    ''' <summary>
    ''' KADID of the selected Key Assessment; it drives the KA descriptors, the ticks in
    ''' clbNCStrands, link changes, edits and reordering.
    ''' </summary>
    Dim currentKADID As Integer

    ''' <summary>
    ''' Runs on the first activation only and selects the first subject.
    ''' StartFlag "A" lists all academic subjects; "F" and "D" list only subjects whose faculty or
    ''' department is headed by stffcode.
    ''' </summary>
    Private Sub frmStaffKASetup_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        Static activatedOnce As Boolean
        If activatedOnce Then Exit Sub
        activatedOnce = True
        ' Any other StartFlag value runs no query here, so this handler does not fill the subject
        ' list.
        Select Case StartFlag
            Case "A"

                FillListControl(cmbSubjects, "Select subject from subjects where AcademicSubject  = true ORDER BY subject", dcSchool, 0, New String() {})
            Case "F"
                FillListControl(cmbSubjects, "Select subjects.subject from subjects inner join Faculties on subjects.Faculty=Faculties.FacultyName where Faculties.HeadID=" & ToSqLTextOLE(stffcode, "String") & " ORDER BY subjects.subject", dcSchool, 0, New String() {})
            Case "D"
                FillListControl(cmbSubjects, "Select subjects.subject from subjects inner join departments on subjects.department=departments.DepartmentName where departments.HeadID=" & ToSqLTextOLE(stffcode, "String") & " ORDER BY subjects.subject", dcSchool, 0, New String() {})


        End Select
        ' Selecting the first subject raises cmbSubjects_SelectedIndexChanged, which loads that
        ' subject's strands and Key Assessments.
        If cmbSubjects.Items.Count > 0 Then
            cmbSubjects.SelectedIndex = 0
        Else
            ' With no subjects the form has nothing to work on. Closing is left to Timer1, so it
            ' happens on a later tick rather than inside the Activated handler.
            MsgBox("You don't appear to have access to any subjects. Please contact your Administrator")
            leaveflag = True
            Timer1.Enabled = True
        End If


    End Sub

    Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs) Handles Timer1.Tick
        ' The form closes only when leaveflag was set; the timer is switched off either way, so
        ' this runs once each time it is enabled.
        If leaveflag Then Me.Close()
        Timer1.Enabled = False
    End Sub

    ''' <summary>
    ''' Asks for a strand name through dlgChange and appends a new strand to the current subject.
    ''' </summary>
    Private Sub butStrandAdd_Click(sender As System.Object, e As System.EventArgs) Handles butStrandAdd.Click
        Dim dlgChange As New dlgChange
        Dim newstrand As String
        Dim newID As Object

        newstrand = ""
        Dim questions As New List(Of QuestionStructure)
        questions.Add(New QuestionStructure With {.InitialValue = "New NC Strand", .FinalValue = "New NC Strand", .QuestionLabel = "NC Strand", .Type = "T"})
        dlgChange.lblInstructions.Text = "Enter the strand name and click on OK to add this NC Strand"
        dlgChange.Text = "Adding NC Strand"
        dlgChange.CreateSections(questions)
        If dlgChange.ShowDialog = Windows.Forms.DialogResult.OK Then


            newstrand = dlgChange.q(0).FinalValue
            ' An empty name fails the > "" test, so nothing is inserted.
            If newstrand > "" Then
                ' Sorting NCIndex descending puts the current highest index first; adding 1 gives
                ' the next position, e.g. a highest index of 4 gives 5, so the new strand sorts
                ' last.
                newID = LookUpInfo("Select NCIndex from NCStrand where  subject = " & ToSqLTextOLE(currentsubject, "String") & " order by NCIndex DESC", 0, 0, dcSchool) + 1 ' get order of new strand
                ExecuteQuery("Insert Into NCStrand (Subject,Strand, NCIndex) values (" & ToSqLTextOLE(currentsubject, "String") & "," & ToSqLTextOLE(newstrand, "String") & "," & newID & ")", dcSchool, False)
                ' After the reload, setting Text selects the list item with that name, which
                ' raises lstStrands_SelectedIndexChanged for the new strand.
                LoadStrands()
                lstStrands.Text = newstrand

            End If

        End If
    End Sub

    Private Sub butStrandRemove_Click(sender As System.Object, e As System.EventArgs) Handles butStrandRemove.Click
        Dim selstrand As Integer
        ' The position is saved before the reload so the selection can stay near where it was.
        selstrand = lstStrands.SelectedIndex

        If MsgBox("Are you sure you want to remove the " & lstStrands.Text & " strand?", vbYesNo + vbDefaultButton2 + vbCritical, "Removing Strand") = vbYes Then
            ' lstStrandIDs holds the IDs in the same order as lstStrands, so the same index gives
            ' the selected strand's NCStrandID.
            ExecuteQuery("Delete from ncstrand where NCstrandID=" & lstStrandIDs.Items(selstrand), dcSchool, True)
            LoadStrands()
            ' After the reload, the same position holds the next strand; if the last one was
            ' removed, the new last item is selected, e.g. removing index 3 of 4 selects index 2.
            ' With no strands left this sets -1 and clears the selection.
            If selstrand < lstStrands.Items.Count Then
                lstStrands.SelectedIndex = selstrand
            Else
                lstStrands.SelectedIndex = lstStrands.Items.Count - 1
            End If
        End If
    End Sub

    ''' <summary>
    ''' Renames the selected strand in place.
    ''' </summary>
    Private Sub lstStrands_MouseDoubleClick(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles lstStrands.MouseDoubleClick
        Dim dlgChange As New dlgChange
        Dim newstrand As String
        Dim selpos As Integer


        newstrand = ""
        ' The ID is kept rather than the position, because the list is ordered by NCIndex then
        ' Strand, and a new name can move the item among strands sharing an NCIndex.
        selpos = currentstrandID
        Dim questions As New List(Of QuestionStructure)
        questions.Add(New QuestionStructure With {.InitialValue = lstStrands.Text, .FinalValue = lstStrands.Text, .QuestionLabel = "NC Strand", .Type = "T"})
        dlgChange.lblInstructions.Text = "Change the strand name and click on OK to change this NC strand"
        dlgChange.Text = "Adding NC Strand"
        dlgChange.CreateSections(questions)
        If dlgChange.ShowDialog = Windows.Forms.DialogResult.OK Then


            newstrand = dlgChange.q(0).FinalValue
            If newstrand > "" Then
                ExecuteQuery("Update NCStrand set Strand =" & ToSqLTextOLE(newstrand, "String") & " where ncstrandid=" & ToSqLTextOLE(currentstrandID, "Integer"), dcSchool, False)
                LoadStrands()

            End If

        End If
        ' This runs even when the dialog is cancelled. FindStringExact finds the ID's text in
        ' lstStrandIDs, and the same index is selected in lstStrands.
        lstStrands.SelectedIndex = lstStrandIDs.FindStringExact(selpos)
    End Sub

    ''' <summary>
    ''' Loads the descriptors of currentstrandID into dgvStrands as hidden ID, level and text.
    ''' </summary>
    Private Sub FillNCDescriptors()
        ' The & '' turns a null field into text. Rows sort by the first character of the level
        ' descending, then the second ascending, then ID, so levels 5a, 4c, 5b come out as 5a, 5b,
        ' 4c.
        FillTable(dgvStrands, "Select NCDescriptorID,NCLevel as [Level],  NCDescriptor & '' as [NC Descriptor] from NCDescriptor where  StrandID =  " & ToSqLTextOLE(currentstrandID, "Integer") & " order by mid(NCLevel & '' ,1,1) DESC,mid(NCLevel & '' ,2,1),NCDescriptorID", dcSchool)
        With dgvStrands
            If .ColumnCount > 0 Then
                ' Column 0 holds the ID that updates and deletes read from the row, so it stays
                ' hidden. Column 2 takes the remaining width, e.g. a 500-wide grid with a 41-wide
                ' row header gives 500-60-20-41 = 379.
                .Columns(0).Visible = False
                .Columns(1).Width = 60
                .Columns(2).Width = .Width - .Columns(1).Width - 20 - .RowHeadersWidth
                ' An empty grid is hidden and its remove button disabled.
                .Visible = .Rows.Count > 0
                butNCDRemove.Enabled = .Rows.Count > 0
            End If
        End With
    End Sub
    ''' <summary>
    ''' Same layout and level ordering as FillNCDescriptors, for the descriptors of currentKADID in
    ''' dgvKADescriptors.
    ''' </summary>
    Private Sub FillKADescriptors()
        FillTable(dgvKADescriptors, "Select KADescriptorID, KALevel as [Level] ,Description as [Descriptor] from KADescriptor where  KADID =  " & ToSqLTextOLE(currentKADID, "Integer") & " order by mid(KALevel &'',1,1) DESC,mid(KALevel & '',2,1),KADescriptorID", dcSchool)
        With dgvKADescriptors
            If .Columns.Count > 0 Then
                .Columns(0).Visible = False
                .Columns(1).Width = 60
                .Columns(2).Width = .Width - .Columns(1).Width - 20 - .RowHeadersWidth
                .Visible = .Rows.Count > 0
                butKADRemove.Enabled = .Rows.Count > 0
            End If
        End With
    End Sub

    ''' <summary>
    ''' Writes the current row's level and text back each time a cell is validated, so grid edits
    ''' are saved as the user moves between cells. The &amp; "" turns an empty cell into an empty
    ''' string, and the row is found by the hidden ID in column 0.
    ''' </summary>
    Private Sub dgvStrands_CellValidated(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvStrands.CellValidated
        If dgvStrands.Rows.Count >= 0 Then
            ExecuteQuery("Update NCDescriptor set NCLevel = " & ToSqLTextOLE(dgvStrands.CurrentRow.Cells(1).Value & "", "String") & " , NCDescriptor = " & ToSqLTextOLE(dgvStrands.CurrentRow.Cells(2).Value & "", "String") & " WHERE NCDescriptorID=" & (dgvStrands.CurrentRow.Cells(0).Value), dcSchool, False)
        End If

    End Sub

    ''' <summary>
    ''' Keeps the descriptor column filling the grid width after a resize; unlike
    ''' dgvKADescriptors_Resize, it leaves visibility and the remove button alone.
    ''' </summary>
    Private Sub dgvStrands_Resize(sender As System.Object, e As System.EventArgs) Handles dgvStrands.Resize
        With dgvStrands
            If .Columns.Count > 0 Then
                .Columns(0).Visible = False
                .Columns(1).Width = 60
                .Columns(2).Width = .Width - .Columns(1).Width - 20 - .RowHeadersWidth

            End If
        End With
    End Sub

    Private Sub dgvStrands_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvStrands.CellContentClick

    End Sub

    ''' <summary>
    ''' Inserts an empty descriptor for the current subject and strand, then reloads so the new row
    ''' appears with its database ID and can be typed into; dgvStrands_CellValidated saves the
    ''' typing.
    ''' </summary>
    Private Sub butAddNCD_Click(sender As System.Object, e As System.EventArgs) Handles butNCDAdd.Click
        ExecuteQuery("Insert Into NCDescriptor (Subject,NCLevel,StrandID,NCDescriptor) values (" & ToSqLTextOLE(currentsubject, "String") & ",''," _
                        & ToSqLTextOLE(currentstrandID, "Integer") & ",'')", dcSchool, False)
        FillNCDescriptors()
    End Sub

    Private Sub butRemoveNCD_Click(sender As System.Object, e As System.EventArgs) Handles butNCDRemove.Click
        Dim selidx As Integer
        ' The prompt names the descriptor only when a single row is selected. Every selected row
        ' is deleted, not only the current one.
        If MsgBox(IIf(dgvStrands.SelectedRows.Count > 1, "Are you sure you wish to delete these descriptors", "Are you sure you wish to delete the Descriptor:" & vbCrLf & dgvStrands.CurrentRow.Cells(2).Value), vbYesNo + vbDefaultButton2 + vbQuestion + vbCritical, "Removing NC Descriptor") = vbYes Then
            ' The current row index is kept so the cursor can return to the same position after
            ' the reload.
            selidx = dgvStrands.CurrentRow.Index
            For Each R As DataGridViewRow In dgvStrands.SelectedRows
                ExecuteQuery("Delete from  NCDescriptor WHERE NCDescriptorID=" & R.Cells(0).Value, dcSchool, False)
            Next

            FillNCDescriptors()
            If dgvStrands.Rows.Count > selidx Then
                ' Column 1 is used because column 0 is hidden, and an invisible cell cannot become
                ' the current cell. If fewer rows remain, the grid keeps its default current cell.
                dgvStrands.CurrentCell = dgvStrands.Item(1, selidx)
            End If

        End If
    End Sub

    Private Sub cmbSubjects_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbSubjects.SelectedIndexChanged
        ' currentsubject must be set first, since both loads filter on it. LoadStrands runs before
        ' LoadKAs so the strand ID list is already filled when FillKANC ticks the first Key
        ' Assessment's links.
        currentsubject = cmbSubjects.Text
        LoadStrands()
        LoadKAs()
    End Sub

    ''' <summary>
    ''' Adds a Key Assessment after collecting a description, a short code and a year group.
    ''' </summary>
    Private Sub butKAAdd_Click(sender As System.Object, e As System.EventArgs) Handles butKAAdd.Click
        Dim dlgChange As New dlgChange
        Dim newlabel As String
        Dim newkey As String
        Dim newID As Integer
        Dim newYear As String = ""

        newlabel = ""
        newkey = ""
        Dim questions As New List(Of QuestionStructure)
        questions.Add(New QuestionStructure With {.InitialValue = "New Key Assessment", .FinalValue = "New Key Assessment", .QuestionLabel = "Description for KA", .Type = "T"})
        questions.Add(New QuestionStructure With {.InitialValue = "New KA", .FinalValue = "New KA", .QuestionLabel = "Short Code for KA (Graph Display)", .Type = "T"})
        questions.Add(New QuestionStructure With {.InitialValue = "0", .FinalValue = "0", .QuestionLabel = "Year Group", .Type = "O", .OptionList = New List(Of String)})
        questions(2).OptionList.AddRange({"7", "8", "9", "10", "11"})
        dlgChange.lblInstructions.Text = "Enter all the details and click on OK to add this KA"
        dlgChange.Text = "Adding Key Assessments"
        dlgChange.CreateSections(questions)
        If dlgChange.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' The dialog value is stored as 7 plus the value, so 0 gives year 7 and 2 gives year
            ' 9; lstKAs_MouseDoubleClick subtracts 7 to reverse this.
            newYear = Val(dlgChange.q(2).FinalValue) + 7

            ' newlabel carries the description (question 0) and newkey the short code (question
            ' 1); the insert writes them to Description and Label.
            newlabel = dlgChange.q(0).FinalValue
            newkey = dlgChange.q(1).FinalValue
            ' KAIndex is numbered within a subject and year, so the new Key Assessment goes after
            ' the highest index in its own year group.
            newID = LookUpInfo("Select KAIndex from KAD where Year = " & ToSqLTextOLE(newYear, "String") & " AND subject = " & ToSqLTextOLE(currentsubject, "String") & " order by KAIndex DESC", 0, 0, dcSchool) + 1 ' get order of new KA
            ExecuteQuery("Insert Into KAD (Year,Subject,KAIndex,Label,Description) values (" & ToSqLTextOLE(newYear, "String") & "," & ToSqLTextOLE(currentsubject, "String") & "," & ToSqLTextOLE(newID, "Integer") & "," & ToSqLTextOLE(newkey, "String") & "," & ToSqLTextOLE(newlabel, "String") & ")", dcSchool, False)
            LoadKAs()
            ' Builds the same 'Y' & Year & ' ' & Description text that LoadKAs lists, so setting
            ' Text selects the new entry, e.g. year 9 with description Essay gives "Y9 Essay".
            lstKAs.Text = "Y" & newYear & " " & newlabel

        End If
    End Sub
    ''' <summary>
    ''' Refills the Key Assessment list for currentsubject, with lstKAIDS in the same Year, KAIndex,
    ''' KADID order, so index i in both lists names the same KAD row.
    ''' </summary>
    Private Sub LoadKAs()
        lstKAs.Items.Clear()
        lstKAIDS.Items.Clear()
        FillListControl(lstKAs, "Select 'Y' & Year & ' ' & Description  from KAD where Subject =" & ToSqLTextOLE(currentsubject, "String") & " Order By [year], KAIndex,KADID", dcSchool, 0, New String() {})
        FillListControl(lstKAIDS, "Select KADID from KAD where Subject =" & ToSqLTextOLE(currentsubject, "String") & " Order By [Year], KAIndex, KADID", dcSchool, 0, New String() {})
        ' Selecting index 0 raises lstKAs_SelectedIndexChanged, which sets currentKADID and fills
        ' the descriptors. With no Key Assessments, the descriptor group, remove button and strand
        ' check boxes are switched off, and currentKADID keeps its previous value.
        If lstKAs.Items.Count > 0 Then
            lstKAs.SelectedIndex = 0
            gbKADescriptors.Visible = True
            butKARemove.Enabled = True
            clbNCStrands.Enabled = True
        Else
            gbKADescriptors.Visible = False
            butKARemove.Enabled = False
            clbNCStrands.Enabled = False
        End If
        ' Refreshes the strand ticks for currentKADID after the list has changed.
        FillKANC()

    End Sub
    ''' <summary>
    ''' Fills three lists with one ORDER BY: strand names in lstStrands, the same names as check
    ''' boxes in clbNCStrands, and their IDs in lstStrandIDs. Index i in each list refers to the
    ''' same strand, which FillKANC, clbNCStrands_Click and the selection handlers rely on.
    ''' </summary>
    Private Sub LoadStrands()
        lstStrands.Items.Clear()
        lstStrandIDs.Items.Clear()
        FillListControl(lstStrands, "Select Strand from NCStrand where Subject =" & ToSqLTextOLE(currentsubject, "String") & " Order By NCIndex, Strand,NCStrandID", dcSchool, 0, New String() {})
        FillListControl(clbNCStrands, "Select Strand from NCStrand where Subject =" & ToSqLTextOLE(currentsubject, "String") & " Order By NCIndex, Strand,NCStrandID", dcSchool, 0, New String() {})
        FillListControl(lstStrandIDs, "Select NCStrandID from NCStrand where Subject =" & ToSqLTextOLE(currentsubject, "String") & " Order By NCIndex,Strand,NCStrandID", dcSchool, 0, New String() {})
        ' Selecting index 0 raises lstStrands_SelectedIndexChanged, which sets currentstrandID and
        ' fills the descriptors.
        If lstStrands.Items.Count > 0 Then
            lstStrands.SelectedIndex = 0
            butStrandRemove.Enabled = True
            gbNCDescriptors.Visible = True
        Else
            gbNCDescriptors.Visible = False
            butStrandRemove.Enabled = False
        End If
        ' clbNCStrands has just been refilled, so the ticks for the current Key Assessment are set
        ' again.
        FillKANC()
    End Sub

    ''' <summary>
    ''' Edits the selected Key Assessment's description, short code and year.
    ''' </summary>
    Private Sub lstKAs_MouseDoubleClick(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles lstKAs.MouseDoubleClick
        Dim dlgChange As New dlgChange
        Dim newlabel As String
        Dim newkey As String

        Dim newYear As String = ""
        Dim selpos As Integer
        ' Reads the full KAD row for currentKADID to prefill the dialog.
        Dim dt As DataTable = GetDatabaseTable("Select * from KAD where KADID=" & currentKADID, dcSchool)


        ' The ID is kept because a year change moves the Key Assessment within the Year-ordered
        ' list.
        selpos = currentKADID
        newlabel = ""
        newkey = ""

        Dim questions As New List(Of QuestionStructure)
        questions.Add(New QuestionStructure With {.InitialValue = dt.Rows(0).Item("Description"), .FinalValue = dt.Rows(0).Item("Description"), .QuestionLabel = "Description for KA", .Type = "T"})
        questions.Add(New QuestionStructure With {.InitialValue = dt.Rows(0).Item("label"), .FinalValue = dt.Rows(0).Item("label"), .QuestionLabel = "Short Code for KA (Graph Display)", .Type = "T"})

        ' The year is shown minus 7, reversing the +7 applied when saving, e.g. year 10 shows as
        ' 3.
        questions.Add(New QuestionStructure With {.InitialValue = dt.Rows(0).Item("Year") - 7, .FinalValue = dt.Rows(0).Item("Year") - 7, .QuestionLabel = "Year Group", .Type = "O", .OptionList = New List(Of String)})
        questions(2).OptionList.AddRange({"7", "8", "9", "10", "11"})
        dlgChange.lblInstructions.Text = "Change details and click on OK to change this KA"
        dlgChange.Text = "Changing Key Assessments"
        dlgChange.CreateSections(questions)
        If dlgChange.ShowDialog = Windows.Forms.DialogResult.OK Then
            newYear = Val(dlgChange.q(2).FinalValue) + 7


            newlabel = dlgChange.q(0).FinalValue
            newkey = dlgChange.q(1).FinalValue
            ExecuteQuery("Update  KAD set [Year]=" & ToSqLTextOLE(newYear, "String") & ",Label=" & ToSqLTextOLE(newkey, "String") & ",Description=" & ToSqLTextOLE(newlabel, "String") & " WHERE KADID=" & currentKADID, dcSchool, False)
            LoadKAs()
            ' FindStringExact finds the ID in lstKAIDS, and the same index is selected in lstKAs.
            lstKAs.SelectedIndex = lstKAIDS.FindStringExact(selpos)

        End If

    End Sub

    Private Sub lstKAs_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles lstKAs.SelectedIndexChanged
        ' The count check skips a selection whose index has no matching ID yet, since LoadKAs
        ' fills lstKAs before lstKAIDS.
        If lstKAs.SelectedIndex >= 0 And lstKAIDS.Items.Count > lstKAs.SelectedIndex Then
            currentKADID = lstKAIDS.Items(lstKAs.SelectedIndex)
            FillKADescriptors()
            FillKANC()
        End If
    End Sub
    ''' <summary>
    ''' Ticks the check boxes of the strands linked to currentKADID in KANCLink.
    ''' </summary>
    Private Sub FillKANC()
        Dim currentsel As Integer
        Dim newvals As DataTable
        ' Every tick is cleared first, so strands that are no longer linked end up unticked.
        For currentsel = 0 To clbNCStrands.Items.Count - 1
            clbNCStrands.SetItemChecked(currentsel, False)
        Next
        newvals = GetDatabaseTable("Select * FROM  KANCLink where KADID=" & currentKADID, dcSchool)
        If newvals.Rows.Count > 0 Then
            For currentsel = 0 To newvals.Rows.Count - 1
                ' Each linked NCStrandID is looked up in lstStrandIDs, and the same position is
                ' ticked in clbNCStrands. Links to strands not in this subject's list are skipped,
                ' because FindStringExact returns -1 for them.
                If lstStrandIDs.FindStringExact(newvals.Rows(currentsel)("NCStrandID")) >= 0 Then
                    clbNCStrands.SetItemChecked(lstStrandIDs.FindStringExact(newvals.Rows(currentsel)("NCStrandID")), True)
                End If

            Next
        End If
    End Sub
    Private Sub lstStrands_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles lstStrands.SelectedIndexChanged
        If lstStrands.SelectedIndex >= 0 Then
            ' Maps the selected position to its NCStrandID through the parallel ID list.
            currentstrandID = lstStrandIDs.Items(lstStrands.SelectedIndex)
            FillNCDescriptors()
        End If
    End Sub

    Private Sub butKARemove_Click(sender As System.Object, e As System.EventArgs) Handles butKARemove.Click
        Dim selkey As Integer
        ' The position is kept so that, after the reload, the next Key Assessment (or the new last
        ' one) is selected.
        selkey = lstKAs.SelectedIndex

        If MsgBox("Are you sure you want to remove the " & lstKAs.Text & " Key Assessment?", vbYesNo + vbDefaultButton2 + vbCritical, "Removing Key Assessment") = vbYes Then
            ' lstKAIDS is ordered like lstKAs, so the same index gives the KADID to delete.
            ExecuteQuery("Delete from KAD where KADID=" & lstKAIDS.Items(selkey), dcSchool, True)
            LoadKAs()
            If selkey < lstKAs.Items.Count Then
                lstKAs.SelectedIndex = selkey
            Else
                lstKAs.SelectedIndex = lstKAs.Items.Count - 1
            End If
        End If
    End Sub

    ''' <summary>
    ''' Handles both butKAUp and butKADown, telling them apart by the sender's Name. It moves the
    ''' current Key Assessment one place among those of the same subject and year by rewriting
    ''' KAIndex as 1-based positions.
    ''' </summary>
    Private Sub butKAUp_Click(sender As System.Object, e As System.EventArgs) Handles butKAUp.Click, butKADown.Click
        Dim selyear As String
        Dim selpos As Integer
        Dim done As Boolean
        Dim idxpos As Integer
        Dim kad As DataTable
        Dim currentID As Integer

        ' Only Key Assessments of the same year are reordered, since KAIndex is numbered within a
        ' year group.
        selyear = LookUpInfo("Select Year from kad where kadid=" & currentKADID, 0, 0, dcSchool)
        selpos = currentKADID
        kad = GetDatabaseTable("Select * from kad where subject=" & ToSqLTextOLE(currentsubject, "String") & " AND year = " & ToSqLTextOLE(selyear, "String") & " order by KAIndex,KADID", dcSchool)
        If kad.Rows.Count > 0 Then
            ' Rows before the current one get KAIndex = position + 1. Moving up, the row above
            ' gets currentID + 1 and the current row currentID; moving down, the row below gets
            ' currentID + 1 and the current row currentID + 2. Example: rows A, B, C with B moving
            ' up: A gets 1, then A gets 2 and B gets 1.
            For currentID = 0 To kad.Rows.Count - 1
                If kad.Rows(currentID).Item("kadid") = currentKADID Then
                    If sender.name = "butKAUp" Then
                        ' A Key Assessment already first cannot move up; done then stays False and
                        ' every other row is renumbered by position.
                        If currentID > 0 Then
                            ExecuteQuery("Update KAD set KAindex = " & currentID + 1 & " WHERE KADID=" & kad.Rows(currentID - 1).Item("kadid"), dcSchool, False)
                            ExecuteQuery("Update KAD set KAindex = " & currentID & " WHERE KADID=" & kad.Rows(currentID).Item("kadid"), dcSchool, False)

                            done = True
                        End If
                    Else
                        ' A Key Assessment already last cannot move down, so only the renumbering
                        ' of the rows before it takes place.
                        If currentID < kad.Rows.Count - 1 Then
                            ExecuteQuery("Update KAD set KAindex = " & currentID + 1 & " WHERE KADID=" & kad.Rows(currentID + 1).Item("kadid"), dcSchool, False)
                            ExecuteQuery("Update KAD set KAindex = " & currentID + 2 & " WHERE KADID=" & kad.Rows(currentID).Item("kadid"), dcSchool, False)

                            done = True
                        End If
                    End If
                Else
                    ' Renumbering stops once the swap is done, so rows after it keep their stored
                    ' KAIndex.
                    If Not done Then
                        ExecuteQuery("Update KAD set KAindex = " & currentID + 1 & " WHERE KADID=" & kad.Rows(currentID).Item("kadid"), dcSchool, False)
                    End If
                End If
            Next
        End If
        ' Reloads the list and reselects the moved Key Assessment by its ID, since its position
        ' has changed.
        LoadKAs()
        idxpos = lstKAIDS.FindStringExact(selpos)
        lstKAs.SelectedIndex = idxpos

    End Sub

    ''' <summary>
    ''' Inserts a blank descriptor for currentKADID and reloads; dgvKADescriptors_CellValidated
    ''' saves the edits.
    ''' </summary>
    Private Sub butKADAdd_Click(sender As System.Object, e As System.EventArgs) Handles butKADAdd.Click
        ExecuteQuery("Insert Into KADescriptor (KALevel,KADID,Description) values ('',"  _
                        & ToSqLTextOLE(currentKADID, "Integer") & ",'')", dcSchool, False)
        FillKADescriptors()

    End Sub

    Private Sub butKADRemove_Click(sender As System.Object, e As System.EventArgs) Handles butKADRemove.Click
        ' Deletes only the grid's current row, unlike the NC descriptor remove, which deletes
        ' every selected row.
        If MsgBox("Are you sure you wish to delete the Descriptor:" & vbCrLf & dgvKADescriptors.CurrentRow.Cells(2).Value, vbYesNo + vbDefaultButton2 + vbQuestion + vbCritical, "Removing KA Descriptor") = vbYes Then
            ExecuteQuery("Delete from  KADescriptor WHERE KADescriptorID=" & dgvKADescriptors.CurrentRow.Cells(0).Value, dcSchool, False)
            FillKADescriptors()

        End If
    End Sub

    ''' <summary>
    ''' Same up/down renumbering as butKAUp_Click, applied to all strands of the subject ordered by
    ''' NCIndex, Strand, NCStrandID, and rewriting NCIndex.
    ''' </summary>
    Private Sub butNCUp_Click(sender As System.Object, e As System.EventArgs) Handles butNCUp.Click, butNCDown.Click
        Dim selpos As Integer
        Dim done As Boolean
        Dim idxpos As Integer
        Dim ncs As DataTable
        Dim currentID As Integer

        selpos = currentstrandID
        ncs = GetDatabaseTable("Select * from NCStrand where subject=" & ToSqLTextOLE(currentsubject, "String") & "  order by NCIndex,Strand,NCStrandID", dcSchool)
        If ncs.Rows.Count > 0 Then
            For currentID = 0 To ncs.Rows.Count - 1
                If ncs.Rows(currentID).Item("NCStrandID") = currentstrandID Then
                    If sender.name = "butNCUp" Then
                        If currentID > 0 Then
                            ExecuteQuery("Update NCStrand set NCIndex = " & currentID + 1 & " WHERE NCStrandID=" & ncs.Rows(currentID - 1).Item("NCStrandId"), dcSchool, False)
                            ExecuteQuery("Update NCStrand set NCIndex = " & currentID & " WHERE NCStrandID=" & ncs.Rows(currentID).Item("NCStrandId"), dcSchool, False)

                            done = True
                        End If
                    Else
                        If currentID < ncs.Rows.Count - 1 Then
                            ExecuteQuery("Update NCStrand set NCIndex = " & currentID + 1 & " WHERE NCStrandID=" & ncs.Rows(currentID + 1).Item("NCStrandId"), dcSchool, False)
                            ExecuteQuery("Update NCStrand set NCIndex = " & currentID + 2 & " WHERE NCStrandID=" & ncs.Rows(currentID).Item("NCStrandId"), dcSchool, False)

                            done = True
                        End If
                    End If
                Else
                    If Not done Then
                        ExecuteQuery("Update NCStrand set NCIndex = " & currentID + 1 & " WHERE NCStrandID=" & ncs.Rows(currentID).Item("NCStrandId"), dcSchool, False)
                    End If
                End If
            Next
        End If
        LoadStrands()
        idxpos = lstStrandIDs.FindStringExact(selpos)
        lstStrands.SelectedIndex = idxpos
        ' Reloading the strands rebuilt clbNCStrands, so the Key Assessment handler is run again
        ' to refresh the KA descriptors and the strand ticks.
        lstKAs_SelectedIndexChanged(sender, e)
    End Sub

    ''' <summary>
    ''' Adds or removes the KANCLink row for the clicked strand and currentKADID.
    ''' </summary>
    Private Sub clbNCStrands_Click(sender As Object, e As System.EventArgs) Handles clbNCStrands.Click


        If clbNCStrands.SelectedIndex >= 0 Then


            ' The checked state read here decides the action: an unticked item gets a link
            ' inserted, and a ticked one has its link deleted. The strand ID comes from
            ' lstStrandIDs at the same index.
            If Not clbNCStrands.GetItemChecked(clbNCStrands.SelectedIndex) Then
                ExecuteQuery("Insert into KANCLink (KADID,NCStrandID) Values (" & currentKADID & "," & lstStrandIDs.Items(clbNCStrands.SelectedIndex) & ")", dcSchool, False)

            Else
                ExecuteQuery("Delete from  KANCLink where KADID = " & currentKADID & " AND NCStrandID =" & lstStrandIDs.Items(clbNCStrands.SelectedIndex), dcSchool, False)

            End If

        End If

    End Sub

    Private Sub clbNCStrands_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles clbNCStrands.SelectedIndexChanged

    End Sub

    Private Sub dgvKADescriptors_CellValidated(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvKADescriptors.CellValidated
        ' Saves the current KA descriptor row's level and text on each cell validation, keyed by
        ' the hidden ID in column 0.
        ExecuteQuery("Update KADescriptor set KALevel = " & ToSqLTextOLE(dgvKADescriptors.CurrentRow.Cells(1).Value & "", "String") & " , Description = " & ToSqLTextOLE(dgvKADescriptors.CurrentRow.Cells(2).Value & "", "String") & " WHERE KADescriptorID=" & (dgvKADescriptors.CurrentRow.Cells(0).Value), dcSchool, False)
    End Sub

    ''' <summary>
    ''' Same widths as FillKADescriptors; it also reapplies the grid's visibility and the remove
    ''' button state.
    ''' </summary>
    Private Sub dgvKADescriptors_Resize(sender As System.Object, e As System.EventArgs) Handles dgvKADescriptors.Resize
        With dgvKADescriptors
            If .Columns.Count > 0 Then
                .Columns(0).Visible = False
                .Columns(1).Width = 60
                .Columns(2).Width = .Width - .Columns(1).Width - 20 - .RowHeadersWidth
                .Visible = .Rows.Count > 0
                butKADRemove.Enabled = .Rows.Count > 0
            End If
        End With
    End Sub

    ''' <summary>
    ''' Both NC export buttons share this handler. InternalPrint records which list to export before
    ''' frmMenu.ExportPrint is called with a new button whose Text is ".. to Excel" and the original
    ''' event args.
    ''' </summary>
    Private Sub butNCExport_Click(sender As System.Object, e As System.EventArgs) Handles butNCExport.Click, butNCDescriptorExport.Click
        Select Case sender.name
            Case "butNCExport"
                InternalPrint = "NC Strands"
            Case "butNCDescriptorExport"
                InternalPrint = "NC Descriptors"
        End Select
        frmMenu.ExportPrint(New System.Windows.Forms.ToolStripButton With {.Text = ".. to Excel"}, e)
    End Sub

    ''' <summary>
    ''' Same as butNCExport_Click, for the Key Assessment list and its descriptors.
    ''' </summary>
    Private Sub butKAExport_Click(sender As System.Object, e As System.EventArgs) Handles butKAExport.Click, butKADescriptorExport.Click
        Select Case sender.name
            Case "butKAExport"
                InternalPrint = "KA List"
            Case "butKADescriptorExport"
                InternalPrint = "KA Descriptors"
        End Select
        frmMenu.ExportPrint(New System.Windows.Forms.ToolStripButton With {.Text = ".. to Excel"}, e)
    End Sub

    ''' <summary>
    ''' Imports rows from the chosen Excel workbooks into the table named by the clicked button,
    ''' updating rows that have an ID and inserting the rest.
    ''' </summary>
    Private Sub butNCImport_Click(sender As Object, e As EventArgs) Handles butNCStrandImport.Click, butNCDescriptorImport.Click, butKADImport.Click, butKADescriptorImport.Click

        If ofdImport.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
        Dim headings(), fields() As String
        Dim fieldname As String
        Dim fieldvalues As String
        Dim fieldlist As String
        Dim whereclause As String
        Dim oldtablename As String

        Dim start As Integer
        Dim validrow As Boolean
        ' Strips the 3-character "but" prefix and the 6-character "Import" suffix: for
        ' butNCStrandImport (17 characters), Mid from position 4 for 17 - 9 = 8 characters gives
        ' NCStrand.
        oldtablename = Mid(sender.name, 4, sender.name.ToString.Length - 9)
        Select Case oldtablename
            ' headings lists the columns expected in sheet row 2, in order, and fields gives the
            ' type passed to ToSqLTextOLE for each column. The first heading is the key column.
            Case "NCStrand"
                headings = {"NCStrandID", "Subject", "Strand", "NCIndex"}
                fields = {"Integer", "String", "String", "Integer"}

            Case "NCDescriptor"
                headings = {"NCDescriptorID", "Subject", "NCLevel", "Focus", "NCDescriptor", "StrandID"}
                fields = {"Integer", "String", "String", "String", "String", "Integer"}
            Case "KAD"
                headings = {"KADID", "Year", "Subject", "KAIndex", "Label", "Description", "Weighting", "MaxScore"}
                fields = {"Integer", "String", "String", "Integer", "String", "String", "Integer", "Integer"}

            Case "KADescriptor"
                ' A KADescriptor sheet carries the KAD columns followed by KALevel, Description1
                ' and KADescriptorID; only columns 1, 9, 10 and 11 are written for it.
                headings = {"KADID", "Year", "Subject", "KAIndex", "Label", "Description", "Weighting", "MaxScore", "KALevel", "Description1", "KADescriptorID"}
                fields = {"Integer", "String", "String", "Integer", "String", "String", "Integer", "Integer", "String", "String", "Integer"}
            Case Else
                headings = {}
                fields = {}

        End Select

        Dim xlapp As New Microsoft.Office.Interop.Excel.Application
        Dim spreadsheetname As String
        Dim mysheet As Microsoft.Office.Interop.Excel.Worksheet
        Dim myworkbook As Microsoft.Office.Interop.Excel.Workbook
        Dim column As Integer
        Try


        ' Each selected file is opened; a file that fails to open is reported and skipped, and the
        ' rest are still imported.
        For Each spreadsheetname In ofdImport.FileNames
            Try


                xlapp.Workbooks.Open(spreadsheetname)
            Catch ex As Exception
                MsgBox("File: " & spreadsheetname & " - Import Failed")
            End Try
        Next
        If xlapp.Workbooks.Count > 0 Then


            For Each myworkbook In xlapp.Workbooks
                For Each mysheet In myworkbook.Worksheets
                    validrow = True
                    ' A worksheet is accepted only when every cell in row 2 matches its heading
                    ' exactly; data is then read from row 3 down.
                    For column = 1 To headings.Length
                        If headings(column - 1) <> mysheet.Cells(2, column).value Then
                            validrow = False
                        End If
                    Next
                    If validrow Then
                        start = 3
                        ' Each pass handles one sheet row. The row counts as data if any column
                        ' from 2 onward has a value, and the loop ends at the first row where all
                        ' of them are empty.
                        Do
                            validrow = False
                            fieldlist = ""
                            fieldname = ""
                            fieldvalues = ""
                            whereclause = ""
                            ' Column 1, the ID, is left out of the insert lists and used only in
                            ' the WHERE clause, so inserted rows get their ID from the database.
                            ' Each column adds a trailing comma, which is trimmed after the loop.
                            For column = 2 To headings.Length
                                If mysheet.Cells(start, column).value IsNot Nothing Then
                                    validrow = True
                                End If
                                fieldlist = fieldlist + "[" & headings(column - 1) & "] ,"
                                fieldname = fieldname + (ToSqLTextOLE(mysheet.Cells(start, column).value, fields(column - 1)) & ",")

                                fieldvalues = fieldvalues + ((headings(column - 1) & " = ") & ToSqLTextOLE(mysheet.Cells(start, column).value, fields(column - 1)) & ",")

                            Next

                            fieldlist = Mid(fieldlist, 1, fieldlist.Length - 1)
                            fieldname = Mid(fieldname, 1, fieldname.Length - 1)
                            fieldvalues = Mid(fieldvalues, 1, fieldvalues.Length - 1)
                            ' Val of an empty cell gives 0.
                            whereclause = "[" & headings(0) & "] = " & Val(mysheet.Cells(start, 1).value & "")

                            If validrow Then
                                ' For KADescriptor, the descriptor ID in column 11 decides between
                                ' update and insert, and column 1 supplies the parent KADID.
                                If oldtablename = "KADescriptor" Then
                                    If mysheet.Cells(start, 11).value IsNot Nothing Then
                                        ExecuteQuery("Update KADescriptor SET KADID=" & Val(mysheet.Cells(start, 1).value & "") & ", KALevel = " & ToSqLTextOLE(mysheet.Cells(start, 9).value, "String") & ",Description = " & ToSqLTextOLE(mysheet.Cells(start, 10).value, "String") & " WHERE KADescriptorID = " & Val(mysheet.Cells(start, 11).value & ""), dcSchool, True)
                                    Else
                                        ExecuteQuery("Insert INTO KADescriptor (KADID, KALevel,Description ) VALUES (" & Val(mysheet.Cells(start, 1).value & "") & "," & ToSqLTextOLE(mysheet.Cells(start, 9).value, "String") & ", " & ToSqLTextOLE(mysheet.Cells(start, 10).value, "String") & ")", dcSchool, True)
                                    End If
                                Else
                                    ' For the other tables, a value in the ID column updates that
                                    ' row with every column, while an empty ID inserts a new row.
                                    If mysheet.Cells(start, 1).value IsNot Nothing Then
                                        ExecuteQuery("Update [" & oldtablename & "] SET " & fieldvalues & " WHERE " & whereclause, dcSchool, True)
                                    Else
                                        ExecuteQuery("Insert INTO [" & oldtablename & "] (" & fieldlist & ") VALUES (" & fieldname & ")", dcSchool, True)
                                    End If
                                End If
                            End If

                            start = start + 1
                        Loop Until Not validrow
                    Else

                        MsgBox(mysheet.Name & " is not a valid import spreadsheet")
                    End If

                Next
            Next
        End If
        Finally
            ' The Finally block runs even when an import step throws: every open workbook is
            ' closed without saving, Excel is quit and the COM reference is released.
            Do While xlapp.Workbooks.Count > 0
                xlapp.Workbooks(1).Close(False)
            Loop
            xlapp.Quit()
            If System.Runtime.InteropServices.Marshal.IsComObject(xlapp) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(xlapp)
        End Try
        ' Reloads the view showing the imported table: strand and KA imports reload the whole
        ' subject, and descriptor imports reload the selected strand or Key Assessment.
        Select Case oldtablename
            Case "NCStrand"
                cmbSubjects_SelectedIndexChanged(sender, e)
            Case "NCDescriptor"
                lstStrands_SelectedIndexChanged(sender, e)
            Case "KAD"
                cmbSubjects_SelectedIndexChanged(sender, e)
            Case "KADescriptor"
                lstKAs_SelectedIndexChanged(sender, e)
        End Select

    End Sub

    Private Sub frmStaffKASetup_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub gbKADescriptors_Resize(sender As Object, e As EventArgs) Handles gbKADescriptors.Resize

    End Sub
End Class
