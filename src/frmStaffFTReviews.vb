''' <summary>
''' Lets staff view and edit one student's per-class review entries for the current round, beside
''' the entries from the previous round, and view any cause-for-concern notes. Load picks the
''' registration group: the staff member's own group (flag S), or one chosen in cmbForm (Y, A).
''' Filling lstStudent and selecting its first entry drives lstStudent_SelectedIndexChanged. That
''' handler creates any missing HTRs rows, then rebuilds dgvReviews with previous-round columns left
''' of Subject and editable current-round columns right of it. CellEnter loads a column's allowed
''' values into currentlist, and CellValidated checks edits against that list and writes them
''' straight to HTRs. The dontupdate flag stops saving while the grid is rebuilt, and cfcround
''' records which round CellClick reads concerns from.
''' </summary>
Public Class frmStaffFTReviews
    Inherits SAForm
    Private l As New List(Of Integer)
    Private lr As New List(Of Integer)
    Private sl As New List(Of Integer)
    ''' <summary>
    ''' Id of the latest HTRDates round for the group's year that started on or before the menu
    ''' calendar date; every save in CellValidated and the current-round rows use it.
    ''' </summary>
    Private currentround As Integer
    Private currentlist As String           ' current "new entry" list
    Private SingleCharacters As Boolean     ' is current list single characters or with two characters?
    Private currentclass As String
    Private currentyear As Integer
    Private currentstudent As String
    ''' <summary>
    ''' Pairs each HTRFields field name with the text shown in lblDescription; CellEnter searches it
    ''' by column header, which the previous and current column of a field share.
    ''' </summary>
    Private Descriptions As New List(Of CodeDescriptions)
    Private currentform As String
    Private ls As New List(Of String)
    ''' <summary>
    ''' True while lstStudent_SelectedIndexChanged rebuilds the grid, so CellValidated does not
    ''' write to HTRs for cells changed or left during the rebuild.
    ''' </summary>
    Private dontupdate As Boolean
    ''' <summary>
    ''' Round whose CFC values were written into the CFC column last: the previous round, replaced
    ''' by the current round when that has rows. CellClick reads the concern from this round.
    ''' </summary>
    Private cfcround As Integer
    Public Structure CodeDescriptions
        Dim Code As String
        Dim Description As String
    End Structure
    ''' <summary>
    ''' Rebuilds the grid for the selected student from the database each time the form is
    ''' activated, so the grid shows what is stored.
    ''' </summary>
    Private Sub frmStaffFTReviews_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated


        If lstStudent.Items.Count > 0 Then lstStudent_SelectedIndexChanged(sender, e)

    End Sub

    Private Sub frmStaffReviews_HandleDestroyed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.HandleDestroyed

    End Sub
    ''' <summary>
    ''' Fills cmbForm with all registration groups, then picks the group by StartFlag. Problems only
    ''' set CloseFlag here; the Shown handler does the closing.
    ''' </summary>
    Private Sub frmStaffReviews_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.ResizeRedraw = True
        ' Mono's ListBox throws when an item is selected while it shows no whole row (in a window
        ' smaller than the form), and then on every refill; the list keeps one row.
        lstStudent.MinimumSize = New Size(0, lstStudent.ItemHeight + 4)

        ' Groups are sorted by the SQLVal expression first and then by name.
        Database.FillListControl(cmbForm, "Select distinct  RegGroup," + Database.SQLVal("reggroup", 0) + " from RegistrationGroup order by " + Database.SQLVal("reggroup", 0) + " , reggroup", Database.dcSchool, 0)
        ' Default message, replaced below when the cause is known.
        Dim WarningString As String = "Unrecognised Problem. Exiting"
        If cmbForm.Items.Count > 0 Then

            ' The registration group whose stffcode is Database.stffcode; appending "" turns a
            ' missing result into an empty string.
            currentform = Database.LookUpInfo("Select RegGroup from RegistrationGroup where stffcode =" & Database.ToSqLTextOLE(Database.stffcode, "String"), 0, 0, dcSchool) & ""
            Select Case StartFlag
                Case "S"
                    If currentform > "" Then


                        ' Display name is forename, middle initial when there are middle names,
                        ' then surname; the student codes go into ls in the same order, so a list
                        ' index maps straight to ls.
                        FillListControlwithStringID(lstStudent, "SELECT studcode, forename &  iif( middlenames is null , ' '  , ' '&  mid(middlenames,1,1) & ' '   ) &  surname AS name " & _
                                                                " FROM students where currentstudent=true AND Registrationgroup= " & ToSqLTextOLE(currentform, "String") & "  order by  surname,forename,middlenames ", Database.dcSchool, 1, ls)
                        Me.Text = "Form Tutor Reviews"

                    Else
                        WarningString = "You don't appear to have a registration group. If this is wrong, please contact IT Support"
                    End If
                    ' Selecting the first student raises lstStudent_SelectedIndexChanged, which
                    ' builds the grid; an empty list shows the warning and marks the form to
                    ' close.
                    If lstStudent.Items.Count > 0 Then
                        lstStudent.SelectedIndex = 0
                    Else
                        MsgBox(WarningString)
                        CloseFlag = True
                    End If
                Case "Y", "A"
                    cmbForm.Visible = True
                    ' Selecting the first group raises cmbForm_SelectedIndexChanged, which fills
                    ' the student list for that group.
                    cmbForm.SelectedIndex = 0
                    Me.Text = "Head of Year Reviews"
                    WarningString = "You don't appear to be a Head of Year or Administrator. If this is wrong, please contact IT Support"

                ' Any other StartFlag shows the message and closes the form.
                Case Else
                    MsgBox("Unrecognised Flag in Table. Correct and Retry")
                    CloseFlag = True
                    Exit Sub
            End Select
        End If

    End Sub


    ''' <summary>
    ''' Rebuilds everything for the selected student: picks the current and previous rounds, makes
    ''' sure HTRs has a row for each of the student's classes in each round, then lays out the grid
    ''' and copies the stored values in.
    ''' </summary>
    Public Sub lstStudent_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstStudent.SelectedIndexChanged
        dontupdate = True
        currentstudent = ls.Item(lstStudent.SelectedIndex)
        lblMessage.Visible = True
        lblMessage.Refresh()

        Select Case StartFlag
            Case "S", "Y", "A"
                Dim f10B As New Font("Verdana", 10, FontStyle.Bold)
                With lstRounds
                    ' Year is the numeric start of the group name: "10B" gives 10 and "7A" gives
                    ' 7. The round queries use Val(currentform), which gives the same numbers, and
                    ' match it as "/10/" inside the Years text of HTRDates and HTRFields.
                    currentyear = Val(Mid(currentform, 1, 2))
                    currentround = Database.LookUpInfo("Select HTRDatesid, ( HTRRound & ': ' & startdate & ' - ' & enddate) as d from HTRDates where  startdate<=#" & Format(frmMenu.calDate.Value, "yyyy-MM-dd") & "# AND Years like '%/" & Val(currentform) & "/%'  order by startdate desc", 0, 0, Database.dcSchool)
                    ' lstRounds lists every started round for the year, newest first, and lr
                    ' receives their ids in that order.
                    Database.FillListControlwithID(lstRounds, "Select HTRDatesid, (HTRRound & ': ' & startdate & ' - ' & enddate) as d from HTRDates where startdate<=#" & Format(frmMenu.calDate.Value, "yyyy-MM-dd") & "#  AND Years like '%/" & Val(currentform) & "/%'  order by startdate DESC", Database.dcSchool, 1, lr)
                    ' Dropping the current round leaves lr with earlier rounds only, newest first,
                    ' so lr(0) is the previous round. AndAlso keeps an empty list from being
                    ' indexed.
                    If lr.Count > 0 AndAlso lr.Item(0) = currentround Then

                        lr.RemoveAt(0)

                    End If
                End With
                ' Shows the round whose start and end dates enclose the calendar date, which can
                ' differ from currentround once the latest round's end date has passed.
                lblReview.Text = "Round " & Database.LookUpInfo("Select (HTRRound & ': ' & startdate & ' - ' & enddate) as d  from HTRDates where  startdate<=#" & Format(frmMenu.calDate.Value, "yyyy-MM-dd") & "# AND  enddate>=#" & Format(frmMenu.calDate.Value, "yyyy-MM-dd") & "# AND Years like '%/" & Val(Mid(currentform, 1, 2)) & "/%'  order by startdate", 0, 0, Database.dcSchool)
                ' Progress runs through fixed steps 1 to 6 here, is then reused as a per-row
                ' counter, and is reset to 0 at the end.
                frmMenu.tsProgress.Maximum = 7
                frmMenu.tsProgress.Value = 1

                ' For each earlier round, inserts one HTRs row for each class the student is
                ' enrolled in (Reps) that has no row for that round yet. The LEFT JOIN with Is
                ' Null picks only the missing classes, so running it again inserts nothing twice;
                ' only current students get rows.
                For Each i As Integer In lr
                    Database.ExecuteQuery("INSERT INTO HTRs ( STUDCODE, CLSSCODE, DatesID ) SELECT Students.STUDCODE, Reps.CLSSCODE, " & i & " AS Expr1 " & _
                                          "FROM (Reps INNER JOIN Students ON Reps.STUDCODE = Students.STUDCODE) LEFT JOIN (SELECT HTRs.CLSSCODE, HTRs.DatesID FROM HTRs WHERE (((HTRs.STUDCODE)='" _
                                          + Replace(currentstudent, "'", "''") + "') AND ((HTRs.DatesID)= " & i & ")))  AS Query3 ON Reps.CLSSCODE = Query3.CLSSCODE WHERE (((Students.currentstudent)=True) AND ((Reps.studcode)='" & _
                                          Replace(currentstudent, "'", "''") & "') AND ((Query3.DatesID) Is Null))", Database.dcSchool, False)
                Next
                frmMenu.tsProgress.Value = 2
                ' Same insert for the current round, so every class the student takes has a row to
                ' edit.
                Database.ExecuteQuery("INSERT INTO HTRs ( STUDCODE, CLSSCODE, DatesID ) SELECT Students.STUDCODE, Reps.CLSSCODE, " & currentround & " AS Expr1 " & _
                                      "FROM (Reps INNER JOIN Students ON Reps.STUDCODE = Students.STUDCODE) LEFT JOIN (SELECT HTRs.CLSSCODE, HTRs.DatesID FROM HTRs WHERE (((HTRs.STUDCODE)='" _
                                      + Replace(currentstudent, "'", "''") + "') AND ((HTRs.DatesID)= " & currentround & ")))  AS Query3 ON Reps.CLSSCODE = Query3.CLSSCODE WHERE (((Students.currentstudent)=True) AND ((Reps.studcode)='" & _
                                      Replace(currentstudent, "'", "''") & "') AND ((Query3.DatesID) Is Null))", Database.dcSchool, False)
                frmMenu.tsProgress.Value = 3

                frmMenu.tsProgress.Value = 4
                With dgvReviews

                    Database.FreezeControl(dgvReviews)
                    ' Columns are rebuilt from HTRFields on every selection.
                    .Columns.Clear()
                    .DefaultCellStyle = stLessons
                    .AlternatingRowsDefaultCellStyle = stLessonsAlternate
                    lstRounds.Visible = lstRounds.Items.Count > 0
                    ' Review fields for this year in display order; if there are none, the grid
                    ' stays without columns.
                    Dim dt As DataTable = GetDatabaseTable("Select * from HTRFields where Years like '%/" & Val(currentform) & "/%' order by displayorder", Database.dcSchool)
                    If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then

                        For Each r As DataRow In dt.Rows
                            ' Previous-round copy of the field. It is named field & "xoldx" so
                            ' CellValidated skips it, and headed with the plain field name so
                            ' CellEnter still shows its description.
                            .Columns.Add(r.Item("fieldname") & "xoldx", r.Item("fieldname"))
                            Dim t As New CodeDescriptions
                            With t
                                .Code = r.Item("fieldname")
                                .Description = r.Item("fieldname") & " = " & r.Item("Description")
                            End With

                            Descriptions.Add(t)
                            With .Columns.Item(r.Item("fieldname") & "xoldx")
                                .Width = r.Item("width")
                                Select Case r.Item("Alignment")
                                    Case "Left"
                                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopLeft
                                    Case "Centre"
                                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopCenter
                                    Case "Right"
                                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopRight
                                End Select
                                .DefaultCellStyle.ForeColor = Color.DarkGray
                                .ReadOnly = True
                                .Frozen = True

                            End With
                        Next

                        frmMenu.tsProgress.Value = 5

                        Dim ldt As New DataTable
                        Dim lnr As New DataTable
                        ' ldt holds the student's previous-round rows, for classes flagged htr
                        ' only, ordered by priority, subject and staff code.
                        If lr.Count > 0 Then
                            ldt = GetDatabaseTable("SELECT     classes.stffcode,classes.subject, Students.Surname, Students.Forename, Students.RegistrationGroup, Students.MiddleNames, HTRs.* " & _
                                            "FROM      ((   Classes INNER JOIN Reps ON Classes.CLSSCODE = Reps.CLSSCODE) INNER JOIN       Students ON Reps.STUDCODE = Students.STUDCODE) " & _
                                            "INNER JOIN HTRs ON Students.STUDCODE = HTRs.STUDCODE AND Reps.CLSSCODE = HTRs.CLSSCODE WHERE   classes.htr=true  and CURRENTSTUDENT=true and  (HTRs.studcode ='" & Replace(currentstudent, "'", "''") & "') " & _
                                            "AND (HTRs.DatesID = " & lr.Item(0) & ") order by classes.priority,Subject,classes.stffcode ", Database.dcSchool)
                        End If
                        ' lnr holds the current-round rows, with the same columns and ordering as
                        ' ldt.
                        If currentround > 0 Then
                            lnr = GetDatabaseTable("SELECT      classes.stffcode,classes.subject,Students.Surname, Students.Forename, Students.RegistrationGroup, Students.MiddleNames, HTRs.* " & _
                                                    "FROM   (    (  Classes INNER JOIN Reps ON Classes.CLSSCODE = Reps.CLSSCODE) INNER JOIN       Students ON Reps.STUDCODE = Students.STUDCODE) " & _
                                                    "INNER JOIN HTRs ON Students.STUDCODE = HTRs.STUDCODE AND Reps.CLSSCODE = HTRs.CLSSCODE WHERE  classes.htr=true and  CURRENTSTUDENT=true and  (HTRs.studcode ='" & Replace(currentstudent, "'", "''") & "') " & _
                                                    "AND (HTRs.DatesID = " & currentround & ") order by classes.priority,subject,classes.stffcode ", Database.dcSchool)
                        End If

                        ' Column order from here is Subject, the CFC button, one editable column
                        ' per field, then the hidden CLSSCODE. So the previous-round columns sit
                        ' left of Subject and all the others sit right of it.
                        .Columns.Add("Subject", "Subject")

                        Dim bc As New DataGridViewButtonColumn
                        With bc
                            .Width = 40
                            .HeaderText = "CFC"
                            .Name = "CFC"
                        End With
                        .Columns.Add(bc)
                        For Each Rw As DataRow In dt.Rows
                            .Columns.Add(Rw.Item("fieldname"), Rw.Item("fieldname"))
                            With .Columns.Item(Rw.Item("fieldname"))
                                .width = Rw.Item("width")
                                ' Type "R" fields are shown but not editable.
                                If Rw.Item("Type") = "R" Then .readonly = True
                                Select Case Rw.Item("Alignment")
                                    Case "Left"
                                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopLeft
                                    Case "Centre"
                                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopCenter
                                    Case "Right"
                                        .DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopRight
                                End Select
                            End With
                        Next
                        With .Columns.Item("Subject")
                            ' IIf gives 210 pixels for years up to 9 (a "7A" group) and 150 from
                            ' year 10.
                            .Width = 150 + IIf(currentyear <= 9, 60, 0)
                            .Frozen = True
                            .ReadOnly = True
                        End With
                        ' The hidden CLSSCODE identifies each row's class when saving and when
                        ' opening concerns.
                        .Columns.Add("CLSSCODE", "CLSSCODE")
                        .Columns.Item("CLSSCODE").Visible = False
                        frmMenu.tsProgress.Value = 6


                        ' Grid rows are created from the previous round when it has any; grid row
                        ' i shows ldt row i.
                        If Not ldt Is Nothing AndAlso ldt.Rows.Count > 0 Then
                            lblPrevious.Visible = True
                            frmMenu.tsProgress.Maximum = ldt.Rows.Count
                            ' Adds that many blank rows in one call.
                            .Rows.Add(ldt.Rows.Count)
                            Dim i As Integer
                            For i = 0 To ldt.Rows.Count - 1
                                frmMenu.tsProgress.Value = i
                                For Each r As DataRow In dt.Rows
                                    .Rows.Item(i).Cells(r.Item("fieldname") & "xoldx").Value = ldt.Rows.Item(i).Item(r.Item("fieldname")) & ""
                                    .Rows.Item(i).Cells(r.Item("fieldname") & "xoldx").style.forecolor = Color.DarkBlue
                                Next

                                .Rows.Item(i).Cells("Subject").Value = ldt.Rows.Item(i).Item("Subject") & " (" & ldt.Rows.Item(i).Item("stffcode") & ")"
                                .Rows.Item(i).Cells("CLSSCODE").Value = ldt.Rows.Item(i).Item("CLSSCODE")
                                cfcround = lr.Item(0)


                                ' A non-empty CFC shows "Y", red when unresolved and orange when
                                ' CFCResolved is true. DBNull is tested first because it cannot be
                                ' read as a Boolean.
                                If ldt.Rows.Item(i).Item("CFC") & "" > "" Then
                                    .Rows.Item(i).Cells("CFC").Value = "Y"
                                    If Not IsDBNull(ldt.Rows.Item(i).Item("CFCResolved")) AndAlso ldt.Rows.Item(i).Item("CFCResolved") Then
                                        .Rows.Item(i).Cells("CFC").Style.BackColor = Color.Orange
                                    Else
                                        .Rows.Item(i).Cells("CFC").Style.BackColor = Color.Red
                                    End If
                                Else
                                    .Rows.Item(i).Cells("CFC").Value = "N"
                                End If
                            Next
                        Else
                            lblPrevious.Visible = False
                            Dim i As Integer
                            ' With no previous round, every column left of Subject (the xoldx
                            ' columns) is hidden.
                            For i = 0 To .Columns.Item("Subject").Index - 1
                                .Columns.Item(i).Visible = False
                            Next
                        End If

                        If Not lnr Is Nothing AndAlso lnr.Rows.Count > 0 Then
                            lblNext.Visible = True
                            frmMenu.tsProgress.Maximum = lnr.Rows.Count
                            ' AndAlso binds tighter than OrElse, so rows are added only when ldt
                            ' is missing or empty; otherwise the current values go into the rows
                            ' made from ldt.
                            If ldt Is Nothing OrElse ldt.Rows.Count = 0 AndAlso lnr.Rows.Count > 0 Then
                                .Rows.Add(lnr.Rows.Count)
                            End If
                            Dim i As Integer
                            ' Row i of lnr fills grid row i. When both rounds hold the same
                            ' classes, this matches the previous-round row for the same class,
                            ' because both queries use the same ORDER BY.
                            For i = 0 To lnr.Rows.Count - 1
                                frmMenu.tsProgress.Value = i
                                For Each r As DataRow In dt.Rows
                                    ' An exception while copying a field is ignored and leaves
                                    ' that cell as it was.
                                    Try
                                        .Rows.Item(i).Cells(r.Item("fieldname")).Value = lnr.Rows.Item(i).Item(r.Item("fieldname")) & ""
                                        .Rows.Item(i).Cells(r.Item("fieldname")).style.forecolor = Color.Black
                                    Catch ex As Exception

                                    End Try
                                Next

                                ' Subject and CLSSCODE come from lnr only when the rows were
                                ' created from it; otherwise they were already set from ldt.
                                If ldt Is Nothing OrElse ldt.Rows.Count = 0 AndAlso lnr.Rows.Count > 0 Then

                                    .Rows.Item(i).Cells("Subject").Value = lnr.Rows.Item(i).Item("Subject") & " (" & lnr.Rows.Item(i).Item("stffcode") & ")"
                                    .Rows.Item(i).Cells("CLSSCODE").Value = lnr.Rows.Item(i).Item("clsscode")

                                End If
                                If (Not ldt Is Nothing) AndAlso ldt.Rows.Count <> 0 Then
                                    If ldt.Rows.Item(i).Item("CFC") & "" > "" Then
                                    End If
                                End If
                                ' Overwrites the previous round's CFC marker, so the column shows
                                ' the current round's concern when one exists.
                                If lnr.Rows.Item(i).Item("CFC") & "" > "" Then
                                    .Rows.Item(i).Cells("CFC").Value = "Y"
                                    If Not IsDBNull(lnr.Rows.Item(i).Item("CFCResolved")) AndAlso lnr.Rows.Item(i).Item("CFCResolved") Then
                                        .Rows.Item(i).Cells("CFC").Style.BackColor = Color.Orange
                                    Else
                                        .Rows.Item(i).Cells("CFC").Style.BackColor = Color.Red
                                    End If
                                Else
                                    .Rows.Item(i).Cells("CFC").Value = "N"
                                End If
                                cfcround = currentround
                            Next
                            ' Puts the cursor in the first editable field. This raises CellEnter,
                            ' which loads that field's list, while dontupdate still blocks saving.
                            If .Rows.Count > 0 And dt.Rows.Count > 0 Then .CurrentCell = .Rows.Item(0).Cells(dt.Rows.Item(0).Item("fieldname"))
                        Else
                            lblNext.Visible = False
                            Dim i As Integer
                            ' With no current-round rows, everything right of Subject is hidden.
                            For i = .Columns.Item("Subject").Index + 1 To .Columns.Count - 1
                                .Columns.Item(i).Visible = False
                            Next
                        End If

                        If Not (lnr Is Nothing And ldt Is Nothing) And dgvReviews.Rows.Count > 0 Then
                            ' Moves lblNext to the left edge of the first column after Subject in
                            ' row 0, so the heading sits above the current-round columns.
                            lblNext.Location = New Point(dgvReviews.GetCellDisplayRectangle(.Columns.Item("Subject").Index + 1, 0, False).Left, lblNext.Location.Y)

                            For Each dgr As DataGridViewRow In .Rows
                                dgr.Cells("Subject").Style.Font = f10B
                            Next

                        End If

                        frmMenu.tsProgress.Value = 0
                    End If
                    ' Reapplies the lock state to the newly built columns.
                    chkLock_CheckedChanged(sender, e)
                    Database.UnFreezeControl(dgvReviews)
                End With
        End Select
        ' From here on, CellValidated saves edits.
        dontupdate = False
        lblMessage.Visible = False
    End Sub

    ''' <summary>
    ''' Opens a read-only view of the concern for a CFC cell marked "Y". The HTRs row is read for
    ''' cfcround and for the class in the row's hidden CLSSCODE.
    ''' </summary>
    Private Sub dgvReviews_CellClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvReviews.CellClick
        If e.ColumnIndex >= 0 AndAlso dgvReviews.Columns.Item(e.ColumnIndex).Name = "CFC" And dgvReviews.CurrentCell.Value & "" = "Y" Then
            Dim classcode As String = dgvReviews.CurrentRow.Cells("clsscode").Value & ""
            Dim dt As DataTable = GetDatabaseTable("Select * from HTRs where datesID = " & cfcround & " AND Clsscode = '" & Replace(classcode, "'", "''") & "' AND STUDCODE ='" & Replace(currentstudent, "'", "''") & "'", Database.dcSchool)
            If dt.Rows.Count > 0 Then

                Dim dlgD As New dlgCFC

                With dlgD
                    .txtStrategies.ReadOnly = True
                    .txtConcern.ReadOnly = True
                    .chkResolved.Enabled = False


                    .Text = "Cause for Concern: " & dgvReviews.CurrentRow.Cells("Subject").Value
                    .txtConcern.Text = dt.Rows(0)("CFC") & ""
                    .txtStrategies.Text = dt.Rows(0)("Strategy") & ""
                    ' The strategies label gets the date in d MMM yy form only when StrategyDate
                    ' holds a date.
                    If Not IsDBNull(dt.Rows(0)("StrategyDate")) AndAlso IsDate(dt.Rows(0)("StrategyDate")) Then .lblStrategies.Text = "Strategies Used (as of " & Format(dt.Rows(0)("StrategyDate"), "d MMM yy") & ")"

                    .chkResolved.Checked = Not IsDBNull(dt.Rows(0)("CFCResolved")) AndAlso dt.Rows(0)("CFCResolved")

                    ' OK is enabled only when the concern or strategies text has non-blank
                    ' content.
                    .OK_Button.Enabled = Trim(.txtConcern.Text & .txtStrategies.Text & "") > ""

                    If .ShowDialog = Windows.Forms.DialogResult.OK Then


                    End If
                End With

            End If

        End If
    End Sub

    Private Sub dgvReviews_CellContentClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvReviews.CellContentClick

    End Sub

    ''' <summary>
    ''' When a field column is entered, shows its description and loads its allowed values into
    ''' currentlist. SingleCharacters stays True only while each slash-separated code is at most one
    ''' character. "/a/B/" walks through "a/B/", "B/" and "" and stays True; "/AB/C/" reaches
    ''' "AB/C/", where the slash is at position 3, so it becomes False.
    ''' </summary>
    Private Sub dgvReviews_CellEnter(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvReviews.CellEnter
        Dim a As String
        For Each d As CodeDescriptions In Descriptions
            If d.Code = dgvReviews.Columns.Item(e.ColumnIndex).HeaderText Then
                lblDescription.Text = d.Description
                currentlist = Database.LookUpInfo("Select Listvalues from HTRFields where fieldname='" & Replace(dgvReviews.Columns.Item(e.ColumnIndex).HeaderText, "'", "''") & "'", 0, 0, Database.dcSchool) & ""
                a = currentlist
                SingleCharacters = True
                While a > ""
                    If InStr(a, "/") <= 2 Then a = Mid(a, InStr(a, "/") + 1) Else SingleCharacters = False : a = ""
                End While
            End If
        Next
    End Sub

    ''' <summary>
    ''' Saves an edited cell straight to the current round's HTRs row. Field columns with a list
    ''' accept only a listed code (case-insensitive) or an empty value; anything else is replaced by
    ''' the stored value.
    ''' </summary>
    Private Sub dgvReviews_CellValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvReviews.CellValidated
        If dontupdate Then Exit Sub
        If dgvReviews.Columns.Item(e.ColumnIndex).Name = "CFC" Then Exit Sub

        Dim f As String
        Dim c As String
        Select Case StartFlag
            Case "S", "Y", "A"
                ' The column name is the HTRs field name, and CLSSCODE picks the class row.
                f = dgvReviews.Columns.Item(e.ColumnIndex).Name
                c = dgvReviews.Rows.Item(e.RowIndex).Cells("CLSSCODE").Value
                If dgvReviews(e.ColumnIndex, e.RowIndex).ReadOnly Then Exit Sub

                ' Previous-round columns are never saved.
                If Not f.EndsWith("xoldx") Then
                    If currentlist > "" Then
                        ' The match is on the whole code between slashes. With "/a/B/", "b" is
                        ' accepted and "c" is not; an empty cell is accepted and saved as an empty
                        ' string.
                        If StrConv(currentlist, vbUpperCase).Contains("/" & StrConv(dgvReviews.CurrentCell.Value & "", vbUpperCase) & "/") OrElse (dgvReviews.CurrentCell.Value & "" = "") Then
                            If dgvReviews.CurrentCell.Value > "" Then
                                ' Replaces the typed value with its spelling in the list. IndexOf
                                ' is 0-based and points at the slash, so +2 is the 1-based start
                                ' of the code. For example, with list "/a/B/" and "A" typed,
                                ' IndexOf("/A/") is 0 and Mid(list, 2, 1) gives "a". As many
                                ' characters as were typed are kept: "ab" in "/AB/C/" gives "AB".
                                dgvReviews.CurrentCell.Value = Mid(currentlist, StrConv(currentlist, vbUpperCase).IndexOf("/" & StrConv(dgvReviews.CurrentCell.Value & "", vbUpperCase) & "/") + 2, Len(dgvReviews.CurrentCell.Value & ""))
                            End If
                            Database.ExecuteQuery("Update HTRs set [" & f & "] = '" & Replace(dgvReviews.CurrentCell.Value & "", "'", "''") & "' where datesID = " & currentround & " AND Clsscode = '" & Replace(c, "'", "''") & "' AND STUDCODE ='" & Replace(currentstudent, "'", "''") & "'", Database.dcSchool, False)
                        Else
                            ' Rejected input is replaced by the value stored for this round.
                            dgvReviews.CurrentCell.Value = LookUpInfo("select [" & f & "] FROM HTRS where datesID = " & currentround & " AND Clsscode = '" & Replace(c, "'", "''") & "' AND STUDCODE ='" & Replace(currentstudent, "'", "''") & "'", 0, 0, Database.dcSchool)

                        End If
                    Else
                        ' Fields without a list accept any text.
                        Database.ExecuteQuery("Update HTRs set [" & f & "] = '" & Replace(dgvReviews.CurrentCell.Value & "", "'", "''") & "' where datesID = " & currentround & " AND Clsscode = '" & Replace(c, "'", "''") & "' AND STUDCODE ='" & Replace(currentstudent, "'", "''") & "'", Database.dcSchool, False)
                    End If

                End If
        End Select
    End Sub
    ''' <summary>
    ''' Fills lstStudent with the students of group F, surname first in upper case, with their ids
    ''' going into sl; the list is hidden while it fills. An empty group returns False without
    ''' filling.
    ''' </summary>
    Private Function FillFormGroup(ByVal F As String)
        lstStudent.Visible = False
        If F = "" Then Return False
        Database.FillListControlwithID(lstStudent, "Select studentsid,ucase(surname) + ', ' + forename from students where registrationgroup='" & Replace(F, "'", "''") & "' order by surname", Database.dcSchool, 1, sl)
        lstStudent.Visible = True
        Return True
    End Function


    ''' <summary>
    ''' Close requests made during Load are carried out here, once the form is shown.
    ''' </summary>
    Private Sub frmStaffReviews_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        If CloseFlag Then
            Me.Close()
            Exit Sub
        End If

    End Sub

    Private Sub SplitContainer1_Panel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles SplitContainer1.Panel1.Paint

    End Sub

    Private Sub Label3_Click(sender As System.Object, e As System.EventArgs) Handles Label3.Click

    End Sub

    Private Sub chkLock_CheckStateChanged(sender As System.Object, e As System.EventArgs) Handles chkLock.CheckStateChanged

    End Sub

    ''' <summary>
    ''' Delete clears an editable cell other than Subject; the empty value is then saved by
    ''' CellValidated like any other edit.
    ''' </summary>
    Private Sub dgvReviews_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles dgvReviews.KeyDown
        If dgvReviews.CurrentCell Is Nothing Then Exit Sub
        If e.KeyCode = Keys.Delete And dgvReviews.Columns.Item(dgvReviews.CurrentCell.ColumnIndex).Name <> "Subject" Then
            If dgvReviews.CurrentCell.ReadOnly Then Exit Sub
            dgvReviews.CurrentCell.Value = ""
        End If
    End Sub

    ''' <summary>
    ''' A new group chosen in cmbForm reloads the student list and codes. Selecting the first
    ''' student rebuilds the grid, and an empty group hides both the list and the grid.
    ''' </summary>
    Private Sub cmbForm_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cmbForm.SelectedIndexChanged
        currentform = cmbForm.Items(cmbForm.SelectedIndex)

        Database.FillListControlwithStringID(lstStudent, "SELECT studcode, forename & iif( middlenames is null , ' '  , ' '& mid(middlenames,1,1)   & ' '  )& surname AS name " & _
                                                            " FROM students where CURRENTSTUDENT=true AND Registrationgroup= " & ToSqLTextOLE(currentform, "String") & "  order by  surname,forename,middlenames ", Database.dcSchool, 1, ls)
        If lstStudent.Items.Count > 0 Then
            lstStudent.SelectedIndex = 0
            lstStudent.Visible = True
            dgvReviews.Visible = True
        Else
            lstStudent.Visible = False
            dgvReviews.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Columns up to and including CFC are always read-only. Every column after CFC, and the grid
    ''' itself, follows chkLock, so a checked box locks all entry.
    ''' </summary>
    Private Sub chkLock_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkLock.CheckedChanged
        Dim afterFormTutor As Boolean = False

        dgvReviews.ReadOnly = chkLock.Checked
        For Each dc As DataGridViewColumn In dgvReviews.Columns
            If afterFormTutor Then

                dc.ReadOnly = chkLock.Checked
            Else
                dc.ReadOnly = True
            End If
            If dc.Name = "CFC" Then afterFormTutor = True
        Next



    End Sub

End Class
