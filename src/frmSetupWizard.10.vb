' Manages the school calendar part of the setup wizard: weeks, the days in each week, half terms
' and house colours, all stored in the school database through the shared Database helper. Adding
' a week goes through CreateWeek. It asks for a code, a position and a day span in a dlgChange
' dialog, shifts the ordering columns of Weeks and Days to open a gap, and then inserts the new
' rows. The half-term dialog falls back on CreateWeek when a start week it is given does not exist
' yet. Removal handlers delete rows only after a Yes confirmation, and each change is followed by
' reloading the affected grids and lists from the tables.
Partial Public Class frmSetupWizard
    Inherits SAForm

#Region "School Calendar"

    ''' <summary>
    ''' Adds a week only when w is not already in cmbStartWeek; otherwise it does nothing. The
    ''' answers are read back by position in tx.q (0 week code, 1 position, 2 first day, 3 last
    ''' day), so the order of the q.Add calls below must match those indexes.
    ''' </summary>
    Private Function CreateWeek(ByVal w As String) As Boolean

        If cmbStartWeek.Items.Contains(w) = False Then
            Dim tx As New dlgChange
            Dim q As New List(Of QuestionStructure)
            Dim o As New List(Of String)
            Dim d As New List(Of String)
            Dim q1 As QuestionStructure
            Dim w1 As QuestionStructure
            Dim wt As Integer
            Dim dt As Data.DataTable
            Dim dr As Data.DataRow
            Dim l, st, fn As Integer

            tx.lblInstructions.Text = "You have typed in a new week label. Choose its position within the existing weeks"
            tx.Text = "New Week"

            ' Position options are "First Week" followed by "After <code>" for each existing week
            ' in weekorder. The six-character prefix "After " is stripped again later with
            ' Mid(..., 7).
            dt = Database.GetDatabaseTable("Select * from Weeks order by weekorder", Database.dcSchool)
            o.Add("First Week")
            For Each dr In dt.Rows
                o.Add("After " & dr("WeekCode"))
            Next
            ' The index order of d drives the day arithmetic: a day's position in this list gives
            ' its offset from the chosen first day.
            d.AddRange(New String() {"Monday", "Tuesday", "Wednesday", "Thursday", "Friday", "Saturday", "Sunday"})


            w1.InitialValue = w
            w1.FinalValue = w
            w1.QuestionLabel = "Week Code"
            w1.Type = "T"
            q.Add(w1)

            ' The position defaults to the last option, after the final existing week.
            ' QuestionStructure is used without New, so it is a value type and each q.Add stores a
            ' copy; reusing q1 for the next questions leaves earlier entries unchanged.
            q1.InitialValue = o.Item(o.Count - 1)
            q1.FinalValue = o.Item(o.Count - 1)
            q1.QuestionLabel = "Position in Weeks"
            q1.Type = "L"
            q1.OptionList = o
            q.Add(q1)

            q1.InitialValue = d.Item(0)
            q1.FinalValue = d.Item(0)
            q1.QuestionLabel = "First Day of Week"
            q1.Type = "L"
            q1.OptionList = d
            q.Add(q1)

            ' The default span is Monday (index 0) to Friday (index 4).
            q1.InitialValue = d.Item(4)
            q1.FinalValue = d.Item(4)
            q1.QuestionLabel = "Last Day of Week"
            q1.Type = "L"
            q1.OptionList = d
            q.Add(q1)

            tx.CreateSections(q)

            If tx.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' All new days take the first lesson pattern id in lessonpatternid order.
                l = Database.LookUpInfo("Select lessonpatternid from lessonpattern order by lessonpatternid", 0, 0, Database.dcSchool)
                ' Counts the days in the new week inclusively: Monday (0) to Friday (4) gives 4 -
                ' 0 + 1 = 5, and Tuesday to Thursday gives 3.
                wt = d.FindIndex(Function(x) x = tx.q(3).FinalValue) - d.FindIndex(Function(x) x = tx.q(2).FinalValue) + 1
                'first week
                If tx.q(1).FinalValue = "First Week" Then
                    ' Inserting at the front moves every existing week down one order and every
                    ' existing day id up by wt, so the new days can take ids 1 to wt.
                    Database.ExecuteQuery("Update wEEKS SET weekorder=weekorder +1", Database.dcSchool, False)
                    Database.ExecuteQuery("Insert into  wEEKS (Weekcode,Weekorder) Values (" & Database.ToSqLTextOLE(tx.q(0).FinalValue, "String") & ",1) ", Database.dcSchool, False)
                    Database.ExecuteQuery("Update days SET dayid=dayid +" & wt, Database.dcSchool, False)
                    ' Both dayid and daynumber count from 1 at the chosen first day, so Monday to
                    ' Friday inserts ids 1-5 with daynumber 1-5.
                    For f = d.FindIndex(Function(x) x = tx.q(2).FinalValue) To d.FindIndex(Function(x) x = tx.q(3).FinalValue)
                        Database.ExecuteQuery("Insert into  Days (dayid,week,daynumber,[day],LessonPatternID) Values (" & Database.ToSqLTextOLE(f - d.FindIndex(Function(x) x = tx.q(2).FinalValue) + 1, "Integer") & "," & Database.ToSqLTextOLE(tx.q(0).FinalValue, "String") & "," & Database.ToSqLTextOLE(f - d.FindIndex(Function(x) x = tx.q(2).FinalValue) + 1, "Integer") & "," & Database.ToSqLTextOLE(d.Item(f), "String") & "," & l & ") ", Database.dcSchool, False)
                    Next
                Else
                    ' st is the order the new week will take, one past the week it follows; for
                    ' example, "After A" where A has weekorder 2 gives st = 3.
                    st = Database.LookUpInfo("Select weekorder from weeks where weekcode= " & Database.ToSqLTextOLE(Mid(tx.q(1).FinalValue, 7), "String"), 0, 0, Database.dcSchool) + 1
                    ' fn is the lowest day id belonging to a week at order st or later, which is
                    ' where the new days must start; the lookup takes the first row of the
                    ' ascending list.
                    fn = Database.LookUpInfo("Select dayid from days inner join weeks on days.week=weeks.weekcode where  weeks.weekorder >=" & st & " order by dayid ", 0, 0, Database.dcSchool)
                    ' When the lookup yields 0, the new week goes after every existing day, so its
                    ' ids start one past the highest dayid.
                    If fn = 0 Then fn = Database.LookUpInfo("Select dayid from days order by dayid desc ", 0, 0, Database.dcSchool) + 1
                    ' Weeks from st on and days from fn on are pushed along before the inserts, so
                    ' the new rows are not shifted themselves. For example, with st = 3, fn = 11
                    ' and Tuesday to Thursday (wt = 3), days 11 onwards become 14 onwards and the
                    ' new days get ids 11, 12, 13 with daynumber 1, 2, 3.
                    Database.ExecuteQuery("Update wEEKS SET weekorder=weekorder +1 where weekorder >=" & st, Database.dcSchool, False)
                    Database.ExecuteQuery("Insert into  wEEKS (Weekcode,Weekorder) Values (" & Database.ToSqLTextOLE(tx.q(0).FinalValue, "String") & ", " & st & ")", Database.dcSchool, False)
                    Database.ExecuteQuery("Update days SET dayid=dayid +" & wt & " where dayid >= " & fn, Database.dcSchool, False)
                    For f = d.FindIndex(Function(x) x = tx.q(2).FinalValue) To d.FindIndex(Function(x) x = tx.q(3).FinalValue)
                        Database.ExecuteQuery("Insert into  Days (dayid,week,daynumber,[day],LessonPatternID) Values (" & Database.ToSqLTextOLE(f - d.FindIndex(Function(x) x = tx.q(2).FinalValue) + fn, "Integer") & "," & Database.ToSqLTextOLE(tx.q(0).FinalValue, "String") & "," & Database.ToSqLTextOLE(f - d.FindIndex(Function(x) x = tx.q(2).FinalValue) + 1, "Integer") & "," & Database.ToSqLTextOLE(d.Item(f), "String") & "," & l & ") ", Database.dcSchool, False)
                    Next
                End If
                ' Reloads the combo in weekorder order and selects the new week, which sits at
                ' index st - 1 while weekorder values run from 1 without gaps.
                Database.FillListControl(cmbStartWeek, "Select  weekcode from weeks order by weekorder", Database.dcSchool, 0, New String() {})
                cmbStartWeek.SelectedIndex = st - 1
            Else
                ' On cancel nothing is written and the first week is selected.
                cmbStartWeek.SelectedIndex = 0
            End If
            ' These refreshes run on both OK and cancel, rereading the week colour grid, day
            ' patterns and day grid from the tables.
            FillWeeksColours()
            LoadDayPatterns()
            LoadDayGrid()
        End If
    End Function
    ''' <summary>
    ''' Fills dgvHouseColour from the Houses table, one row per house ordered by name, tinting the
    ''' name cell and the colour buttons with each house's stored colours.
    ''' </summary>
    Private Sub FillHousesColours()
        With dgvHouseColour
            ' The grid is hidden while it is rebuilt and is shown again only when at least one
            ' house was loaded; with an empty Houses table it stays hidden.
            .Visible = False

            .RowHeadersVisible = False

            ' Columns are created on the first call only, and later calls just clear the rows.
            ' This fixes the column order the index-based cell access below relies on: 0 id, 1
            ' house, 2 short name.
            If .Columns.Count > 0 Then
                .Rows.Clear()
            Else
                .Columns.Clear()
                .Columns.Add("HousesID", "HousesID")
                .Columns(0).Visible = False

                .Columns.Add("House", "Houses")
                .Columns(1).Width = 180

                .Columns.Add("ShortName", "Short Name")
                .Columns(2).Width = 180

                .Columns.Add(New DataGridViewCheckBoxColumn With {.HeaderText = "Selected", .Name = "Selected", .Width = "60"})

                .Columns.Add(New DataGridViewButtonColumn With {.Name = "FC", .Text = "Fore Colour"})

                .Columns.Add(New DataGridViewButtonColumn With {.Name = "BC", .Text = "Back Colour"})

            End If

            Dim dt = Database.GetDatabaseTable("Select * from Houses  order by House", Database.dcSchool)
            If dt.Rows.Count > 0 Then
                For r As Integer = 0 To dt.Rows.Count - 1
                    .Rows.Add()
                    .Rows(r).Cells(0).Value = dt.Rows(r)("HousesID")
                    .Rows(r).Cells(1).Value = dt.Rows(r)("House") & ""
                    .Rows(r).Cells(2).Value = dt.Rows(r)("ShortName") & ""

                    ' Colours are stored as ARGB integers. Appending "" turns a null into an empty
                    ' string so Val gives 0, and 0 or blank means no colour, so the control
                    ' defaults are used.
                    If Val(dt.Rows(r)("BackColour") & "") <> 0 Then
                        .Rows(r).Cells(1).Style.BackColor = Color.FromArgb(dt.Rows(r)("BackColour"))
                        .Rows(r).Cells("BC").Style.BackColor = Color.FromArgb(dt.Rows(r)("BackColour"))
                    Else
                        .Rows(r).Cells(1).Style.BackColor = Control.DefaultBackColor
                        .Rows(r).Cells("BC").Style.BackColor = Control.DefaultBackColor
                    End If
                    If Val(dt.Rows(r)("FontColour") & "") <> 0 Then
                        .Rows(r).Cells(1).Style.ForeColor = Color.FromArgb(dt.Rows(r)("fontColour"))
                        ' The FC button shows the font colour as its background so the chosen
                        ' colour is visible on the button.
                        .Rows(r).Cells("FC").Style.BackColor = Color.FromArgb(dt.Rows(r)("fontColour"))
                    Else
                        .Rows(r).Cells(1).Style.ForeColor = Control.DefaultForeColor
                        .Rows(r).Cells("FC").Style.BackColor = Control.DefaultForeColor
                    End If

                Next r
                .Columns(0).ReadOnly = True
                ' Row 0 exists here because this branch runs only when rows were loaded.
                .CurrentCell = .Rows(0).Cells(1)
                .Visible = True
            End If
        End With

    End Sub
    Private Sub butWeekAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butWeekAdd.Click
        ' Proposes "New Week" as the code; if the week list already holds that label, CreateWeek
        ' does nothing.
        CreateWeek("New Week")
    End Sub
    ''' <summary>
    ''' Asks for a half term's dates, term name and start week, then inserts the half term into
    ''' Terms.
    ''' </summary>
    Private Sub butTermAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butTermAdd.Click
        Dim tx As New dlgChange
        Dim t1 As New List(Of String)
        Dim w1 As New List(Of String)
        Dim dt As Data.DataTable
        Dim d As List(Of QuestionStructure)
        Dim t1Struct As QuestionStructure
        t1.AddRange(New String() {"AUTUMN", "SPRING", "SUMMER"})
        ' Start week options are ordered by weekcode, not by weekorder; an empty Weeks table
        ' leaves the start week blank.
        dt = Database.GetDatabaseTable("Select * from Weeks order by weekcode", Database.dcSchool)
        For c = 0 To dt.Rows.Count - 1
            w1.Add(dt.Rows(c)("weekcode"))
        Next

        d = New List(Of QuestionStructure)

        ' The answers come back in tx.q as 0 start, 1 finish, 2 term and 3 start week. t1Struct is
        ' copied on each d.Add, so rewriting it for the next question keeps earlier ones intact.
        With t1Struct
            .InitialValue = Now.Date
            .FinalValue = ""
            .QuestionLabel = "Start of Half Term"
            .Type = "D"
        End With
        d.Add(t1Struct)
        With t1Struct
            .InitialValue = Now.Date
            .FinalValue = ""
            .QuestionLabel = "Finish of Half Term"
            .Type = "D"
        End With
        d.Add(t1Struct)
        With t1Struct
            .InitialValue = t1(0)
            .FinalValue = t1(0)
            .QuestionLabel = "School Term"
            .Type = "L"
            .OptionList = t1
        End With
        d.Add(t1Struct)
        With t1Struct
            .InitialValue = If(w1.Count > 0, w1(0), "")
            .FinalValue = If(w1.Count > 0, w1(0), "")
            .QuestionLabel = "Start Week"
            .Type = "L"
            .OptionList = w1
        End With
        d.Add(t1Struct)

        tx.lblInstructions.Text = "Fill in the details of the half term."
        tx.Text = "Half Term"
        tx.CreateSections(d)

        If tx.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' DateValue parses the dialog's text answers. When the start falls after the finish,
            ' the dialog is discarded and the handler calls itself to show a fresh one with
            ' defaults, so nothing is saved until a valid range is entered or the user cancels.
            If DateValue(tx.q(0).FinalValue) > DateValue(tx.q(1).FinalValue) Then
                MsgBox("Invalid Dates")
                tx.Dispose()
                butTermAdd_Click(sender, e)
                Exit Sub
            End If
            ' d(3).OptionList is w1, the week codes that existed when the dialog opened.
            With d(3)

                ' A start week not in that list is first created through CreateWeek. The term is
                ' inserted only if that week is then found in Weeks, so cancelling the week dialog
                ' also drops the term.
                If Not .OptionList.Contains(tx.q(3).FinalValue) Then
                    CreateWeek(tx.q(3).FinalValue)
                    If Database.FindRecords("Select * from weeks where weekcode=" & Database.ToSqLTextOLE(tx.q(3).FinalValue, "String"), Database.dcSchool) > 0 Then
                        Database.ExecuteQuery("Insert into terms (" & _
                               "StartDate," & _
                               "Finishdate," & _
                               "Term," & _
                               "StartWeek) " & _
                               "VALUES (" & _
                               Database.ToSqLTextOLE(tx.q(0).FinalValue, "DATE") & "," & _
                               Database.ToSqLTextOLE(tx.q(1).FinalValue, "DATE") & "," & _
                               Database.ToSqLTextOLE(tx.q(2).FinalValue, "String") & "," & _
                               Database.ToSqLTextOLE(tx.q(3).FinalValue, "String") & ")", Database.dcSchool, False)
                        LoadTerms()
                    End If
                Else
                    Database.ExecuteQuery("Insert into terms (" & _
                                          "StartDate," & _
                                          "Finishdate," & _
                                          "Term," & _
                                          "StartWeek) " & _
                                          "VALUES (" & _
                                          Database.ToSqLTextOLE(tx.q(0).FinalValue, "DATE") & "," & _
                                          Database.ToSqLTextOLE(tx.q(1).FinalValue, "DATE") & "," & _
                                          Database.ToSqLTextOLE(tx.q(2).FinalValue, "String") & "," & _
                                          Database.ToSqLTextOLE(tx.q(3).FinalValue, "String") & ")", Database.dcSchool, False)
                    LoadTerms()
                End If
            End With
        End If
    End Sub
    ''' <summary>
    ''' Removes day rows from dgvDays, and removes a week as well when its last day goes.
    ''' </summary>
    Private Sub butDayRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butDayRemove.Click

        ' With more than one selected row, all of them are removed after a single confirmation;
        ' with one or none selected, only the current row is handled.
        If dgvDays.SelectedRows.Count > 1 Then
            If (MsgBox("Are you sure you wish to remove " & dgvDays.SelectedRows.Count & " rows?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Critical, "Day Removal")) = MsgBoxResult.Yes Then
                For Each dr As DataGridViewRow In dgvDays.SelectedRows
                    If dr.Index >= 0 Then
                        ' Looks up the row's week and counts its days; a count of 1 means this is
                        ' the week's last day, so the week row is deleted too. This check must
                        ' come before the day delete, because afterwards the daysid lookup can no
                        ' longer find the week.
                        If Database.FindRecords("Select * from days where week = " & Database.ToSqLTextOLE(Database.LookUpInfo("Select Week from days where daysid=" & dr.Cells("daysid").Value, 0, 0, Database.dcSchool), "String"), Database.dcSchool) = 1 Then
                            Database.ExecuteQuery("Delete  from weeks where weekcode=" & Database.ToSqLTextOLE(Database.LookUpInfo("Select Week from days where daysid=" & dr.Cells("daysid").Value, 0, 0, Database.dcSchool), "String"), Database.dcSchool, False)
                            FillWeeksColours()
                        End If
                        ' Remaining days keep their dayid values; nothing is renumbered after a
                        ' delete.
                        Database.ExecuteQuery("Delete  from days where daysid=" & dr.Cells("DAysID").Value, Database.dcSchool, False)
                    End If
                Next
                LoadDayPatterns()
                LoadDayGrid()

            End If
        Else
            If dgvDays.CurrentRow Is Nothing Then Exit Sub
            With dgvDays.CurrentRow
                If .Index >= 0 Then
                    If (MsgBox("Are you sure you wish to remove   " & .Cells("day").Value, MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Critical, "Day Removal")) = MsgBoxResult.Yes Then
                        If Database.FindRecords("Select * from days where week = " & Database.ToSqLTextOLE(Database.LookUpInfo("Select Week from days where daysid=" & .Cells("daysid").Value, 0, 0, Database.dcSchool), "String"), Database.dcSchool) = 1 Then
                            Database.ExecuteQuery("Delete  from weeks where weekcode=" & Database.ToSqLTextOLE(Database.LookUpInfo("Select Week from days where daysid=" & .Cells("daysid").Value, 0, 0, Database.dcSchool), "String"), Database.dcSchool, False)
                            FillWeeksColours()
                        End If
                        Database.ExecuteQuery("Delete  from days where daysid=" & .Cells("DAysID").Value, Database.dcSchool, False)
                        LoadDayPatterns()
                        LoadDayGrid()

                    End If
                End If
            End With
        End If
    End Sub
    ''' <summary>
    ''' Deletes the current half term after confirmation, then reloads the term grid; the delete
    ''' runs only when a Terms row with that termsid still exists.
    ''' </summary>
    Private Sub butTermRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butTermRemove.Click
        With dgvTerms.CurrentRow
            If (MsgBox("Are you sure you wish to remove Half Term/Term beginning " & vbNewLine & .Cells("StartDate").Value, MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Critical, "Term Removal")) = MsgBoxResult.Yes Then
                If Database.FindRecords("Select * from Terms where termsid = " & .Cells("Termsid").Value, Database.dcSchool) > 0 Then
                    Database.ExecuteQuery("Delete  from Terms where termsid = " & .Cells("Termsid").Value, Database.dcSchool, False)
                End If

                LoadTerms()
            End If
        End With

    End Sub

    ''' <summary>
    ''' Removes the current week in order: its days by week code, then the Weeks row by weeksid,
    ''' then a reload of the day grid and the week colours grid.
    ''' </summary>
    Private Sub butWeekTypeRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butWeekTypeRemove.Click
        With dgvWeeksColours.CurrentRow
            If (MsgBox("Are you sure you wish to remove Week " & vbNewLine & .Cells("Weekcode").Value, MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Critical, "Week Removal")) = MsgBoxResult.Yes Then
                Database.ExecuteQuery("Delete  from Days where Week   = " & Database.ToSqLTextOLE(.Cells("Weekcode").Value & "", "String"), Database.dcSchool, False)
                If Database.FindRecords("Select * from Weeks where weeksid = " & .Cells("weeksid").Value, Database.dcSchool) > 0 Then
                    Database.ExecuteQuery("Delete  from Weeks where weeksid   = " & .Cells("weeksid").Value, Database.dcSchool, False)
                End If

                LoadDayGrid()
                FillWeeksColours()

            End If
        End With
    End Sub


    Private Sub butWeekTypeAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butWeekTypeAdd.Click
        ' Passes an empty code so the dialog opens with a blank Week Code; nothing is shown if the
        ' week list already contains an empty entry.
        CreateWeek("")
    End Sub

#End Region

End Class
