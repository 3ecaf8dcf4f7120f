' Builds and refreshes a staff workload grid, and handles three events on the timetable views.
' FillSummarySheet lays out fixed columns, one column per responsibility code and growing "Sub"
' columns, then fills one row per teaching staff member from their responsibility periods and
' per-subject lesson sums. UpdateCurrentSummaryRow recomputes one existing row with the same
' queries and relies on the columns FillSummarySheet created. Changing either checkbox redraws the
' current tab's timetable and rebuilds the whole summary. Clicking a staff timetable cell
' highlights every cell sharing its trailing bracketed text.
Partial Public Class frmTimetablingSummary
    Inherits SAForm

    ''' <summary>
    ''' Recomputes the grid row at index e from the database, keyed on the staff code in its first
    ''' cell; the responsibility-code and Sub columns must already exist from FillSummarySheet.
    ''' </summary>
    Private Sub UpdateCurrentSummaryRow(ByVal e As Integer)
        Dim s, s2 As DataTable
        Dim sRow As DataGridViewRow
        Dim intTotalLessons, intTotalResp As Integer
        Dim iRows, iResp As Integer
        sRow = Me.dgvStaffSummary.Rows(e)
        ' If no staff row matches the code, the loop below never runs and the grid row keeps its
        ' old values; each pass writes from the first returned row.
        s = GetDatabaseTable("Select distinct stffcode,surname,forename, fTE from staff where stffcode = " _
                             & ToSqLTextOLE(sRow.Cells.Item(0).Value, "String") & " order by surname,forename", dcSchool)
        For iRows = 0 To s.Rows.Count - 1
            intTotalResp = 0
            intTotalLessons = 0

            ' Alternating shade by row index parity: even rows light grey (230), odd rows darker
            ' (210), matching FillSummarySheet so a refreshed row keeps its stripe.
            sRow.DefaultCellStyle.BackColor = IIf(e Mod 2 = 0, Color.FromArgb(230, 230, 230), Color.FromArgb(210, 210, 210))
            sRow.Cells.Item("STFFCODE").Value = s.Rows(0).Item("STFFCODE")
            sRow.Cells.Item("forename").Value = s.Rows(0).Item("forename")
            sRow.Cells.Item("surname").Value = StrConv(s.Rows(0).Item("surname"), VbStrConv.Uppercase)
            ' Appending "" before Val turns a DBNull FTE into an empty string, which Val reads as
            ' 0.
            sRow.Cells.Item("FTE").Value = Val(s.Rows(0).Item("FTE") & "")
            ' Required periods are FTE times StaffFTE, rounded to one decimal; for example FTE 0.8
            ' with StaffFTE 25 gives 20.
            sRow.Cells.Item("req").Value = Math.Round(Val(s.Rows(0).Item("FTE") & "") * StaffFTE, 1)
            iResp = 0
            ' Each responsibility's Code names a grid column, so its periods land in that column
            ' and are marked yellow.
            s2 = GetDatabaseTable("Select responsibility.code,responsibility.timetabled,responsibilities.* from responsibilities inner join responsibility on responsibilities.responsibilityid=responsibility.responsibilityid where stffcode=" _
                                 & ToSqLTextOLE(s.Rows(0).Item("stffCode"), "String"), dcSchool)
            If Not s2 Is Nothing Then
                If s2.Rows.Count > 0 Then
                    For iResp = 0 To s2.Rows.Count - 1
                        sRow.Cells.Item(s2.Rows(iResp).Item("code")).Value = s2.Rows(iResp).Item("periods")
                        sRow.Cells.Item(s2.Rows(iResp).Item("code")).Style.backcolor = Color.Yellow
                        sRow.Cells.Item(s2.Rows(iResp).Item("code")).Style.alignment = ContentAlignment.MiddleCenter
                        ' Only responsibilities whose timetabled flag is null or False add to the
                        ' Resp total; timetabled ones are shown in their column but not counted.
                        If IsDBNull(s2.Rows(iResp).Item("timetabled")) _
                        OrElse s2.Rows(iResp).Item("timetabled") = False Then
                            intTotalResp += s2.Rows(iResp).Item("periods")
                        End If
                    Next
                End If
            End If
            ' A zero total shows as a blank cell rather than 0.
            If intTotalResp = 0 Then
                sRow.Cells.Item("Resp").Value = ""
            Else
                sRow.Cells.Item("Resp").Value = intTotalResp
            End If
            ' Sums lessons per subject for this staff member, leaving out blocks whose byear is
            ' 99, largest sum first, so Sub0 always holds the subject with the most lessons.
            s2 = GetDatabaseTable("SELECT     Options.Subject,subjects.code,subjects.backcolour, SUM(OptionSplit.Lessons) AS Lessons " _
                                 & "FROM        ( (OptionSplit INNER JOIN Options ON OptionSplit.OptionsID = Options.OptionsID) " _
                                 & "INNER JOIN Blocks ON Options.BlockID = Blocks.BlocksID) " _
                                 & "inner join subjects on options.subject = subjects.subject " _
                                 & "WHERE     (OptionSplit.STFFCODE =" _
                                 & ToSqLTextOLE(s.Rows(0).Item("stffCode"), "String") & ") and blocks.byear<>99 " _
                                 & "GROUP BY Options.Subject,subjects.code,subjects.backcolour " _
                                 & "order by  SUM(OptionSplit.Lessons) desc", dcSchool)
            iResp = 0
            If Not s2 Is Nothing Then
                If s2.Rows.Count > 0 Then
                    For iResp = 0 To s2.Rows.Count - 1
                        ' Sub columns are shared by all rows and added only when a row needs more
                        ' than exist; the header is one-based, so Sub0 is shown as "Sub 1".
                        If Not Me.dgvStaffSummary.Columns.Contains("Sub" & iResp) Then
                            Me.dgvStaffSummary.Columns.Add("Sub" & iResp, "Sub " & iResp + 1)
                        End If
                        sRow.Cells.Item("Sub" & iResp).Value = s2.Rows(iResp).Item("code") & ": " & s2.Rows(iResp).Item("lessons")
                        ' backcolour is stored as an integer ARGB value and converted straight to
                        ' a Color.
                        sRow.Cells.Item("Sub" & iResp).Style.backcolor = Color.FromArgb(CInt(s2.Rows(iResp).Item("backcolour")))
                        sRow.Cells.Item("Sub" & iResp).Style.alignment = DataGridViewContentAlignment.MiddleCenter
                        intTotalLessons += s2.Rows(iResp).Item("lessons")
                    Next
                End If
            End If
            ' iResp now equals the number of subjects just written (0 if none), so this clears any
            ' Sub cells left from earlier data; a row that had 4 subjects and now has 2 gets Sub2
            ' and Sub3 blanked and reset to the row shade.
            Do While Me.dgvStaffSummary.Columns.Contains("Sub" & iResp)
                sRow.Cells.Item("Sub" & iResp).Value = ""
                sRow.Cells.Item("Sub" & iResp).Style.backcolor = sRow.DefaultCellStyle.backColor
                iResp += 1
            Loop
            If intTotalLessons = 0 Then
                sRow.Cells.Item("lessons").Value = ""
            Else
                sRow.Cells.Item("lessons").Value = intTotalLessons
            End If
            ' Total is lessons plus the non-timetabled responsibility periods only.
            sRow.Cells.Item("Total").Value = intTotalLessons + intTotalResp

            ' Dif is required minus total; with required 20, 18 lessons and 1 responsibility
            ' period it is 1.
            sRow.Cells.Item("Dif").Value = Math.Round(Val(s.Rows(0).Item("FTE") & "") * StaffFTE - (intTotalLessons + intTotalResp), 1)
            ' Zero is white, negative (more allocated than required) red, positive green.
            Select Case sRow.Cells.Item("Dif").Value
                Case 0
                    sRow.Cells.Item("Dif").Style.backcolor = Color.White
                Case Is < 0
                    sRow.Cells.Item("Dif").Style.backcolor = Color.Red
                Case Is > 0
                    sRow.Cells.Item("Dif").Style.backcolor = Color.Green
            End Select

        Next
        sRow = Nothing
    End Sub

    ''' <summary>
    ''' Builds the whole summary grid; CreateSummaryGrid runs first, before any columns are added.
    ''' Unlike UpdateCurrentSummaryRow, Resp and Lessons are left empty when a staff member has no
    ''' rows, and FTE is copied raw.
    ''' </summary>
    Private Sub FillSummarySheet()
        CreateSummaryGrid()
        Dim ds, ds2, dt As DataTable
        Dim intTotalLessons, intTotalResp As Integer
        Dim iRows, iResp, i As Integer
        With Me.dgvStaffSummary
            ' Only teaching staff, ordered by surname then forename; grid row iRows is matched to
            ' table row iRows, which holds only while the grid starts with no rows.
            ds = GetDatabaseTable("Select distinct stffcode,surname,forename, fTE from staff where teaching = true order by surname,forename", dcSchool)
            ' Every responsibility Code becomes a column whose name and header are the code, which
            ' is how both methods later address responsibility cells.
            dt = GetDatabaseTable("Select * from Responsibility  order by responsibility", dcSchool)
            If Not ds Is Nothing Then
                If ds.Rows.Count > 0 Then
                    .Columns.Add("STFFCODE", "Code")
                    .Columns.Add("Forename", "Staff")
                    .Columns.Add("Surname", "Surname")
                    .Columns.Add("FTE", "FTE")
                    .Columns.Add("Req", "Req.")
                    .Columns.Add("Resp", "Resp.")
                    .Columns.Add("Lessons", "Lessons")
                    .Columns.Add("Total", "Total")
                    .Columns.Add("Dif", "Dif.")
                    ' Freezes indices 0 to 8, the nine fixed columns just added, so the
                    ' responsibility and Sub columns scroll past them.
                    For i = 0 To 8
                        .Columns(i).Frozen = True
                    Next
                    For iRows = 0 To dt.Rows.Count - 1
                        .Columns.Add(dt.Rows(iRows).Item("Code"), dt.Rows(iRows).Item("Code"))
                    Next
                    For iRows = 0 To ds.Rows.Count - 1
                        intTotalResp = 0
                        intTotalLessons = 0
                        .Rows.Add()
                        .Rows(iRows).DefaultCellStyle.BackColor = IIf(iRows Mod 2 = 0, Color.FromArgb(230, 230, 230), Color.FromArgb(210, 210, 210))
                        .Rows(iRows).Cells.Item("STFFCODE").Value = ds.Rows(iRows).Item("STFFCODE")
                        .Rows(iRows).Cells.Item("forename").Value = ds.Rows(iRows).Item("forename")
                        .Rows(iRows).Cells.Item("surname").Value = StrConv(ds.Rows(iRows).Item("surname"), VbStrConv.Uppercase)
                        .Rows(iRows).Cells.Item("FTE").Value = ds.Rows(iRows).Item("FTE")
                        .Rows(iRows).Cells.Item("req").Value = Math.Round(Val(ds.Rows(iRows).Item("FTE") & "") * StaffFTE, 1)
                        ds2 = GetDatabaseTable("Select responsibility.code,responsibility.timetabled,responsibilities.* from responsibilities inner join responsibility on responsibilities.responsibilityid=responsibility.responsibilityid where stffcode=" _
                                               & ToSqLTextOLE(ds.Rows(iRows).Item("stffCode"), "String"), dcSchool)
                        If Not ds2 Is Nothing Then
                            If ds2.Rows.Count > 0 Then
                                For iResp = 0 To ds2.Rows.Count - 1
                                    .Rows(iRows).Cells.Item(ds2.Rows(iResp).Item("code")).Value = ds2.Rows(iResp).Item("periods")
                                    .Rows(iRows).Cells.Item(ds2.Rows(iResp).Item("code")).Style.backcolor = Color.Yellow
                                    .Rows(iRows).Cells.Item(ds2.Rows(iResp).Item("code")).Style.alignment = ContentAlignment.MiddleCenter
                                    If IsDBNull(ds2.Rows(iResp).Item("timetabled")) _
                                    OrElse ds2.Rows(iResp).Item("timetabled") = False Then
                                        ' Same rule as the single-row refresh: only null or False
                                        ' timetabled flags count toward Resp.
                                        intTotalResp += ds2.Rows(iResp).Item("periods")
                                    End If
                                Next
                                ' Set whenever the staff member has any responsibility, so it can
                                ' show 0 when all of them are timetabled.
                                .Rows(iRows).Cells.Item("Resp").Value = intTotalResp
                            End If
                        End If
                        ds2 = GetDatabaseTable("SELECT     Options.Subject,subjects.code,subjects.backcolour, SUM(OptionSplit.Lessons) AS Lessons " _
                                               & "FROM        ( (OptionSplit INNER JOIN Options ON OptionSplit.OptionsID = Options.OptionsID) " _
                                               & "INNER JOIN Blocks ON Options.BlockID = Blocks.BlocksID) " _
                                               & "inner join subjects on options.subject = subjects.subject " _
                                               & "WHERE     (OptionSplit.STFFCODE =" _
                                               & ToSqLTextOLE(ds.Rows(iRows).Item("stffCode"), "String") & ") and blocks.byear<>99 " _
                                               & "GROUP BY Options.Subject,subjects.code,subjects.backcolour " _
                                               & "order by SUM(OptionSplit.Lessons) desc", dcSchool)
                        If Not ds2 Is Nothing Then
                            If ds2.Rows.Count > 0 Then
                                For iResp = 0 To ds2.Rows.Count - 1
                                    ' Sub columns grow to the largest subject count across all
                                    ' staff; rows with fewer subjects leave the later Sub cells
                                    ' empty.
                                    If Not Me.dgvStaffSummary.Columns.Contains("Sub" & iResp) Then
                                        Me.dgvStaffSummary.Columns.Add("Sub" & iResp, "Sub " & iResp + 1)
                                    End If
                                    .Rows(iRows).Cells.Item("Sub" & iResp).Value = ds2.Rows(iResp).Item("code") & ": " & ds2.Rows(iResp).Item("lessons")
                                    .Rows(iRows).Cells.Item("Sub" & iResp).Style.backcolor = Color.FromArgb(CInt(ds2.Rows(iResp).Item("backcolour")))
                                    .Rows(iRows).Cells.Item("Sub" & iResp).Style.alignment = DataGridViewContentAlignment.MiddleCenter
                                    intTotalLessons += ds2.Rows(iResp).Item("lessons")
                                Next
                                .Rows(iRows).Cells.Item("lessons").Value = intTotalLessons
                            End If
                        End If
                        .Rows(iRows).Cells.Item("Total").Value = intTotalLessons + intTotalResp

                        .Rows(iRows).Cells.Item("Dif").Value = Math.Round(Val(ds.Rows(iRows).Item("FTE") & "") * StaffFTE - (intTotalLessons + intTotalResp), 1)
                        Select Case .Rows(iRows).Cells.Item("Dif").Value
                            Case 0
                                .Rows(iRows).Cells.Item("Dif").Style.backcolor = Color.White
                            Case Is < 0
                                .Rows(iRows).Cells.Item("Dif").Style.backcolor = Color.Red
                            Case Is > 0
                                .Rows(iRows).Cells.Item("Dif").Style.backcolor = Color.Green
                        End Select
                    Next
                End If
            End If
            ' Autosizing runs after all rows and Sub columns exist so widths fit the final
            ' contents.
            .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
            .Visible = True
        End With
    End Sub


    Private Sub lstRooms_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstRooms.SelectedIndexChanged
        ' Needs non-empty text containing a colon; the text before the first colon is passed as
        ' the room code, so "R12: Lab" passes "R12". Today's date, the break checkbox and "R" are
        ' passed alongside.
        If (lstRooms.Text & "" > "" And InStr(lstRooms.Text, ":") > 0) Then
            FillTimetable(lstRooms.Text, True, Me.dgvTimetableRooms, Mid(lstRooms.Text, 1, InStr(lstRooms.Text, ":") - 1), "R", Now.Date, Me.chkBreak.Checked, "N"c)
        End If
    End Sub

    ''' <summary>
    ''' Handles both checkboxes; the IsHandleCreated check skips events raised before the form's
    ''' window exists.
    ''' </summary>
    Private Sub chkBreak_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkBreak.CheckedChanged, chkOption.CheckedChanged
        If Me.IsHandleCreated Then
            ' Redraws the selected tab's timetable by calling its list handler directly; the class
            ' summary tab needs nothing extra here.
            Select Case tabSummary.SelectedTab.Name
                Case "tbStaff"
                    lstStaff_SelectedIndexChanged(lstStaff, e)
                Case "tbRooms"
                    lstRooms_SelectedIndexChanged(lstRooms, e)
                Case "tabClassSummary"
            End Select
            ' Class summary and the staff summary grid are rebuilt on every change, whichever tab
            ' is showing.
            ClassSummary()
            FillSummarySheet()
        End If
    End Sub

    Private Sub dgvTimetableStaff_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvTimetableStaff.CellClick
        With Me.dgvTimetableStaff
            ' Row header clicks (RowIndex -1) are ignored; the match text runs from the last "("
            ' to the end, so "Maths (10A)" gives "(10A)".
            If e.RowIndex >= 0 AndAlso InStrRev(.CurrentCell.Value, "(", ) > 0 Then
                Dim strMatch As String = Mid(.CurrentCell.Value, InStrRev(.CurrentCell.Value, "("))
                If strMatch & "" > "" Then
                    ' SelectAll is used only to enumerate every cell through SelectedCells;
                    ' ClearSelection afterwards leaves just the colouring visible.
                    .SelectAll()
                    For Each cell As DataGridViewCell In .SelectedCells
                        ' Cells containing the match turn pink and the rest white; cells with no
                        ' value keep their existing colour.
                        If cell.Value IsNot Nothing Then
                            If cell.Value.ToString.Contains(strMatch) Then
                                cell.Style.BackColor = Color.LightPink
                            Else
                                cell.Style.BackColor = Color.White
                            End If
                        End If
                    Next
                    .ClearSelection()
                End If
            End If
        End With
    End Sub

End Class
