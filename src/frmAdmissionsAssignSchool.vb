' Lets staff pick applicants by postcode district on a map and write a test centre and session
' onto their records. On load the map corners come from site settings, and Pinpoint places one
' toggle-button CheckBox for each four-character postcode prefix on PictureBox1, scaled from
' average easting and northing. Prefixes with no coordinates, or that fall off the map, are listed
' in dgvPostcodesOther instead. Ticking a map label updates SelList and selectedcount, and
' FillApplicantList rebuilds dgvApplicants from SelList. Assign writes TestAt/TimeRequired for
' ticked rows, then refreshes button totals, clears the selection and recolours the map through
' ChangeView.
Imports System.ComponentModel
Imports System.Web
Public Class frmAdmissionsAssignSchool

    ''' <summary>
    ''' Loaded once in the Load handler with the easting and northing of a single fixed postcode.
    ''' </summary>
    Private sgse, sgsn As Integer

    'School Map Coords
    Private TLn, TLe, BRn, BRe As Single

    ''' <summary>
    ''' Running sum of the applicant counts parsed from the checked map labels. SelectPostcode adds
    ''' and subtracts it, and butClear_Click resets it to zero.
    ''' </summary>
    Private selectedcount As Integer
    ''' <summary>
    ''' Mouse position inside the map label at mouse-down, which MoveLabel uses as the drag offset.
    ''' </summary>
    Private mx, my2 As Long
    ''' <summary>
    ''' True between MouseDown and MouseUp on any map label; all labels share this one flag.
    ''' </summary>
    Private mgrab As Boolean

    ''' <summary>
    ''' Holds the full Text of each checked map label, for example prefix "X1" with 7 applicants is
    ''' stored as "X1" &amp; vbCrLf &amp; " (7)". FillApplicantList parses the prefix back out of
    ''' these strings, so the label text format must stay as Pinpoint builds it.
    ''' </summary>
    Private SelList As New List(Of String)

    'female app list selected candidates
    Private FemApps As New List(Of Integer)


    Private Sub frmAdmissionsAssignSchool_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

    End Sub

    Private Sub frmAdmissionsAssignSchool_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.GotFocus

    End Sub

    Private Sub frmAdmissionsAssignSchool_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.HandleCreated

    End Sub

    Private Sub frmAdmissionsAssignSchool_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested

    End Sub

    ''' <summary>
    ''' Order matters here: the corner values TLn/TLe/BRn/BRe and the lstPostcode items must both
    ''' exist before Pinpoint(False) reads them to build the map.
    ''' </summary>
    Private Sub frmAdmissionsAssignSchool_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim mFV As DataGridViewCheckBoxColumn
        Dim adTable As DataTable

        'add the checkbox column
        Dim SelectCheckBoxColumn As New DataGridViewCheckBoxColumn
        SelectCheckBoxColumn.HeaderText = "Selected"
        SelectCheckBoxColumn.Name = "Selected"

        'form layout to display
        mFV = SelectCheckBoxColumn

        'setup DGV Applicants
        With dgvApplicants

            'if have any records then load up data into dgv table
            adTable = GetDatabaseTable("select * From SiteSettings", dcAdmissions)

            ' Corner postcodes come from the first SiteSettings row. Appending "" turns a null
            ' lookup into an empty string, and Val("") gives 0.
            TLn = Val(LookUpInfo("Select Northing from postcodes where postcode=" & ToSqLTextOLE(adTable.Rows(0)("TLPostcode"), "String"), 0, 0, dcAdmissions) & "")
            TLe = Val(LookUpInfo("Select Easting from postcodes where postcode=" & ToSqLTextOLE(adTable.Rows(0)("TLPostcode"), "String"), 0, 0, dcAdmissions) & "")
            BRn = Val(LookUpInfo("Select Northing from postcodes where postcode=" & ToSqLTextOLE(adTable.Rows(0)("BRPostcode"), "String"), 0, 0, dcAdmissions) & "")
            BRe = Val(LookUpInfo("Select Easting from postcodes where postcode=" & ToSqLTextOLE(adTable.Rows(0)("BRPostcode"), "String"), 0, 0, dcAdmissions) & "")

            ' The checkbox column is added first so that it sits at index 0, which butNone_Click
            ' addresses directly as Cells(0).
            .Columns.Clear()
            .Columns.Add(mFV)
            .Columns.Add("CID", "CID")
            ' CID is hidden but carries the candidate id that Assign puts into its update
            ' statements.
            .Columns("CID").Visible = False
            .Columns.Add("Postcode", "Postcode")
            .Columns.Add("Name", "Name")
            .Columns.Add("Gender", "Gender")
            .Columns.Add("TestCentre", "Test At")
            .Columns.Add("Photo", "Photo")

        End With

        'setup DGv Postcodes
        With dgvPostcodesOther
            .Columns.Clear()
            .Columns.Add("Postcode", "Postcode")
            .Columns.Add("No", "No")

            'add the checkbox column
            Dim SelectCheckBoxColumn1 As New DataGridViewCheckBoxColumn
            SelectCheckBoxColumn1.Name = "Selected"
            SelectCheckBoxColumn1.HeaderText = "Selected"
            .Columns.Add(SelectCheckBoxColumn1)

        End With

        'setup assigned dgv
        With dgvAssigned
            .Columns.Clear()
            .ReadOnly = True
            .Columns.Add("SID", "SID")
            .Columns("SID").Visible = False
            .Columns.Add("School", "School")

            ' Each school row gets Male and Female button cells starting at 0, plus a Clear
            ' button, all tinted by gender.
            Dim SelectButtonColumn As New DataGridViewButtonColumn
            SelectButtonColumn.Name = "Male"
            SelectButtonColumn.HeaderText = "Male"
            .Columns.Add(SelectButtonColumn)

            SelectButtonColumn = New DataGridViewButtonColumn
            SelectButtonColumn.Name = "Female"
            SelectButtonColumn.HeaderText = "Female"
            .Columns.Add(SelectButtonColumn)

            SelectButtonColumn = New DataGridViewButtonColumn
            SelectButtonColumn.Name = "Clear"
            SelectButtonColumn.HeaderText = "Clear"
            .Columns.Add(SelectButtonColumn)

            'if have any records then load up data into dgv table
            adTable = GetDatabaseTable("Select * from AdmissionSchools order by schoolname", dcSchool)
            If adTable.Rows.Count > 0 Then
                Dim ngo As DataRow
                For Each ngo In adTable.Rows
                    .Rows.Add()
                    With .Rows(.Rows.Count - 1)
                        .Cells("SID").Value = ngo("AdmissionSchoolsID")
                        .Cells("School").Value = ngo("SchoolCode")
                        .Cells("Male").Value = 0
                        .Cells("Male").Style.BackColor = Color.LightBlue
                        If ngo("Capacity") = 0 And ngo("CapacityMale") = 0 Then .Cells("Male") = New DataGridViewTextBoxCell With {.Value = "N/A"}
                        .Cells("Female").Value = 0
                        .Cells("Female").Style.BackColor = Color.LightPink
                        If ngo("Capacity") = 0 And ngo("CapacityFemale") = 0 Then .Cells("Female") = New DataGridViewTextBoxCell With {.Value = "N/A"}
                        .Cells("Clear").Value = "Clear"
                    End With
                Next
            End If

        End With

        ' The LookUpInfo results are stored into Integer fields.
        sgse = LookUpInfo("Select easting from postcodes where postcode ='SM1 4AS'", 0, 0, dcAdmissions)
        sgsn = LookUpInfo("Select northing from postcodes where postcode ='SM1 4AS'", 0, 0, dcAdmissions)

        adTable = GetDatabaseTable("Select distinct left(aspnet_Children.AddressPostcode,4) from aspnet_Membership INNER JOIN aspnet_Children ON aspnet_Membership.UserId = aspnet_Children.UserID where AppActive = true and reservedate=0", dcAdmissions)

        ' Fills the list with the distinct four-character prefixes of active, unreserved
        ' applicants that have a non-empty postcode. These items drive every Pinpoint pass.
        FillListControl(lstPostcode, "Select distinct left(aspnet_Children.AddressPostcode,4) from aspnet_Membership INNER JOIN aspnet_Children ON aspnet_Membership.UserId = aspnet_Children.UserID where AppActive = true and reservedate=0 and aspnet_Children.AddressPostcode>''", dcAdmissions, 0)

        ' The first pass creates the map labels. Later redraw passes only look them up by name.
        Pinpoint(False)

        ' Labels each assign button with the number of applicants currently assigned to it.
        RevealTotals()


    End Sub

    ''' <summary>
    ''' With Redraw False it creates one named CheckBox per prefix and fills dgvPostcodesOther. With
    ''' Redraw True it only moves the existing "P"+prefix controls to fit the current PictureBox1
    ''' size.
    ''' </summary>
    Private Sub Pinpoint(ByVal Redraw As Boolean)
        'plot to picturebox
        Dim adTable As DataTable
        Dim postcode As String
        Dim postcount As Integer
        Dim lb As CheckBox
        Dim found As Boolean

        For Each postcode In lstPostcode.Items

            'get easting and northings from table
            adTable = GetDatabaseTable("select AVG(Easting) as E,AVG(northing) as N from Postcodes  where LEFT(postcode,4)=" & ToSqLTextOLE(Mid(postcode & "  ", 1, 4), "String"), dcAdmissions)

            ' Mid(postcode & "  ", 1, 4) pads a short prefix to exactly four characters so it
            ' equals LEFT(AddressPostcode,4); for example "X1" becomes "X1  ". postcount is the
            ' number of active, unreserved applicants with that prefix.
            postcount = LookUpInfo("Select count(candidateid) from aspnet_children inner join aspnet_Membership on aspnet_children.userid= aspnet_Membership.userid where AppActive = true and reservedate=0  and  left(aspnet_Children.AddressPostcode,4)= " & ToSqLTextOLE(Mid(postcode & "  ", 1, 4), "String"), 0, 0, dcAdmissions)


            ' AVG returns null when no Postcodes row has the prefix, so there is no coordinate. On
            ' the first pass such prefixes go into the side grid rather than onto the map.
            If IsDBNull(adTable.Rows(0)("e")) Then
                If Not Redraw Then
                    With dgvPostcodesOther
                        .Rows.Add()
                        With .Rows(.Rows.Count - 1)
                            .Cells("Postcode").Value = Trim(postcode)
                            .Cells("No").Value = postcount
                        End With
                    End With
                End If
            Else

                If Redraw Then
                    ' Scales grid position linearly into the box: x = Width*(E-TLe)/(BRe-TLe) and
                    ' y = Height*(TLn-N)/(TLn-BRn), with y inverted because northing grows upward.
                    ' For example, Width 500, TLe 500000, BRe 510000 and E 505000 give x 250;
                    ' Height 400, TLn 170000, BRn 160000 and N 162000 give y 320.
                    PictureBox1.Controls("P" & Trim(postcode)).Location = New Point((PictureBox1.Width * (adTable.Rows(0)("E") - TLe)) / (BRe - TLe), (PictureBox1.Height * (TLn - adTable.Rows(0)("N"))) / (TLn - BRn))

                    ' A redraw clamps only the left and right edges. Unlike the first pass, it
                    ' neither clamps vertically nor hides or lists labels.
                    If PictureBox1.Controls("P" & Trim(postcode)).Right > PictureBox1.Width Then
                        PictureBox1.Controls("P" & Trim(postcode)).Location = New Point(PictureBox1.Width - PictureBox1.Controls("P" & Trim(postcode)).Width, PictureBox1.Controls("P" & Trim(postcode)).Top)
                    End If

                    If PictureBox1.Controls("P" & Trim(postcode)).Left < 0 Then
                        PictureBox1.Controls("P" & Trim(postcode)).Location = New Point(0, PictureBox1.Controls("P" & Trim(postcode)).Top)
                    End If

                Else

                    'plot school position on map
                    lb = New CheckBox
                    lb.Location = New Point((PictureBox1.Width * (adTable.Rows(0)("E") - TLe)) / (BRe - TLe), (PictureBox1.Height * (TLn - adTable.Rows(0)("N"))) / (TLn - BRn))
                    lb.Visible = True
                    ' Setting Parent puts the label into PictureBox1.Controls, which ChangeView
                    ' and butClear_Click walk through.
                    lb.Parent = PictureBox1
                    lb.Text = Trim(postcode) & vbCrLf & " (" & postcount & ")"
                    ' More than 10 applicants gives red, so exactly 10 stays pink until ChangeView
                    ' recolours it with its own >= 10 rule.
                    lb.BackColor = IIf(postcount > 10, Color.Red, Color.Pink)
                    lb.Appearance = Appearance.Button
                    lb.ForeColor = Color.Black
                    With lb
                        .BringToFront()
                        .AutoSize = False
                        .Size = New System.Drawing.Size(56, 35)
                        .TextAlign = ContentAlignment.MiddleCenter
                        ' This name is the key that the redraw pass and its Controls lookups use
                        ' to find the label again.
                        .Name = "P" & Trim(postcode)
                        ' found records whether the label had to be pulled back inside vertically.
                        found = False
                        If (.Top + .Height) > PictureBox1.Height Then
                            .Top = PictureBox1.Height - .Height
                            found = True
                        End If
                        If .Top < 0 Then
                            .Top = 0
                            found = True
                        End If
                        ' A label is hidden and listed in dgvPostcodesOther only when it
                        ' overflowed vertically and also overflows horizontally. A label that is
                        ' off only to one side is just clamped to that edge.
                        If ((.Left + .Width) > PictureBox1.Width Or .Left < 0) And found Then
                            With dgvPostcodesOther
                                .Rows.Add()
                                With .Rows(.Rows.Count - 1)
                                    .Cells("Postcode").Value = Trim(postcode)
                                    .Cells("No").Value = postcount
                                End With
                            End With
                            .Visible = False
                        Else
                            If (.Left + .Width) > PictureBox1.Width Then
                                .Left = PictureBox1.Width - .Width
                            End If
                            If .Left < 0 Then
                                .Left = 0
                            End If
                        End If
                        ' Handlers are attached even to hidden labels. Click toggles the
                        ' selection, and the three mouse handlers let the user drag the label
                        ' around the map.
                        AddHandler .Click, AddressOf SelectPostcode
                        AddHandler .MouseDown, AddressOf GrabLabel
                        AddHandler .MouseMove, AddressOf MoveLabel
                        AddHandler .MouseUp, AddressOf ReleaseLabel
                    End With
                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' WinForms toggles Checked before raising Click, so Checked here is already the new state.
    ''' </summary>
    Private Sub SelectPostcode(ByVal sender As CheckBox, ByVal e As System.EventArgs)
        If sender.Checked Then
            sender.Font = New Font("verdana", 8, FontStyle.Bold)
            ' Reads the count after the last "(": for text "X1" & vbCrLf & " (7)", Mid gives "7)"
            ' and Val stops at ")" to return 7.
            selectedcount = selectedcount + Val(Mid(sender.Text, InStrRev(sender.Text, "(") + 1))
            SelList.Add(sender.Text)
        Else
            sender.Font = New Font("verdana", 8, FontStyle.Regular)
            selectedcount = selectedcount - Val(Mid(sender.Text, InStrRev(sender.Text, "(") + 1))
            ' Removes the first equal string. Label texts are unique per prefix, so it removes the
            ' right entry.
            SelList.Remove(sender.Text)
        End If
        ' Keeps the clicked label above any labels that overlap it.
        sender.BringToFront()
        gbDetails.Text = "Applicants (" & selectedcount & " selected)"
        ' Rebuilds the whole applicant grid from SelList, so ticks made in the grid are lost on
        ' every map toggle.
        FillApplicantList()
    End Sub

    ''' <summary>
    ''' e.X and e.Y are relative to the label, so adding (mouse minus grab offset) keeps the grabbed
    ''' point under the cursor. For example, grabbing at (10,5) and moving to (14,9) shifts the
    ''' label by (4,4). A later resize redraw puts the label back at its computed spot.
    ''' </summary>
    Private Sub MoveLabel(ByVal sender As CheckBox, ByVal e As System.Windows.Forms.MouseEventArgs)
        If mgrab = True Then sender.Location = New Point(-mx + e.X + sender.Left, -my2 + e.Y + sender.Top)
    End Sub

    Private Sub GrabLabel(ByVal sender As CheckBox, ByVal e As System.Windows.Forms.MouseEventArgs)
        mgrab = True
        mx = e.X
        my2 = e.Y
    End Sub

    Private Sub ReleaseLabel(ByVal sender As CheckBox, ByVal e As System.Windows.Forms.MouseEventArgs)
        mgrab = False
    End Sub

    ''' <summary>
    ''' Clears dgvApplicants, then adds one row per active, unreserved applicant for each prefix in
    ''' SelList, in the order the prefixes were selected.
    ''' </summary>
    Private Sub FillApplicantList()
        Dim postcode As String
        Dim addTable As DataTable
        Dim postcodegrouping As String
        Dim ngo As DataRow

        With dgvApplicants
            .Rows.Clear()

            For Each postcode In SelList
                ' Cuts the label text at vbCrLf and pads the result to four characters; for
                ' example "X1" & vbCrLf & " (7)" becomes "X1  ".
                postcodegrouping = Mid(Mid(postcode, 1, InStrRev(postcode, vbCrLf) - 1) & "  ", 1, 4)

                addTable = GetDatabaseTable("Select aspnet_Children.AddressPostcode,aspnet_children.UserID,aspnet_children.candidateid, case when  aspnet_Children.Photo is null then 'N' else 'Y' end as HasPhoto,  TimeRequired,aspnet_children.lastname + ', ' + aspnet_children.firstname as n, aspnet_children.Gender, aspnet_Children.TestAt FROM aspnet_children inner join aspnet_Membership on aspnet_children.userid = aspnet_Membership.userid where left(aspnet_Children.AddressPostcode,4)=" & ToSqLTextOLE(postcodegrouping, "String") & " and aspnet_Children.AppActive = true and Reservedate=0 order by aspnet_Children.AddressPostcode,aspnet_children.lastname,aspnet_children.firstname", dcAdmissions)

                For Each ngo In addTable.Rows
                    .Rows.Add()
                    .Rows(.Rows.Count - 1).Cells("CID").Value = ngo("CandidateID") & ""
                    .Rows(.Rows.Count - 1).Cells("Name").Value = HttpUtility.HtmlDecode(ngo("n") & "")
                    .Rows(.Rows.Count - 1).Cells("Postcode").Value = ngo("AddressPostcode") & ""
                    .Rows(.Rows.Count - 1).Cells("Gender").Value = ngo("Gender") & ""
                    .Rows(.Rows.Count - 1).Cells("TestCentre").Value = ngo("TestAt") & ""
                    .Rows(.Rows.Count - 1).Cells("Photo").Value = ngo("HasPhoto") & ""
                    ' Candidates held in FemApps get a read-only row with a grey name.
                    ' butNone_Click skips read-only rows.
                    If FemApps.Contains(ngo("CandidateID")) Then
                        .Rows(.Rows.Count - 1).ReadOnly = True
                        .Rows(.Rows.Count - 1).Cells("Name").Style.ForeColor = Color.LightGray
                    End If
                Next
            Next

        End With

    End Sub

    Private Sub gbDetails_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gbDetails.Enter

    End Sub

    ''' <summary>
    ''' One handler serves three buttons and picks its query by the button's Text, so each caption
    ''' must match a Case exactly. Any other caption leaves addTable as the empty New DataTable,
    ''' which just clears the grid.
    ''' </summary>
    Private Sub butFemale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butFemale.Click, butMaleNoPicture.Click, butFemaleNoPicture.Click
        'set filter to show female and sibling applications only
        'or general female filter
        'or no picture filter
        Dim addTable As New DataTable
        Dim ngo As DataRow

        Select Case sender.text
            Case "Show Female and Sibling Applications"
                ' The subquery collects accounts with an active female child, and the outer query
                ' returns every child of those accounts, so siblings of either gender are
                ' included.
                addTable = GetDatabaseTable("Select aspnet_Children.AddressPostcode, case when  aspnet_Children.Photo is null then 'N' else 'Y' end as HasPhoto ,aspnet_children.candidateid, aspnet_children.lastname + ', ' + aspnet_children.firstname as n, aspnet_children.Gender, aspnet_Children.TestAt  from  aspnet_children inner join aspnet_Membership on aspnet_children.userid= aspnet_Membership.userid where aspnet_children.userid in (Select aspnet_children.userid from aspnet_children inner join aspnet_Membership on aspnet_children.userid= aspnet_Membership.userid where aspnet_children.gender='F' and aspnet_Children.AppActive = true)", dcAdmissions)
            Case "Show Female Applications with No Picture"
                addTable = GetDatabaseTable("Select aspnet_Children.AddressPostcode, case when  aspnet_Children.Photo is null then 'N' else 'Y' end as HasPhoto ,aspnet_children.candidateid, aspnet_children.lastname + ', ' + aspnet_children.firstname as n, aspnet_children.Gender, aspnet_Children.TestAt  from  aspnet_children inner join aspnet_Membership on aspnet_children.userid= aspnet_Membership.userid where aspnet_children.userid in (Select aspnet_children.userid from aspnet_children inner join aspnet_Membership on aspnet_children.userid= aspnet_Membership.userid where aspnet_children.gender='F'  and aspnet_children.photo is null and aspnet_Children.AppActive = true)", dcAdmissions)
            Case "Show Male Applications with No Picture"
                addTable = GetDatabaseTable("Select aspnet_Children.AddressPostcode, case when  aspnet_Children.Photo is null then 'N' else 'Y' end as HasPhoto,aspnet_children.candidateid, aspnet_children.lastname + ', ' + aspnet_children.firstname as n, aspnet_children.Gender, aspnet_Children.TestAt  from  aspnet_children inner join aspnet_Membership on aspnet_children.userid= aspnet_Membership.userid where aspnet_children.userid in (Select aspnet_children.userid from aspnet_children inner join aspnet_Membership on aspnet_children.userid= aspnet_Membership.userid where aspnet_children.gender='M'  and aspnet_children.photo is null and  aspnet_Children.AppActive = true)", dcAdmissions)
        End Select

        With dgvApplicants
            .Rows.Clear()
            For Each ngo In addTable.Rows
                .Rows.Add()
                .Rows(.Rows.Count - 1).Cells("CID").Value = ngo("CandidateID") & ""
                .Rows(.Rows.Count - 1).Cells("Name").Value = HttpUtility.HtmlDecode(ngo("n") & "")
                .Rows(.Rows.Count - 1).Cells("Postcode").Value = ngo("AddressPostcode") & ""
                .Rows(.Rows.Count - 1).Cells("Gender").Value = ngo("Gender") & ""
                .Rows(.Rows.Count - 1).Cells("TestCentre").Value = ngo("TestAt") & ""
                .Rows(.Rows.Count - 1).Cells("Photo").Value = ngo("HasPhoto") & ""

                .Rows(.Rows.Count - 1).Cells("Name").Style.ForeColor = Color.DarkRed
            Next
            ' The heading shows the row count rather than ticked rows, and selectedcount is not
            ' touched, so the next map toggle replaces this heading.
            gbDetails.Text = "Applicants (" & .Rows.Count & " selected)"
        End With

    End Sub

    ''' <summary>
    ''' Dispatches on the clicking button's Name and changes only editable rows, leaving FemApps
    ''' rows as they are.
    ''' </summary>
    Private Sub butNone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butNone.Click, butInvert.Click, butAll.Click
        Dim ngo As DataGridViewRow
        For Each ngo In dgvApplicants.Rows
            If Not ngo.ReadOnly Then
                With sender
                    Select Case .name
                        Case "butNone"
                            DirectCast(ngo.Cells(0), DataGridViewCheckBoxCell).Value = False
                        Case "butInvert"
                            DirectCast(ngo.Cells(0), DataGridViewCheckBoxCell).Value = Not DirectCast(ngo.Cells(0), DataGridViewCheckBoxCell).Value
                        Case "butAll"
                            DirectCast(ngo.Cells(0), DataGridViewCheckBoxCell).Value = True
                    End Select
                End With
            End If
        Next
    End Sub


    ''' <summary>
    ''' Each handled button's Name encodes its school code and session, and the Select Case below
    ''' decodes them.
    ''' </summary>
    Private Sub Assign(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butAssignGHS.Click, butAssignSGS.Click, butAssignGHSPM.Click, butAssignSGSPM.Click, butClearAssignment.Click, butAssignWS.Click, butAssignWCGS.Click, butAssignWSAM.Click, butAssignWCGSAM.Click, butAssignGHSAM.Click, butAssignSGSAM.Click, butAssignWCGSPM.Click, butAssignWSPM.Click
        Dim ngo As DataGridViewRow
        For Each ngo In dgvApplicants.Rows
            ' A checkbox cell that was never ticked holds Nothing, which converts to False here,
            ' so that row is skipped.
            If ngo.Cells("Selected").Value Then
                Select Case sender.name
                    Case "butAssignGHS", "butAssignSGS", "butAssignWCGS", "butAssignWS"
                        ' "butAssign" is 9 characters long, so Mid from 10 with length Len-9 gives
                        ' the rest; for example "butAssignWCGS" yields "WCGS". Whole-day
                        ' assignment stores an empty TimeRequired.
                        ExecuteQuery("Update aspnet_Children set TestAt = '" & Mid(sender.name, 10, sender.name.ToString.Length - 9) & "' , TimeRequired=''  where candidateid=" & ngo.Cells("CID").Value, dcAdmissions, True)
                    Case "butAssignGHSAM", "butAssignSGSAM", "butAssignWCGSAM", "butAssignWSAM"
                        ' Length Len-11 also drops the two-letter AM/PM suffix; for example
                        ' "butAssignGHSAM" (14 characters) yields "GHS".
                        ExecuteQuery("Update aspnet_Children set TestAt = '" & Mid(sender.name, 10, sender.name.ToString.Length - 11) & "', TimeRequired='AM' where candidateid=" & ngo.Cells("CID").Value, dcAdmissions, True)
                    Case "butAssignGHSPM", "butAssignSGSPM", "butAssignWCGSPM", "butAssignWSPM"
                        ExecuteQuery("Update aspnet_Children set TestAt = '" & Mid(sender.name, 10, sender.name.ToString.Length - 11) & "', TimeRequired='PM' where candidateid=" & ngo.Cells("CID").Value, dcAdmissions, True)
                    Case "butClearAssignment"
                        ExecuteQuery("Update aspnet_Children set TestAt = '', TimeRequired='' where candidateid=" & ngo.Cells("CID").Value, dcAdmissions, True)
                End Select
            End If
        Next
        ' butClear_Click then empties the grid and the map selection, so the grid ends up empty.
        ' RevealTotals and ChangeView pick up the new assignments.
        FillApplicantList()
        RevealTotals()
        butClear_Click(sender, e)
        ChangeView()
    End Sub

    ''' <summary>
    ''' Setting Checked in code does not raise Click, so SelectPostcode is not called, and SelList
    ''' and selectedcount are reset directly here.
    ''' </summary>
    Private Sub butClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butClear.Click
        Dim obj As Control
        For Each obj In PictureBox1.Controls
            ' Matching on the exact type name limits this to CheckBox controls, which are the map
            ' labels.
            If obj.GetType.Name.ToString = "CheckBox" Then
                DirectCast(obj, CheckBox).Checked = False
                DirectCast(obj, CheckBox).Font = New Font("verdana", 8, FontStyle.Regular)
            End If
        Next
        dgvApplicants.Rows.Clear()
        SelList.Clear()
        selectedcount = 0
        gbDetails.Text = "Applicants (" & selectedcount & " selected)"
    End Sub


    Private Sub RevealTotals()
        Dim schoolCode, sgpm, sgam As String
        Dim butt As Button
        Dim ampm As String


        ' Lists all twelve assign buttons but not butClearAssignment. Each button's Name gives the
        ' school code and session used in the count query.
        For Each butt In {butAssignGHS, butAssignGHSAM, butAssignGHSPM, butAssignSGS, butAssignSGSAM, butAssignSGSPM, butAssignWCGS, butAssignWCGSAM, butAssignWCGSPM, butAssignWS, butAssignWSAM, butAssignWSPM}
            ' Takes the last two characters of the name. Whole-day names such as "butAssignGHS"
            ' give "HS", which falls to Case Else.
            ampm = Mid(butt.Name, butt.Name.ToString.Length - 1)
            Select Case ampm
                Case "AM"
                    schoolCode = Mid(butt.Name, 10, butt.Name.ToString.Length - 11)
                    ' The HAVING clause picks the single group for that school, session, active
                    ' flag and Reservedate 0, so the lookup returns that group's count.
                    butt.Text = "Assign to " & schoolCode & " (AM)" & " (" & LookUpInfo("Select  Count(aspnet_children.candidateid)  FROM aspnet_children inner join aspnet_Membership on aspnet_children.userid = aspnet_Membership.userid group by aspnet_children.appactive,TestAt, Reservedate,TimeRequired  having TestAt='" & schoolCode & "' and TimeRequired='AM' and aspnet_Children.AppActive = true and Reservedate=0 ", 0, 0, dcAdmissions) & " currently assigned)"
                Case "PM"
                    schoolCode = Mid(butt.Name, 10, butt.Name.ToString.Length - 11)
                    butt.Text = "Assign to " & schoolCode & " (PM)" & " (" & LookUpInfo("Select  Count(aspnet_children.candidateid)  FROM aspnet_children inner join aspnet_Membership on aspnet_children.userid = aspnet_Membership.userid group by aspnet_children.appactive,TestAt, Reservedate,TimeRequired  having TestAt='" & schoolCode & "' and TimeRequired='PM' and aspnet_Children.AppActive = true and Reservedate=0", 0, 0, dcAdmissions) & " currently assigned)"
                Case Else
                    ' With no suffix, everything after "butAssign" is the school code.
                    schoolCode = Mid(butt.Name, 10)
                    butt.Text = "Assign to " & schoolCode & " (" & LookUpInfo("Select  Count(aspnet_children.candidateid)  FROM aspnet_children inner join aspnet_Membership on aspnet_children.userid = aspnet_Membership.userid group by aspnet_children.appactive,TestAt, Reservedate,TimeRequired having TestAt='" & schoolCode & "' and TimeRequired='' and aspnet_Children.AppActive = true and Reservedate=0 ", 0, 0, dcAdmissions) & " currently assigned)"
            End Select
        Next

    End Sub

    ''' <summary>
    ''' The button's caption itself is the mode flag that ChangeView reads.
    ''' </summary>
    Private Sub butView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butView.Click
        If butView.Text = "View Spread" Then
            butView.Text = "View Density"
        Else
            butView.Text = "View Spread"
        End If
        ChangeView()

    End Sub

    Private Sub ChangeView()
        Dim postcode As String
        Dim obj As Control


        ' Density mode colours each label by which school its applicants are assigned to. The
        ' other mode colours by applicant count. chkUnAssigned limits both modes to applicants
        ' with an empty or null TestAt.
        If butView.Text = "View Density" Then

            For Each obj In PictureBox1.Controls
                If obj.GetType.Name.ToString = "CheckBox" Then

                    postcode = Mid(Mid(obj.Text, 1, InStrRev(obj.Text, vbCrLf) - 1) & "  ", 1, 4)
                    ' Rows are grouped by TestAt for one prefix, so the row count is the number of
                    ' different test centres among those applicants.
                    Select Case FindRecords("Select  Count(aspnet_children.candidateid),left(aspnet_Children.AddressPostcode + '',4) as p  FROM aspnet_children inner join aspnet_Membership on aspnet_children.userid = aspnet_Membership.userid group by aspnet_children.appactive,Reservedate,TestAt,left(aspnet_Children.AddressPostcode + '',4) having  left(aspnet_Children.AddressPostcode + '',4)=" & ToSqLTextOLE(postcode, "String") & " AND  aspnet_Children.AppActive = true " & IIf(chkUnAssigned.Checked, " AND (TestAt ='' or TestAt is null) ", "") & " and Reservedate=0 ", dcAdmissions)
                        Case 0

                            ' Zero groups means no matching applicants, so the label is hidden.
                            obj.Visible = False
                        Case 1
                            ' With exactly one group, the first column is that group's TestAt and
                            ' is mapped to a fixed colour. A code not listed below keeps the
                            ' label's current colour.
                            Dim lookup = LookUpInfo("Select  TestAt +'', Count(aspnet_children.candidateid),left(aspnet_Children.AddressPostcode + '',4) as p  FROM aspnet_children inner join aspnet_Membership on aspnet_children.userid = aspnet_Membership.userid " & IIf(chkUnAssigned.Checked, " WHERE (TestAt ='' or TestAt is null) ", "") & " group by aspnet_children.appactive,Reservedate,TestAt + '',left(aspnet_Children.AddressPostcode + '',4) having  left(aspnet_Children.AddressPostcode + '',4) =" & ToSqLTextOLE(postcode, "String") & " AND aspnet_Children.AppActive = true  and Reservedate=0", 0, 0, dcAdmissions) & ""
                            If lookup = "SGS" Then
                                obj.BackColor = Color.IndianRed
                            ElseIf lookup = "GHS" Then
                                obj.BackColor = Color.LightGreen
                            ElseIf lookup = "WCGS" Then
                                obj.BackColor = Color.LightBlue
                            ElseIf lookup = "WS" Then
                                obj.BackColor = Color.Yellow
                            End If

                            obj.Visible = True
                        Case Else
                            ' Applicants spread over several centres are shown grey.
                            obj.BackColor = Color.LightGray
                            ' This can make visible a label that Pinpoint hid as off-map.
                            obj.Visible = True
                    End Select
                End If
            Next
        Else
            For Each obj In PictureBox1.Controls
                If obj.GetType.Name.ToString = "CheckBox" Then

                    postcode = Mid(Mid(obj.Text, 1, InStrRev(obj.Text, vbCrLf) - 1) & "  ", 1, 4)

                    Dim lookup = LookUpInfo("Select  Count(aspnet_children.candidateid),left(aspnet_Children.AddressPostcode + '',4) as p,reservedate  FROM aspnet_children inner join aspnet_Membership on aspnet_children.userid = aspnet_Membership.userid " & IIf(chkUnAssigned.Checked, " WHERE (TestAt ='' or TestAt is null) ", "") & " group by aspnet_children.appactive,Reservedate ,left(aspnet_Children.AddressPostcode + '',4) having  left(aspnet_Children.AddressPostcode + '',4)=" & ToSqLTextOLE(postcode, "String") & " AND aspnet_Children.AppActive = true   and Reservedate=0", 0, 0, dcAdmissions)

                    ' A count of zero hides the label, under 10 gives pink, and 10 or more gives
                    ' red.
                    If lookup = 0 Then
                        obj.Visible = False
                    ElseIf lookup < 10 Then
                        obj.BackColor = Color.Pink
                        obj.Visible = True
                    ElseIf lookup >= 10 Then
                        obj.BackColor = Color.Red
                        obj.Visible = True
                    End If
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Recolours the map whenever the unassigned-only filter changes.
    ''' </summary>
    Private Sub chkUnAssigned_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkUnAssigned.CheckedChanged
        ChangeView()
    End Sub

    Private Sub gbMap_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub frmAdmissionsAssignSchool_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize

    End Sub

    Private Sub frmAdmissionsAssignSchool_ResizeEnd(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.ResizeEnd

    End Sub

    ''' <summary>
    ''' Re-runs the layout for the new size in redraw mode, which discards any positions set by
    ''' dragging.
    ''' </summary>
    Private Sub PictureBox1_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Resize
        Pinpoint(True)

    End Sub
End Class
