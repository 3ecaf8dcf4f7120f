' Builds the timetabling summary grids and writes edits made in the staff grid back to the
' database. ClassSummary rebuilds the class grid through CreateClassSummaryGrid. For each option
' split it reads the timetabled lessons from newtt, counts doubles and singles, and rates how
' evenly the lessons are spread over the cycle. CreateSummaryGrid builds the staff grid and wires
' ChangeValues and UpdateValues to it: the first unlocks only responsibility and FTE cells for
' editing, and the second saves the edited value and refreshes the row. UpdateSummaryOneRow
' refreshes staff rows whose codes were queued in updatestaff and then empties that queue.
Imports System.Math
Imports EvbeTo.Database

Partial Public Class frmTimetablingSummary
    Inherits SAForm


    ''' <summary>
    ''' Rebuilds the class grid one row per option split, filtered by the green, amber and red check
    ''' boxes, and sorted with the worst spread first.
    ''' </summary>
    Private Sub ClassSummary()
        CreateClassSummaryGrid()
        ' Column 0 (optionsplitID) is the key used by every later lookup; stffcode fills the Staff
        ' column.
        Dim optionsplitids As DataTable = GetDatabaseTable("Select distinct optionsplitID,blocks.byear,options.subject,options.item,blocks.description , optionsplit.stffcode from (optionsplit inner join options on optionsplit.optionsid=options.optionsid) inner join blocks on options.blockid=blocks.blocksid order by blocks.byear,blocks.description, options.subject,options.item", dcSchool)
        Dim allocations As DataTable
        Dim row As DataRow
        Dim rowid As Integer
        dgvClassSummary.Columns.Clear()
        dgvClassSummary.Columns.Add("Class", "Class")
        dgvClassSummary.Columns.Add("Staff", "Staff")
        dgvClassSummary.Columns.Add("Allocated", "Allocated")
        dgvClassSummary.Columns.Add("Spread", "Spread")
        dgvClassSummary.Columns.Add("Lessons", "Lessons")
        Dim allocated As Integer = 0
        Dim REALSESSIONCOUNT As Integer
        Dim SESSIONCOUNT As Integer = 0
        Dim MEANSPACING As Single = 0
        Dim SDSPACING As Single = 0
        Dim ClassCount As Integer = 0
        pbrClassSummary.Value = 0
        pbrClassSummary.Maximum = optionsplitids.Rows.Count
        For Each row In optionsplitids.Rows
            ClassCount += 1
            pbrClassSummary.Value = ClassCount
            ' With chkOption ticked, lessons are matched by the parent option id instead of the
            ' split id, so all splits of one option are measured together.
            rowid = IIf(Not chkOption.Checked, row(0), LookUpInfo("Select optionsid from optionsplit where optionsplitid=" & row(0), 0, 0, dcSchool))
            ' Ordering by day then period is needed because the loop below only compares each
            ' lesson with the one before it.
            allocations = GetDatabaseTable("Select * from newtt where " & IIf(chkOption.Checked, "oid", "osid") & "=" & rowid & " " & IIf(chkOption.Checked, " and osid > 0 ", "") & " order by day,period", dcSchool)
            REALSESSIONCOUNT = 0
            SESSIONCOUNT = 0
            MEANSPACING = 0
            SDSPACING = 0
            If allocations.Rows.Count > 0 Then
                Dim SPACING As New List(Of Integer)
                Dim lastday As Integer = 0
                Dim lastperiod As Integer = 0
                Dim prevperiod As Integer = 0 ' the day's previous lesson; -10 once it is part of a double
                Dim newrow As DataRow
                For Each newrow In allocations.Rows
                    ' A lastday of 0 marks the first lesson, so this relies on day numbers being
                    ' above zero.
                    If lastday = 0 Then
                        lastday = newrow("day")
                        lastperiod = newrow("period")
                        prevperiod = lastperiod
                        SESSIONCOUNT += 1 'new session so increase count
                    ElseIf newrow("day") = lastday Then
                        ' Periods 3 and 4 on one day form one double: the single counted for
                        ' period 3 is removed and one double is added. Setting prevperiod to -10
                        ' stops a third adjacent lesson joining the same double.
                        If Abs(prevperiod - newrow("period")) = 1 Then
                            REALSESSIONCOUNT += 1
                            SESSIONCOUNT -= 1 'previous period merged with this one so decrease count as it is part of the last session
                            prevperiod = -10
                        ElseIf Abs(prevperiod - newrow("period")) = 2 And LookUpInfo("Select breakperiod from days inner join lessons on days.LessonPatternID= lessons.patternid where days.dayid = " & lastday & " AND lesson = " & prevperiod + 1, 0, 0, dcSchool) = True Then
                            'if its spread over break then assume its because a break has been missed
                            REALSESSIONCOUNT += 1
                            SESSIONCOUNT -= 1
                            prevperiod = -10
                        Else
                            ' Same day but not adjacent, so this lesson becomes the new comparison
                            ' point for later lessons that day.
                            SESSIONCOUNT += 1 'different session as it is not adjoining
                            prevperiod = newrow("period")
                        End If
                    Else
                        SESSIONCOUNT += 1 'Different day so new session
                        'Spacing should be linked to the slot no to include break
                        SPACING.Add((newrow("day") * 11 + newrow("period")) - (lastday * 11) - lastperiod - (10 * ((newrow("day") > 5 And lastday < 6) Or (newrow("day") < 6 And lastday > 5))))
                        ' lastperiod changes only on a new day, so spacing is always measured from
                        ' a day's first lesson.
                        lastperiod = newrow("period")
                        prevperiod = lastperiod
                        'in year 2015/16 break is scheduled to be at the end of day 5 and the start of day six so if this is the difference in days put in a break thus 1turns to to
                        lastday = newrow("day")
                    End If
                Next
                If SPACING.Count >= 1 Then
                    ' Wrap-around gap from the last day back to the first lesson of the cycle,
                    ' using 110 slots plus the 10-slot break. First lesson day 1 period 2 and last
                    ' day 9 period 3 gives 0+2+(110-99-3)+10 = 20.
                    SPACING.Add(((allocations.Rows(0)("day") - 1) * 11) + allocations.Rows(0)("period") + (110 - (lastday * 11) - lastperiod) + 10)
                End If

                ' There are two or more gaps only when lessons fall on at least two days. The
                ' spread is the population standard deviation of the gaps, rounded to a whole
                ' number. Gaps of 20 and 24 give a mean of 22 and sqrt(488-484) = 2.
                If SPACING.Count > 1 Then
                    For x = 0 To SPACING.Count - 1
                        MEANSPACING += SPACING(x)
                        SDSPACING += SPACING(x) ^ 2
                    Next
                    MEANSPACING /= SPACING.Count
                    SDSPACING = Math.Round(Math.Sqrt(SDSPACING / SPACING.Count - MEANSPACING ^ 2), 0)
                Else
                    SDSPACING = 0.0
                End If


            End If
            ' Classes in year 99 are left out of the grid.
            If LookUpInfo("Select blocks.byear from ((optionsplit inner join options on optionsplit.optionsid=options.optionsid) inner join blocks on options.blockid=blocks.blocksid) inner join subjects on options.subject=subjects.subject where optionsplit.optionsplitid =" & row(0), 0, 0, dcSchool) = 99 Then Continue For
            ' The same bands as the cell colouring below: up to 16 is green, up to 20 is amber,
            ' above 20 is red. A class with no lessons has a spread of 0 and so counts as green.
            Select Case SDSPACING
                Case <= 16.0
                    If Not chkGreen.Checked Then Continue For
                Case <= 20
                    If Not chkAmber.Checked Then Continue For
                Case Else
                    If Not chkRed.Checked Then Continue For
            End Select

            dgvClassSummary.Rows.Add()
            With dgvClassSummary.Rows(dgvClassSummary.Rows.Count - 1)
                .Cells("Class").Value = LookUpInfo("Select 'Y' &(blocks.byear) & ' ' & blocks.description & '[' & (options.Item) &']: ' & subjects.code from ((optionsplit inner join options on optionsplit.optionsid=options.optionsid) inner join blocks on options.blockid=blocks.blocksid) inner join subjects on options.subject=subjects.subject where optionsplit.optionsplitid =" & row(0), 0, 0, dcSchool)
                .Cells("Staff").Value = row("stffcode")
                .Cells("Allocated").Value = LookUpInfo("Select optionsplit.lessons from ((optionsplit inner join options on optionsplit.optionsid=options.optionsid) inner join blocks on options.blockid=blocks.blocksid) inner join subjects on options.subject=subjects.subject where optionsplit.optionsplitid =" & row(0), 0, 0, dcSchool)
                ' Every lesson adds either a single or a double, so all four values are zero only
                ' when the class has no timetabled lessons. Those rows show just the class, staff
                ' and allocation.
                If Not (SDSPACING = 0.0 And SESSIONCOUNT = 0 And MEANSPACING = 0.0 And REALSESSIONCOUNT = 0) Then
                    .Cells("Spread").Value = SDSPACING
                    Select Case SDSPACING
                        Case <= 16.0
                            .Cells("Spread").Style.BackColor = Color.Green
                        Case <= 20
                            .Cells("Spread").Style.BackColor = Color.Orange
                        Case Else
                            .Cells("Spread").Style.BackColor = Color.Red
                    End Select
                    ' For example, two doubles and one single show as "2D 1S".
                    .Cells("Lessons").Value = IIf(REALSESSIONCOUNT > 0, REALSESSIONCOUNT & "D ", "") & IIf(SESSIONCOUNT > 0, SESSIONCOUNT & "S", "")
                End If
                allocated += .Cells("Allocated").Value
            End With

        Next
        pbrClassSummary.Value = 0
        dgvClassSummary.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
        ' Sorted by the Spread column, descending.
        dgvClassSummary.Sort(dgvClassSummary.Columns("Spread"), System.ComponentModel.ListSortDirection.Descending)
        dgvClassSummary.Visible = True
    End Sub

    ''' <summary>
    ''' updatestaff must be filled before this is called. It is cleared afterwards so each queued
    ''' staff code is refreshed only once, in every grid row whose first cell matches it.
    ''' </summary>
    Public Sub UpdateSummaryOneRow()
        If updatestaff.Count > 0 Then
            For Each stffcode In updatestaff
                For Each row As DataGridViewRow In dgvStaffSummary.Rows
                    If row.Cells(0).Value = stffcode Then
                        UpdateCurrentSummaryRow(row.Index)
                    End If
                Next
            Next
            updatestaff.Clear()
        End If
    End Sub

    Private Sub frmTimetablingSummary_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        tbProblems.Hide()
        tbMeetings.Hide()

        FillListControl(Me.lstStaff, "Select stffcode & ': ' & forename & ' ' &  ucase(surname) from staff where teaching=true order by surname,forename", dcSchool, 0)
        ' Rooms whose SQLVal of roomcode is above zero sort first ('A' before 'B'), then by that
        ' value, then by the code text.
        FillListControl(Me.lstRooms, "Select  roomcode  & ': '  & roomdescription from Rooms order by  " & SQLIF(SQLVal("Roomcode", 0) & " > 0 ", "'A'", "'B'") & ", " & SQLVal("roomcode", 0) & ",roomcode", dcSchool, 0)
    End Sub

    ''' <summary>
    ''' Replaces any existing staff grid. The new grid is read-only until ChangeValues unlocks a
    ''' cell, and it stays hidden until it is shown elsewhere.
    ''' </summary>
    Private Sub CreateSummaryGrid()
        If ReferenceEquals(dgvStaffSummary, Nothing) = False Then
            dgvStaffSummary.Dispose()
        End If
        dgvStaffSummary = New Windows.Forms.DataGridView
        With dgvStaffSummary
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .AllowUserToResizeColumns = False
            .AllowUserToResizeRows = False
            .AutoSizeColumnsMode = Windows.Forms.DataGridViewAutoSizeColumnsMode.None
            .ColumnHeadersHeightSizeMode = Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
            .Dock = DockStyle.Fill
            .Location = New System.Drawing.Point(3, 3)
            .Name = "dgvStaffSummary"
            .RowHeadersVisible = False
            .RowTemplate.Height = 24
            .Size = New System.Drawing.Size(965, 604)
            .TabIndex = 0
            .EditMode = Windows.Forms.DataGridViewEditMode.EditProgrammatically
            .Visible = False
            .Parent = Me.tbStaffSummary
        End With
        ' CellEnter decides whether the entered cell may be typed into; CellValidated then stores
        ' what was typed.
        AddHandler dgvStaffSummary.CellEnter, AddressOf ChangeValues

        AddHandler dgvStaffSummary.CellValidated, AddressOf UpdateValues

    End Sub

    ''' <summary>
    ''' Replaces any existing class grid. ClassSummary makes it visible once it is filled.
    ''' </summary>
    Private Sub CreateClassSummaryGrid()
        If ReferenceEquals(dgvClassSummary, Nothing) = False Then
            dgvClassSummary.Dispose()
        End If
        dgvClassSummary = New Windows.Forms.DataGridView
        With dgvClassSummary
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .AllowUserToResizeColumns = False
            .AllowUserToResizeRows = False
            .AutoSizeColumnsMode = Windows.Forms.DataGridViewAutoSizeColumnsMode.None
            .ColumnHeadersHeightSizeMode = Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
            .Parent = Me.tbClassSummary
            .Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
            .Top = 0
            .Left = 0
            .Width = .Parent.Width
            ' Fits the grid above the progress bar; the anchors keep it resizing with the tab
            ' page.
            .Height = Me.pbrClassSummary.Top - 3 - Me.pbrClassSummary.Height
            .Location = New System.Drawing.Point(3, 3)
            .Name = "dgvStaffSummary"
            .RowHeadersVisible = False
            .RowTemplate.Height = 24
            .TabIndex = 0
            .EditMode = Windows.Forms.DataGridViewEditMode.EditProgrammatically
            .Visible = False

        End With

    End Sub

    ''' <summary>
    ''' Only columns strictly between "Dif" and "Sub0", plus FTE, can be edited. Nothing changes
    ''' until the grid has a Sub0 column.
    ''' </summary>
    Private Sub ChangeValues(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        If dgvStaffSummary.Columns.Contains("Sub0") Then
            If (e.ColumnIndex < dgvStaffSummary.Columns("Sub0").Index And e.ColumnIndex > dgvStaffSummary.Columns("Dif").Index) Or dgvStaffSummary.Columns(e.ColumnIndex).Name = "FTE" Then
                dgvStaffSummary.EditMode = Windows.Forms.DataGridViewEditMode.EditOnKeystrokeOrF2
            Else
                dgvStaffSummary.EditMode = Windows.Forms.DataGridViewEditMode.EditProgrammatically
            End If
        End If
    End Sub

    Private Sub ChangeClassValues(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        If (e.ColumnIndex < dgvStaffSummary.Columns("Sub0").Index And e.ColumnIndex > dgvStaffSummary.Columns("Dif").Index) Or dgvStaffSummary.Columns(e.ColumnIndex).Name = "FTE" Then
            dgvClassSummary.EditMode = Windows.Forms.DataGridViewEditMode.EditOnKeystrokeOrF2
        Else
            dgvStaffSummary.EditMode = Windows.Forms.DataGridViewEditMode.EditProgrammatically
        End If

    End Sub

    Private Sub UpdateValues(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        If e.ColumnIndex < dgvStaffSummary.Columns("Sub0").Index And e.ColumnIndex > dgvStaffSummary.Columns("Dif").Index Then
            ' Each column between "Dif" and "Sub0" is named with a responsibility code, which is
            ' used here to find its id.
            Dim responsibilityid As Integer = LookUpInfo("Select responsibilityid from responsibility where code =" & ToSqLTextOLE(dgvStaffSummary.Columns(e.ColumnIndex).Name, "String"), 0, 0, dcSchool)
            If responsibilityid > 0 Then
                If IsNumeric(dgvStaffSummary.CurrentCell.Value) Then
                    ' An entry of 0 blanks the cell and removes the staff member's record for this
                    ' responsibility.
                    If dgvStaffSummary.CurrentCell.Value = 0 Then
                        dgvStaffSummary.CurrentCell.Value = ""
                        ExecuteQuery("Delete * from responsibilities where responsibilityid=" & responsibilityid & " and stffcode = " & ToSqLTextOLE(dgvStaffSummary.Rows(e.RowIndex).Cells(0).Value, "String"), dcSchool, False)
                    ElseIf FindRecords("Select * from responsibilities where responsibilityid=" & responsibilityid & " and stffcode = " & ToSqLTextOLE(dgvStaffSummary.Rows(e.RowIndex).Cells(0).Value, "String"), dcSchool) > 0 Then
                        ExecuteQuery("Update responsibilities set periods = " & Val(dgvStaffSummary.CurrentCell.Value) & " where responsibilityid=" & responsibilityid & " and stffcode = " & ToSqLTextOLE(dgvStaffSummary.Rows(e.RowIndex).Cells(0).Value, "String"), dcSchool, False)
                    Else
                        ExecuteQuery("Insert into  responsibilities  (periods,responsibilityid,stffcode) VALUES (" & Val(dgvStaffSummary.CurrentCell.Value) & " ," & responsibilityid & " , " & ToSqLTextOLE(dgvStaffSummary.Rows(e.RowIndex).Cells(0).Value, "String") & ")", dcSchool, False)
                    End If
                Else
                    ' Any non-numeric entry also blanks the cell and deletes the record.
                    dgvStaffSummary.CurrentCell.Value = ""
                    ExecuteQuery("Delete from responsibilities where responsibilityid=" & responsibilityid & " and stffcode = " & ToSqLTextOLE(dgvStaffSummary.Rows(e.RowIndex).Cells(0).Value, "String"), dcSchool, False)
                End If
            End If
        End If
        If dgvStaffSummary.Columns(e.ColumnIndex).Name = "FTE" Then
            ' Val turns non-numeric text into 0, so the database gets 0 and the cell below is set
            ' to match.
            ExecuteQuery("Update staff set FTE = " & Val(dgvStaffSummary.CurrentCell.Value) & " where  stffcode = " & ToSqLTextOLE(dgvStaffSummary.Rows(e.RowIndex).Cells(0).Value, "String"), dcSchool, False)
            If Not IsNumeric(dgvStaffSummary.CurrentCell.Value) Then
                dgvStaffSummary.CurrentCell.Value = 0
            End If
        End If
        ' Runs on every validated cell, edited or not, so the row's figures always reflect what
        ' was just saved.
        UpdateCurrentSummaryRow(e.RowIndex)
    End Sub

End Class
