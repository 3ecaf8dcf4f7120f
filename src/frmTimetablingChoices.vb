''' <summary>
''' Lets a user pick a year group, choose which subjects are offered as options for that year, and
''' record each student's ranked option choices. On load, cmbYear is filled from the registration
''' groups of current students. Changing the year, or cmbChoices, first runs ReconcileOptionChoices
''' for each matching student and then calls FillChoices, which rebuilds the available and chosen
''' subject grids and a crosstab of students against chosen subjects. Double-clicks on those grids
''' write straight to the database: the subject grids add or remove an offered subject and then
''' refill, while the crosstab adds or removes one student's ranked choice in place. Every query is
''' built from cmbYear.Text, so it must hold a year before the other handlers do useful work.
''' </summary>
Public Class frmTimetablingChoices
   Dim ordertext As String = " surname,forename,middlenames "
   Dim mousex As Long
   Dim mousey As Long
   Dim mdown As Boolean
   Private Sub frmTimetableChoices_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
      ' Each distinct registration group of current students becomes one year entry. Selecting the
      ' first entry raises SelectedIndexChanged, which does the first load of all grids; with no
      ' groups the grids stay unfilled.
      FillListControl(cmbYear, "Select distinct " & SQLVal("RegistrationGroup", 0) & " FROM students where currentstudent = true order by " & SQLVal("RegistrationGroup", 0), dcSchool, 0)
      If cmbYear.Items.Count > 0 Then
         cmbYear.SelectedIndex = 0
      End If
   End Sub

   ''' <summary>
   ''' Runs for both combo boxes. Students are matched by prefix, so a year text of "10" matches the
   ''' groups "10A" and "10B". Each matching student is reconciled before FillChoices runs, so the
   ''' crosstab reads reconciled rows.
   ''' </summary>
   Private Sub cmbYear_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbYear.SelectedIndexChanged, cmbChoices.SelectedIndexChanged
      Dim dt As DataTable
      Dim ct As Integer
      dt = GetDatabaseTable("Select studcode from students where registrationgroup like " & ToSqLText(cmbYear.Text & "%", "String") & " AND currentstudent = true ORDER BY surname,forename,middlenames", dcSchool)
      ' The counter runs from 1 to Count and indexes with ct - 1. A year with no students makes no
      ' calls.
      For ct = 1 To dt.Rows.Count
         ReconcileOptionChoices(CStr(dt.Rows(ct - 1)("Studcode")))
      Next
      FillChoices()
      ' Shows the option number stored for this year in TimetableOptionLines.
      cmbChoices.Text = LookUpInfo("Select OptionNumber from TimetableOptionLines where Year = " & ToSqLText(cmbYear.Text, "String"), 0, 0, dcSchool) & ""
   End Sub
   Private Sub FillChoices()
      Dim sql As String
      Dim ix As Integer = 0
      ' The current row index is kept so the same position can be reselected after the grid is
      ' refilled. It is dropped if the refilled grid is shorter.
      If Me.dgvSubjectsAvailable.Rows.Count > 0 Then ix = dgvSubjectsAvailable.CurrentRow.Index
      ' This right join keeps every subject and matches it against this year's offerings. Keeping
      ' only unmatched rows (q.Subject IS NULL) lists choosable subjects that are not yet offered.
      FillTable(dgvSubjectsAvailable, "SELECT     Subjects.Subject " & _
"FROM         (SELECT     TimetableOptionChoicesID, OptionYear, OptionOrder, Subject, MaximumClassSize " & _
"FROM TimetableOptionChoices  WHERE      (OptionYear =" & ToSqLText(cmbYear.Text, "String") & ")) AS q RIGHT OUTER JOIN Subjects ON q.Subject = Subjects.Subject " & _
"WHERE     (q.Subject IS NULL) and OptionChoosable  = 1 order by subjects.subject", dcSchool)
      If ix < dgvSubjectsAvailable.Rows.Count Then dgvSubjectsAvailable.CurrentCell = dgvSubjectsAvailable.Rows(ix).Cells(0)
      If Me.dgvSubjectsChosen.Rows.Count > 0 Then ix = dgvSubjectsChosen.CurrentRow.Index
      ' This is the same join, keeping matched rows instead, and it adds each offering's maximum
      ' class size.
      FillTable(dgvSubjectsChosen, "SELECT     Subjects.Subject,q.maximumclasssize  as [Max Class] " & _
"FROM         (SELECT     TimetableOptionChoicesID, OptionYear, OptionOrder, Subject, MaximumClassSize " & _
"FROM TimetableOptionChoices WHERE (OptionYear = " & ToSqLText(cmbYear.Text, "String") & ")) AS q RIGHT OUTER JOIN Subjects ON q.Subject = Subjects.Subject " & _
"WHERE     (q.Subject IS not NULL) and OptionChoosable  = 1 order by subjects.subject", dcSchool)
      If ix < dgvSubjectsChosen.Rows.Count Then dgvSubjectsChosen.CurrentCell = dgvSubjectsChosen.Rows(ix).Cells(0)

      ' The result is only tested for being non-empty, that is, whether the year offers any
      ' subject. With none, the crosstab is hidden, since a pivot would have no subject columns.
      sql = PivotHeaders("Select Subject  FROM TimetableOptionChoices where TimetableOptionChoices.OptionYear = " & ToSqLText(cmbYear.Text, "String") & " order by subject", dcSchool, "[", "]")
      If sql > "" Then
         Dim tsql As String
         ' This is a Jet/Access crosstab. Every current student in the year is paired with every
         ' subject offered for the year, then left-joined to that student's stored ranks. Each
         ' student therefore gets one row and each offered subject one column, holding the rank or
         ' nothing. Column 0 is the name, column 1 is studcode, and subjects start at column 2.
         tsql = "TRANSFORM sum(OptionOrder) SELECT Surname +', ' + forename as [Student],studcode From  (SELECT     q.Surname, q.Forename, q.MiddleNames, q.STUDCODE, q.RegistrationGroup, q.OptionYear, q.Subject, TimetableStudentOptions.OptionOrder " & _
"FROM         (SELECT     Students.Surname, Students.Forename, Students.MiddleNames, Students.STUDCODE, Students.RegistrationGroup, TimetableOptionChoices.OptionYear, TimetableOptionChoices.Subject " & _
"FROM          TimetableOptionChoices, Students WHERE      (Students.RegistrationGroup LIKE " & ToSqLText(cmbYear.Text & "%", "String") & ") AND (Students.currentstudent = true) AND (TimetableOptionChoices.OptionYear = " & ToSqLText(cmbYear.Text, "String") & ")) AS q " & _
"LEFT OUTER JOIN TimetableStudentOptions ON q.STUDCODE = TimetableStudentOptions.STUDCODE AND q.Subject = TimetableStudentOptions.Subject) as p " & _
"where RegistrationGroup like " & ToSqLText(cmbYear.Text & "%", "String") & " GROUP BY Surname, Forename, MiddleNames, studcode ORDER BY Surname, Forename, MiddleNames PIVOT p.subject"

         FillTable(dgvChoices, tsql, dcSchool)
         ' The double-click handler reads studcode from column 1 and treats columns from 2 onward
         ' as subjects, so this layout must not change.
         dgvChoices.Columns(1).Visible = False ' Hide Studcode column
         dgvChoices.Visible = True
      Else
         dgvChoices.Visible = False
      End If
   End Sub

   Private Sub dgvSubjects_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvSubjectsChosen.CellDoubleClick, dgvSubjectsAvailable.CellDoubleClick
      ' Only double-clicks on a subject cell, not a header, move a subject between the lists. Both
      ' grids are refilled either way.
      If e.RowIndex >= 0 AndAlso e.ColumnIndex = 0 Then
         ' Double-clicking in the chosen grid withdraws that subject for the year. Double-clicking
         ' in the available grid offers it.
         If sender Is dgvSubjectsChosen Then
            ExecuteQuery("Delete  from TimetableOptionchoices where optionyear = " & ToSqLText(cmbYear.Text, "String") & " AND subject = " & ToSqLText(CStr(sender.CurrentRow.Cells(0).Value), "String"), dcSchool, True)
         Else
            ' A newly offered subject starts with a maximum class size of 35.
            ExecuteQuery("INSERT INTO TimetableOptionchoices (optionyear,subject,MaximumClassSize) VALUES ( " & ToSqLText(cmbYear.Text, "String") & ", " & ToSqLText(CStr(sender.CurrentRow.Cells(0).Value), "String") & ",35)", dcSchool, True)
         End If
      End If
      FillChoices()

   End Sub

   Private Sub dgvSubjects_CellMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvSubjectsAvailable.CellMouseClick, dgvSubjectsAvailable.CellMouseClick
   End Sub

   Private Sub dgvSubjects_CellStateChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellStateChangedEventArgs) Handles dgvSubjectsAvailable.CellStateChanged, dgvSubjectsAvailable.CellStateChanged

   End Sub

   Private Sub dgvSubjects_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgvSubjectsAvailable.MouseClick, dgvSubjectsAvailable.MouseClick
   End Sub

   Private Sub tbcChoices_TabIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
   End Sub

   Private Sub chkOrder_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkOrder.CheckedChanged
      If chkOrder.Checked Then
         ordertext = " registrationgroup, surname,forename,middlenames "
      Else
         ordertext = " surname,forename,middlenames "
      End If
   End Sub

   Private Sub dgvChoices_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvChoices.CellContentClick
   End Sub

   Private Sub dgvChoices_CellContentDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvChoices.CellContentDoubleClick
   End Sub

   ''' <summary>
   ''' Toggles one student's choice of the clicked subject column. An empty cell or "0" adds the
   ''' subject as the next rank. A positive rank removes it and closes the gap.
   ''' </summary>
   Private Sub dgvChoices_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvChoices.CellDoubleClick
      Dim i As Integer
      Dim j As Integer
      Dim max As Integer
      If e.RowIndex < 0 Then Exit Sub
      With dgvChoices
         ' Both blank and "0" count as not chosen, because a removal leaves "0" in the cell.
         If Trim(.Rows(e.RowIndex).Cells(e.ColumnIndex).EditedFormattedValue) = "" Or Trim(.Rows(e.RowIndex).Cells(e.ColumnIndex).EditedFormattedValue) = "0" Then
            'New
            For i = 2 To .Columns.Count - 1
               If Not IsDBNull(.Rows(e.RowIndex).Cells(i).Value) Then
                  If max < CInt(.Rows(e.RowIndex).Cells(i).Value) Then
                     max = .Rows(e.RowIndex).Cells(i).Value
                  End If
               End If
            Next
            'execute sql: "Insert Into TimetableStudentOptions (studcode,subject,optionorder) Values('5xx1','German',699)
            ExecuteQuery("Insert Into TimetableStudentOptions (studcode,subject,OptionOrder) Values( " & ToSqLText(CStr(.Rows(e.RowIndex).Cells(1).Value), "String") & "," & ToSqLText(.Columns(e.ColumnIndex).Name, "string") & "," & max + 1 & ")", dcSchool, False)
            ' The cell is set directly, and the grid is not refilled.
            .Rows(e.RowIndex).Cells(e.ColumnIndex).Value = max + 1
         Else
            'Delete
            If Val(.Rows(e.RowIndex).Cells(e.ColumnIndex).EditedFormattedValue) > 0 Then
               ' Every rank above the removed one drops by one. With ranks 1, 2 and 3, removing 2
               ' turns 3 into 2, so ranks stay contiguous. The clicked cell itself is not changed
               ' here.
               For j = 2 To .Columns.Count - 1
                  If Not IsDBNull(.Rows(e.RowIndex).Cells(j).Value) Then
                     If Val(.Rows(e.RowIndex).Cells(e.ColumnIndex).EditedFormattedValue) < CInt(.Rows(e.RowIndex).Cells(j).Value) Then
                        .Rows(e.RowIndex).Cells(j).Value = .Rows(e.RowIndex).Cells(j).Value - 1
                     End If
                  End If
               Next
               ' The database gets the same shift. This query still reads the removed rank from
               ' the clicked cell, which is why the cell is cleared only afterwards.
               ExecuteQuery("Update TimetableStudentOptions set Optionorder = Optionorder-1 where studcode = " & ToSqLText(CStr(.Rows(e.RowIndex).Cells(1).Value), "String") & " AND Optionorder >" & ToSqLText(CStr(.Rows(e.RowIndex).Cells(e.ColumnIndex).EditedFormattedValue), "integer"), dcSchool, False)
               ExecuteQuery("Delete * from TimetableStudentOptions where studcode = " & ToSqLText(CStr(.Rows(e.RowIndex).Cells(1).Value), "String") & " AND subject =" & ToSqLText(.Columns(e.ColumnIndex).Name, "string"), dcSchool, False)
               ' "0" marks the cell as not chosen, so a later double-click adds it again.
               .Rows(e.RowIndex).Cells(e.ColumnIndex).Value = "0"
            End If

         End If
      End With
   End Sub

   Private Sub dgvChoices_CellEndEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvChoices.CellEndEdit
   End Sub

   Private Sub dgvChoices_CellLeave(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvChoices.CellLeave
   End Sub

   Private Sub dgvChoices_CellPainting(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles dgvChoices.CellPainting
      Dim vertical As Boolean
      ' Only header cells from column 1 onward are drawn vertically. Column 1 is hidden, so in
      ' practice this applies to the subject headers.
      If e.RowIndex = -1 AndAlso e.ColumnIndex >= 1 Then
         vertical = True
      Else
         vertical = False
      End If

      If vertical And Not IsNothing(e.Value) Then
         Dim fNormal As Font = New Font(Me.Font.FontFamily, Me.Font.Size, FontStyle.Regular)
         e.PaintBackground(e.ClipBounds, True)

         Dim rect As Rectangle = dgvChoices.GetColumnDisplayRectangle(e.ColumnIndex, True)
         ' The width of the text, plus two spaces, becomes the header height needed for the
         ' rotated text.
         Dim strSize = New Size(TextRenderer.MeasureText((e.Value.ToString() & "  "), e.CellStyle.Font))
         If dgvChoices.ColumnHeadersHeight < strSize.Width Then
            ' The header height only ever grows, so the longest subject name sets it.
            dgvChoices.ColumnHeadersHeight = strSize.Width
         End If

         ' The origin is moved down by the text width and the drawing rotated -90 degrees, so text
         ' runs bottom to top. The header's Y and X are passed swapped because the axes are
         ' rotated.
         e.Graphics.TranslateTransform(0, strSize.Width + 5)
         e.Graphics.RotateTransform(-90)
         e.Graphics.FillRectangle(New SolidBrush(SystemColors.Control), rect)
         e.Graphics.DrawString(e.Value.ToString(), e.CellStyle.Font, Brushes.Black,
             New PointF(rect.Y + 5, rect.X + 6))
         ' The rotation and translation are undone in reverse order, leaving the Graphics
         ' unchanged for later cells.
         e.Graphics.RotateTransform(90)
         e.Graphics.TranslateTransform(0, -strSize.Width - 5)
         ' Handled stops the grid from also drawing the normal horizontal header.
         e.Handled = True
         ' Each subject column is fixed at 35 pixels whenever its header paints, so every subject
         ' column gets the same narrow width.
         dgvChoices.Columns(e.ColumnIndex).Width = 35

      End If

   End Sub

   Private Sub dgvChoices_CellValidated(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvChoices.CellValidated
   End Sub

   Private Sub dgvChoices_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvChoices.CurrentCellChanged
      Try
         Dim row As DataGridViewRow
         row = dgvChoices.CurrentRow
      Catch ex As Exception
      End Try
   End Sub

   Private Sub gbChoices_Enter(ByVal sender As Object, ByVal e As System.EventArgs)
   End Sub

   Private Sub dgvChoices_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvChoices.KeyDown
   End Sub

   ''' <summary>
   ''' The selected year is passed to the wizard before it opens. ShowDialog blocks this form until
   ''' the wizard closes.
   ''' </summary>
   Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
      wzdStudentChoices.yr = cmbYear.Text
      wzdStudentChoices.ShowDialog(Me)
   End Sub

   Private Sub dgvSubjectsAvailable_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvSubjectsAvailable.CellContentClick

   End Sub
End Class
