' Lets an administrator choose current students from a tree and classes from a filtered checklist,
' then shows and edits their class memberships (rows of the reps table) as a grid of tick boxes.
' Loading fills the tree, grouped by year and optionally by registration group, and the class
' checklist, which is rebuilt whenever years are ticked or filter text changes. butDisplay_Click
' builds one tick column per checked class and one row per checked student, then ticks existing
' memberships from a crosstab query. butSave_Click inserts or deletes reps rows to match the ticks
' and redisplays. The Exclusive and Matched options, with the master class in cmbMaster, make a
' tick in one class column change the other columns in that row.
Option Explicit On
Imports System.Data.OleDb

Public Class frmAdminAssignClasses
    ''' <summary>
    ''' Remembers the last grid cell clicked so the cursor can be put back after a save reloads the
    ''' grid.
    ''' </summary>
    Private lastClickedCell As DataGridViewCell
    ''' <summary>
    ''' The tree comes first, then the year checklist, then FilterClasses fills clbClasses; with no
    ''' year ticked and no filter text every class is listed.
    ''' </summary>
    Private Sub frmAdminAssignClasses_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        FillTree()
        FillClasses()
        FilterClasses()
    End Sub
    Private Sub FillTree()
        Dim dt As DataTable
        tvStudents.Nodes.Clear()
        ' The year is the leading number of the registration group, so group "10B" gives 10 and
        ' key "Y10"; appending a space makes a Null group give Val 0 instead of Null.
        dt = Database.GetDatabaseTable("SELECT  distinct   val(RegistrationGroup & ' ') AS [Year],val(RegistrationGroup & ' ') FROM students where currentstudent = true order by  val(RegistrationGroup & ' ')", Database.dcSchool)
        If Not dt Is Nothing Then
            For Each r1 As DataRow In dt.Rows
                ' Key prefixes tell node kinds apart: "Y" year, "F" form, "S" student; only "S"
                ' nodes are counted or read into the grid.
                tvStudents.Nodes.Add("Y" & r1("Year"), "Y" & r1("Year"))
                If rbForm.Checked Then
                    Dim dt2 As DataTable
                    ' Form mode: every registration group whose name begins with the year's digits
                    ' becomes a child of that year node.
                    dt2 = Database.GetDatabaseTable("Select distinct registrationgroup  from students where registrationgroup like '" & r1("year") & "%' order by registrationgroup", Database.dcSchool)
                    If Not dt2 Is Nothing Then
                        For Each r2 As DataRow In dt2.Rows
                            If Not tvStudents.Nodes.Item("Y" & r1("Year")) Is Nothing Then
                                tvStudents.Nodes.Item("Y" & r1("Year")).nodes.Add("F" & r2("registrationgroup"), r2("registrationgroup") & "")
                                Dim dt3 As DataTable
                                ' The label is forename, middle initial when middle names exist,
                                ' then surname; quotes in the group name are doubled for the SQL
                                ' literal.
                                dt3 = Database.GetDatabaseTable("Select forename & ' ' & iif( middlenames is null , '' , left(middlenames,1) &' '   ) & surname as namelabel,studcode from students where registrationgroup = '" & Replace(r2("registrationgroup") & "", "'", "''") & "' and CURRENTSTUDENT=true order by surname,forename,middlenames", Database.dcSchool)

                                If Not tvStudents.Nodes.Item("Y" & r1("Year")).Nodes("F" & r2("registrationgroup")) Is Nothing Then
                                    For Each r3 As DataRow In dt3.Rows
                                        ' Student keys are "S" plus studcode, which ReadTree and
                                        ' butDisplay_Click strip back to the code with Mid(name,
                                        ' 2).
                                        tvStudents.Nodes.Item("Y" & r1("Year")).Nodes("F" & r2("registrationgroup")).nodes.Add("S" & r3("Studcode"), r3("namelabel"))
                                    Next
                                End If

                            End If
                        Next

                    End If
                Else

                    If Not tvStudents.Nodes.Item("Y" & r1("Year")) Is Nothing Then
                        Dim dt2 As DataTable
                        ' Year mode: students hang directly under the year node, ordered by
                        ' surname, forename, middle names.
                        dt2 = Database.GetDatabaseTable("Select forename & ' ' & iif( middlenames is null , '' , left(middlenames,1) &' '   ) & surname as namelabel,studcode from students where registrationgroup like '" & r1("Year") & "%' and CURRENTSTUDENT=true order by surname,forename,middlenames", Database.dcSchool)
                        If Not tvStudents.Nodes.Item("Y" & r1("Year")) Is Nothing Then

                            For Each r2 As DataRow In dt2.Rows
                                tvStudents.Nodes.Item("Y" & r1("Year")).nodes.Add("S" & r2("Studcode"), r2("namelabel"))
                            Next
                        End If

                    End If
                End If

            Next
        End If
    End Sub
    Private Sub FillClasses()
        ' A class's year is the number in the first two characters of its code, so a code starting
        ' "10" lists under year 10.
        Database.FillListControl(clbYears, "SELECT  distinct   val(left(clsscode,2)) AS [Year]         FROM Classes order by val(left(clsscode,2))", Database.dcSchool, 0, New String() {})

    End Sub
    Private Sub FilterClasses()
        ' Each ticked year adds "val(...) = y or "; Mid then drops the last three characters, so
        ' years 9 and 10 give WHERE ( ... = 9 or ... = 10 ).
        Dim filter As String = ""
        If clbYears.CheckedItems.Count > 0 Then
            For Each y As String In clbYears.CheckedItems
                filter &= "  val(left(clsscode,2)) = " & y & " or "
            Next
            filter = "WHERE (" & Mid(filter, 1, filter.Length - 3) & ")"
            ' A string compared as greater than "" is true for any non-empty text; the filter text
            ' then narrows the list to codes containing it, with quotes doubled.
            If txtFilter.Text > "" Then
                filter &= " AND clsscode like '%" & txtFilter.Text.Replace("'", "''") & "%' "
            End If
        ElseIf txtFilter.Text > "" Then
            filter &= " WHERE clsscode like '%" & txtFilter.Text.Replace("'", "''") & "%' "
        End If
        ' Item text has the form "subject - stffcode (clsscode)"; butDisplay_Click and
        ' cmbMaster_SelectedIndexChanged recover the class code from the text between the last "("
        ' and the closing ")".
        Database.FillListControl(clbClasses, "Select subject & ' - ' & stffcode & ' (' & clsscode &')' as Description from classes " & filter & " order by subject,clsscode", Database.dcSchool, 0, New String() {})
    End Sub

    ''' <summary>
    ''' Setting each child's Checked raises AfterCheck again for that child, so a tick cascades
    ''' through every descendant; each raised event recounts the whole tree.
    ''' </summary>
    Private Sub tvStudents_AfterCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvStudents.AfterCheck
        Dim v As Integer
        For Each r As TreeNode In e.Node.Nodes
            r.Checked = e.Node.Checked
        Next
        For Each r As TreeNode In tvStudents.Nodes
            If r.Name.StartsWith("S") And r.Checked Then
                v += 1
            End If
            If r.Nodes.Count > 0 Then
                v += CountTree(r)
            End If
        Next
        ' Gives "1 student selected" for one and "3 students selected" for three.
        lblCount.Text = v & " student" & IIf(v = 1, "", "s") & " selected"
    End Sub

    Private Sub tvStudents_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvStudents.AfterSelect

    End Sub

    ''' <summary>
    ''' Shared by the year checklist and the filter box, so either change rebuilds the class list
    ''' from scratch.
    ''' </summary>
    Private Sub clbYears_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles clbYears.SelectedIndexChanged, txtFilter.TextChanged
        FilterClasses()
    End Sub

    ''' <summary>
    ''' One handler serves three buttons, told apart by the sender's Name.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butNone.Click, butAll.Click, butInvert.Click
        For i As Integer = 0 To clbClasses.Items.Count - 1
            Select Case sender.name.ToString
                Case "butAll"
                    clbClasses.SetItemCheckState(i, CheckState.Checked)
                Case "butInvert"
                    ' 1 minus the state turns Checked (1) into Unchecked (0) and Unchecked into
                    ' Checked.
                    clbClasses.SetItemCheckState(i, 1 - clbClasses.GetItemCheckState(i))
                Case "butNone"
                    clbClasses.SetItemCheckState(i, CheckState.Unchecked)
            End Select
        Next
    End Sub

    ''' <summary>
    ''' Rebuilding the tree drops every tick, so the selection count must be re-made after switching
    ''' grouping.
    ''' </summary>
    Private Sub rbForm_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbYear.CheckedChanged, rbForm.CheckedChanged
        FillTree()
    End Sub
    ''' <summary>
    ''' Counts checked "S" nodes strictly below r, recursing depth first; the function name serves
    ''' as the running total, starting at 0.
    ''' </summary>
    Private Function CountTree(ByVal r As TreeNode) As Integer
        For Each r1 As TreeNode In r.Nodes
            If r1.Name.StartsWith("S") And r1.Checked Then
                CountTree += 1
            End If
            If r1.Nodes.Count > 0 Then
                CountTree += CountTree(r1)
            End If
        Next
    End Function
    Private Sub dgvAssign_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvAssign.CellContentClick
        ' Columns 0 and 1 hold the student name and the hidden code; class tick columns start at
        ' index 2.
        If e.RowIndex >= 0 And e.ColumnIndex > 1 Then
            lastClickedCell = dgvAssign.Rows(e.RowIndex).Cells(e.ColumnIndex)
            ' Exclusive: every other class cell in the row is cleared, leaving at most the clicked
            ' class ticked.
            If rbExclusive.Checked Then
                Dim c1 As Integer = e.ColumnIndex
                For i As Integer = 2 To dgvAssign.Columns.Count - 1
                    If i <> c1 Then
                        dgvAssign.Rows(e.RowIndex).Cells(i).Value = False
                    End If
                Next

            ElseIf rbMatched.Checked AndAlso e.ColumnIndex = cmbMaster.SelectedIndex + 2 Then
                ' Commits the pending toggle so the master cell's Value already holds the new
                ' state before it is copied.
                dgvAssign.CommitEdit(DataGridViewDataErrorContexts.CurrentCellChange)
                Dim c1 As Integer = e.ColumnIndex
                For i As Integer = 2 To dgvAssign.Columns.Count - 1
                    dgvAssign.Rows(e.RowIndex).Cells(i).Value = dgvAssign.Rows(e.RowIndex).Cells(cmbMaster.SelectedIndex + 2).Value
                Next
            End If

        End If

    End Sub

    ''' <summary>
    ''' Draws class headers rotated to run upward, so 35-pixel columns can carry long titles; the
    ''' header row grows to fit the longest one.
    ''' </summary>
    Private Sub dgvAssign_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles dgvAssign.CellPainting

        dgvAssign.SuspendLayout()
        ' Row index -1 is the header row; the Students column keeps default painting.
        If e.RowIndex = -1 AndAlso e.ColumnIndex >= 1 And Not IsNothing(e.Value) Then

            Dim DisplayFont As New Font(Font.FontFamily, Font.Size, FontStyle.Regular)
            e.PaintBackground(e.ClipBounds, True)
            Dim r As Rectangle = dgvAssign.GetColumnDisplayRectangle(e.ColumnIndex, True)

            ' After rotation the text's measured width becomes the height it needs, plus 10 pixels
            ' of margin.
            Dim textSize As Size = TextRenderer.MeasureText(Text:=e.Value.ToString & " ", font:=e.CellStyle.Font)

            If dgvAssign.ColumnHeadersHeight < textSize.Width + 10 Then
                dgvAssign.ColumnHeadersHeight = textSize.Width + 10
            End If

            ' Shifting down by the text width plus 5 and rotating by -90 makes text drawn at (r.Y,
            ' r.X + 6) start near the header's bottom, 6 pixels inside the column, and run upward.
            e.Graphics.TranslateTransform(0, textSize.Width + 5)
            e.Graphics.RotateTransform(-90)
            e.Graphics.DrawString(e.Value.ToString, e.CellStyle.Font, Brushes.Black, New PointF(r.Y, r.X + 6))
            ' The transforms are undone in reverse order so later cells paint unrotated.
            e.Graphics.RotateTransform(90)
            e.Graphics.TranslateTransform(0, -textSize.Width - 5)
            ' Stops the grid drawing its own horizontal header text over the rotated text.
            e.Handled = True

            If dgvAssign.Columns.Item(e.ColumnIndex).Name.StartsWith("C") Then
                dgvAssign.Columns.Item(e.ColumnIndex).Width = 35
            Else
                dgvAssign.Columns.Item(e.ColumnIndex).Width = 35
            End If

        End If
        dgvAssign.ResumeLayout(True)
    End Sub

    ''' <summary>
    ''' Rebuilds the whole grid; clearing the columns also removes every row and any unsaved ticks.
    ''' </summary>
    Private Sub butDisplay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butDisplay.Click
        dgvAssign.Columns.Clear()

        With dgvAssign
            .Columns.Add("Students", "Students")
            .Columns.Item("Students").Frozen = True
            .Columns.Item("Students").AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns.Add("nCode", "Code")
            .Columns.Item("nCode").Visible = False
            Dim c As String
            Dim cTitle As String
            Dim cTest As String = ""
            Dim cTitles As String = ""
            ' One template column is renamed per class and cloned, so each added column is a
            ' separate copy named "C" plus the class code.
            Dim check2 As New DataGridViewCheckBoxColumn
            For Each cTitle In clbClasses.CheckedItems
                ' Takes the text after the last "(" minus the final character: "Sub - X (K1)" has
                ' length 12 and "(" at 9, so Mid from 10 for 2 gives "K1".
                cTest = Mid(cTitle, InStrRev(cTitle, "(") + 1, cTitle.Length - InStrRev(cTitle, "(") - 1)
                check2.Name = "C" & cTest
                check2.HeaderText = cTitle & " "
                .Columns.Add(check2.Clone())
                ' Builds a quoted, comma-separated list for the IN clauses; the trailing comma is
                ' cut off below.
                cTitles &= "'" & cTest.Replace("'", "''") & "',"
            Next

            With frmMenu.tsProgress
                .Maximum = dgvAssign.SelectedCells.Count
                .Value = 0
            End With

            ' With no class checked the grid keeps only its two leading columns and no rows.
            If cTitles = "" Then Exit Sub
            cTitles = Mid(cTitles, 1, cTitles.Length - 1)
            Dim Rsort As String = ""
            ' Top-level nodes are year nodes, so students reach the grid through ReadTree, in tree
            ' order.
            For Each r1 As TreeNode In tvStudents.Nodes
                If r1.Name.StartsWith("S") And r1.Checked Then
                    .Rows.Add()
                    .Rows(.Rows.Count - 1).Cells(0).Value = r1.Text
                    .Rows(.Rows.Count - 1).Cells(1).Value = Mid(r1.Name, 2)
                    Rsort &= "'" & Mid(r1.Name, 2).Replace("'", "''") & "',"
                End If

                If r1.Nodes.Count > 0 Then
                    Rsort = ReadTree(r1, Rsort)
                End If
            Next
            ' With no student checked the class columns stay empty.
            If Rsort = "" Then Exit Sub
            Rsort = Mid(Rsort, 1, Rsort.Length - 1)


            ' q2 pairs every chosen student with every chosen class, and q1 holds their existing
            ' reps rows; the right join makes Expr1 true only where a reps row exists. TRANSFORM
            ' then pivots on class code, so each result row is one student with one column per
            ' class after Surname, Forename and the code.
            c = "TRANSFORM First(q3.Expr1) AS FirstOfExpr1 " & _
                  "SELECT q3.Surname, q3.Forename, q3.q2.Students.STUDCODE " & _
                  "FROM ( " & _
                    "SELECT q2.*, [q1].[surname] Is not Null AS Expr1 " & _
                    "FROM ( " & _
                            "SELECT reps.STUDCODE, reps.CLSSCODE, Students.registrationgroup, students.Surname, StudentS.forename, currentstudent FROM reps " & _
                                "INNER JOIN StudentS ON reps.STUDCODE=Students.studcode WHERE clsscode IN (" & cTitles & ") ) as q1 " & _
                                "RIGHT JOIN ( SELECT Classes.CLSSCODE, Students.*, Students.STUDCODE FROM Students, Classes " & _
                                    "WHERE clsscode IN (" & cTitles & ") and STUDCODE IN (" & Rsort & ") ) as q2 ON (q1.CLSSCODE = q2.CLSSCODE) " & _
                                    "AND (q1.STUDCODE = q2.Students.STUDCODE)  ) as q3 GROUP BY " & IIf(rbForm.Checked, "q3.Registrationgroup,", "") & "q3.Surname, q3.Forename, q3.q2.Students.STUDCODE PIVOT q3.CLSSCODE"


            Dim dt As DataTable
            dt = Database.GetDatabaseTable(c, Database.dcSchool)
            ' The progress bar covers every result cell; class values start at column 3.
            frmMenu.tsProgress.Maximum = dt.Rows.Count * dt.Columns.Count
            ' Result row x and column i are written to the pupil's row and the class's column.
            For x As Integer = 0 To dt.Rows.Count - 1
                For i As Integer = 3 To dt.Columns.Count - 1
                    ' True marks an existing membership, shown ticked and shaded red.
                    If CBool(dt.Rows(x).Item(i)) Then
                        CrossCell(dt, x, i).Style.BackColor = Color.Red
                        CrossCell(dt, x, i).Value = 1

                    End If
                    ' The guard keeps Value from passing Maximum.
                    If frmMenu.tsProgress.Value < frmMenu.tsProgress.Maximum Then frmMenu.tsProgress.Value += 1
                Next
            Next

            With frmMenu.tsProgress
                .Value = 0
            End With
        End With

    End Sub
    ''' <summary>
    ''' Recursive: for each checked student node below r, adds a grid row and appends the quoted
    ''' code to sc, depth first, returning the grown string.
    ''' </summary>
    Private Function ReadTree(ByVal r As TreeNode, ByVal sc As String) As String
        With dgvAssign
            For Each r1 As TreeNode In r.Nodes
                If r1.Name.StartsWith("S") And r1.Checked Then
                    .Rows.Add()
                    .Rows(.Rows.Count - 1).Cells(0).Value = r1.Text
                    .Rows(.Rows.Count - 1).Cells(1).Value = Mid(r1.Name, 2)
                    sc &= "'" & Mid(r1.Name, 2).Replace("'", "''") & "',"
                End If
                If r1.Nodes.Count > 0 Then
                    sc = ReadTree(r1, sc)
                End If
            Next
        End With
        Return sc
    End Function

    ''' <summary>
    ''' For Matched or Exclusive, the combo is refilled with the checked classes; Clear resets the
    ''' index to -1, so the first item is selected, which raises cmbMaster_SelectedIndexChanged and
    ''' redisplays the grid.
    ''' </summary>
    Private Sub rbExclusive_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbExclusive.CheckedChanged, rbMatched.CheckedChanged, rbUnmatched.CheckedChanged
        Select Case sender.name
            Case "rbUnmatched"
                cmbMaster.Visible = False
            Case "rbMatched", "rbExclusive"
                cmbMaster.Items.Clear()
                For Each clbItem As String In clbClasses.CheckedItems
                    cmbMaster.Items.Add(clbItem)
                Next
                If cmbMaster.Items.Count > 0 Then
                    If cmbMaster.SelectedIndex = -1 Then
                        cmbMaster.SelectedIndex = 0
                    End If

                    cmbMaster.Visible = True
                End If
        End Select
    End Sub

    Private Sub clbClasses_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles clbClasses.Validated
        If rbMatched.Checked Then
            ' The master text is saved first because clearing the items empties it;
            ' FindStringExact gives -1 when that class is no longer ticked, leaving nothing
            ' selected.
            Dim master As String = cmbMaster.Text
            cmbMaster.Items.Clear()
            For Each clbItem As String In clbClasses.CheckedItems
                cmbMaster.Items.Add(clbItem)
            Next
            ' The master chosen before stays selected, while still ticked, without redisplaying the grid.
            RemoveHandler cmbMaster.SelectedIndexChanged, AddressOf cmbMaster_SelectedIndexChanged
            cmbMaster.SelectedIndex = cmbMaster.FindStringExact(master)
            AddHandler cmbMaster.SelectedIndexChanged, AddressOf cmbMaster_SelectedIndexChanged
        End If
    End Sub

    ''' <summary>
    ''' Writes the grid back to reps: a ticked cell with no row inserts one, an unticked cell with a
    ''' row deletes it, and classes or students not shown are left alone.
    ''' </summary>
    Private Sub butSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butSave.Click
        Dim iRow, iColumn As Integer
        ' When no cell was clicked both indexes stay 0, so the cursor returns to the first cell.
        If Not lastClickedCell Is Nothing Then
            iRow = lastClickedCell.RowIndex
            iColumn = lastClickedCell.ColumnIndex
        End If
        With dgvAssign
            pbrProcessing.Maximum = .Rows.Count
            lblProcessing.Visible = True
            pbrProcessing.Visible = True
            For Each r As DataGridViewRow In dgvAssign.Rows
                ' Value runs from 0 to Rows.Count - 1, staying below Maximum.
                pbrProcessing.Value = r.Index
                For Each c As DataGridViewColumn In dgvAssign.Columns
                    If c.Name.StartsWith("C") Then
                        ' Values are 1 from display or True from a click, both true; CBool of
                        ' Nothing is False, so an untouched cell takes the delete path.
                        If CBool(CType(r.Cells.Item(c.Name), DataGridViewCheckBoxCell).Value) Then
                            If Not Database.FindRecords("Select * from reps where studcode=" & Database.ToSqLTextOLE(r.Cells("ncode").Value, "String") & " AND clsscode=" & Database.ToSqLTextOLE(Mid(c.Name, 2), "String"), Database.dcSchool) > 0 Then
                                Database.ExecuteQuery("insert into reps (studcode,clsscode) VALUES (" & Database.ToSqLTextOLE(r.Cells("ncode").Value, "String") & " , " & Database.ToSqLTextOLE(Mid(c.Name, 2), "String") & ")", Database.dcSchool, False)
                            End If
                        Else
                            If Database.FindRecords("Select * from reps where studcode=" & Database.ToSqLTextOLE(r.Cells("ncode").Value, "String") & " AND clsscode=" & Database.ToSqLTextOLE(Mid(c.Name, 2), "String"), Database.dcSchool) > 0 Then
                                Database.ExecuteQuery("Delete from reps where studcode=" & Database.ToSqLTextOLE(r.Cells("ncode").Value, "String") & " AND clsscode=" & Database.ToSqLTextOLE(Mid(c.Name, 2), "String"), Database.dcSchool, False)
                            End If
                        End If
                    End If

                Next
                ' The label blinks by toggling every fifth row.
                If r.Index Mod 5 = 0 Then lblProcessing.Visible = Not lblProcessing.Visible
            Next
            pbrProcessing.Value = 0
            ' Redisplay reads the current tree and class ticks again, so selections changed before
            ' saving change what is shown afterwards.
            butDisplay_Click(sender, e)
            pbrProcessing.Visible = False
            lblProcessing.Visible = False

            ' The cursor is restored only if that position still exists in the rebuilt grid.
            If iRow < .Rows.Count AndAlso iColumn < .Columns.Count Then .CurrentCell = .Rows(iRow).Cells(iColumn)
        End With

    End Sub

    Private Sub cmbMaster_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbMaster.SelectedIndexChanged
        ' The code lies between the last "(" and the last ")": for "Sub - X (K1)" those are at 9
        ' and 12, giving Mid from 10 for 2, "K1".
        Dim c As String = Mid(cmbMaster.SelectedItem.ToString, InStrRev(cmbMaster.SelectedItem.ToString, "(") + 1, InStrRev(cmbMaster.SelectedItem.ToString, ")") - InStrRev(cmbMaster.SelectedItem.ToString, "(") - 1)
        ' The grid is reloaded from the database before the master rule is applied, discarding
        ' unsaved ticks.
        butDisplay_Click(sender, e)
        For Each r As DataGridViewRow In dgvAssign.Rows
            For Each col As DataGridViewColumn In dgvAssign.Columns
                If col.Name = "C" & c Then
                Else
                    ' Matched copies the master value across every class column; otherwise rows
                    ' where the master equals 1 have every other class cleared.
                    If rbMatched.Checked Then
                        If col.Name.StartsWith("C") Then r.Cells(col.Name).Value = r.Cells("C" & c).Value
                    Else
                        If col.Name.StartsWith("C") AndAlso r.Cells("C" & c).Value = 1 Then r.Cells(col.Name).Value = False

                    End If
                End If
            Next
        Next
    End Sub
End Class
