' Handles a student form's house-point grid, its SEN record panel, a drag-and-drop file list and
' new-student entry. FillSENRecords picks which SEN records the current staff member sees from
' their Staffroles rows. It fills lstRecords for display and lSEN with the matching SENRecordID at
' each list index. Every SEN handler that edits, deletes or loads a record turns
' lstRecords.SelectedIndex into an ID through lSEN, so the two must be refilled together. Field
' edits are written straight to the database when a control is validated, and then the list is
' refilled with the selection restored by ID.
Partial Public Class frmStudentsShow
    Inherits EvbeTo.SAForm

#Region "House Points Form"

    ''' <summary>
    ''' The confirmation defaults to No. Each ticked row is deleted by its own query, and the grid
    ''' is reloaded only once, after the loop, so the rows being walked do not change under it.
    ''' </summary>
    Private Sub butHPsRemove_Click(sender As System.Object, e As System.EventArgs) Handles butHPsRemove.Click
        'Remove all selected House Points.
        If MsgBox("Are you sure you wish to remove the selected House Points", MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.DefaultButton2,
                  "House Point Removal") = MsgBoxResult.Yes Then
            For Each dr As DataGridViewRow In dgvHPs.Rows
                If dr.Cells("Selected").Value = True Then Database.ExecuteQuery("Delete from formfile where formfileid =" & dr.Cells("FormFileID").Value, dcSchool, False)
            Next
            FillHPs(Studcode)
        End If
    End Sub

    Private Sub dgvHPs_CellContentClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvHPs.CellContentClick
        'Check for when a HP entry is selected.
        dgvHPs.EndEdit()
        If dgvHPs.Rows.Count = 0 Then Exit Sub
        dgvHPs.UpdateCellValue(dgvHPs.CurrentCell.ColumnIndex, dgvHPs.CurrentCell.RowIndex)
        Dim cnt As Integer
        For Each dr As DataGridViewRow In dgvHPs.Rows
            ' A True comparison converts to -1 in VB, so subtracting it adds one for each ticked
            ' row; two ticked rows give cnt = 2. Column 0 must be the checkbox column.
            cnt -= CType(dr.Cells(0), DataGridViewCheckBoxCell).Value = True
        Next
        ' Remove is available only while at least one row is ticked.
        butHPsRemove.Enabled = cnt > 0
    End Sub

#End Region

#Region "SEN Referral"

    Private Sub FillSENRecords()
        'Check Staff role
        Dim tab As DataTable = Database.GetDatabaseTable("Select * from Staffroles where stffcode=" & Database.ToSqLTextOLE(Database.stffcode, "String"), Database.dcSchool)
        ' Roles are joined as, for example, "HOY/SEN/" and matched by substring. "SENCO" also
        ' contains "SEN", so the SENCO test must come before the plain SEN test.
        Dim r As String = ""
        If Not tab Is Nothing AndAlso tab.Rows.Count > 0 Then
            For Each dr As DataRow In tab.Rows
                r &= dr("Role") & "/"
            Next

            ' HT and DH see every record, locked ones included, and only this branch shows the
            ' lock checkbox.
            If r.Contains("HT") Or r.Contains("DH") Then 'Force UI to display all records rather than current staff.
                FillListControlwithID(lstRecords, "Select SENRecordID, EventDate + ': ' + RecordDetails from SENRecord where studcode = " & Database.ToSqLTextOLE(ucStudents.studcode, "String") &
                                      " order by EventDate,summary, SENRecordID ", Database.dcSchool, 1, lSEN)
                chkSLTLock.Visible = True
            ElseIf r.Contains("SENCO") Or r.Contains("HOY") Or r.Contains("PB") Then
                ' These roles see only unlocked records, with the date shown in the 'd MMM yy'
                ' form.
                FillListControlwithID(lstRecords, "Select SENRecordID, format(EventDate,'d MMM yy') + ': ' + RecordDetails from SENRecord where studcode = " & Database.ToSqLTextOLE(ucStudents.studcode, "String") &
                                      " and (sltlock is null or sltlock=false) order by EventDate,summary, SENRecordID ", Database.dcSchool, 1, lSEN)
            ElseIf r.Contains("SEN") Then
                ' Plain SEN staff see only unlocked records whose main staff has none of the senior
                ' roles, or has no role row.
                FillListControlwithID(lstRecords, "Select SENRecordID, EventDate + ': ' + RecordDetails from SENRecord" &
                                      " where studcode = " & Database.ToSqLTextOLE(ucStudents.studcode, "String") &
                                      " and (sltlock is null or sltlock=false) and not exists (select * from staffroles where staffroles.stffcode = senrecord.mainstaff and (staffroles.role ='HOY' or staffroles.role ='DH' or staffroles.role ='HT' or staffroles.role ='SENCO' or staffroles.role ='PB'))" &
                                      " order by EventDate,summary, SENRecordID ", Database.dcSchool, 1, lSEN)
            End If
        Else 'Current staff member. 
            ' Staff with no Staffroles row see only records where they are the main staff.
            FillListControlwithID(lstRecords, "Select SENRecordID, EventDate & ': ' & RecordDetails from SENRecord where studcode = " & Database.ToSqLTextOLE(ucStudents.studcode, "String") &
                                  " and mainstaff = " & Database.ToSqLTextOLE(Database.stffcode, "String") &
                                  " order by EventDate,summary, SENRecordID ", Database.dcSchool, 1, lSEN)
        End If

        butSRRemove.Enabled = lstRecords.Items.Count > 0

        ' Selecting the first record raises lstRecords_SelectedIndexChanged, which loads its
        ' fields. With no records the detail panel is collapsed.
        If lstRecords.Items.Count > 0 Then
            lstRecords.SelectedIndex = 0
            scSEN.Panel2Collapsed = False
        Else
            scSEN.Panel2Collapsed = True
        End If
    End Sub

    Private Sub butSRAdd_Click(sender As System.Object, e As System.EventArgs) Handles butSRAdd.Click
        Dim lTemp As List(Of Integer)
        Dim dat As Date = Now()
        ' The placeholder row holds today's date and the text 'New Record' for the current staff
        ' member and student. The user then types over it.
        Database.ExecuteQuery("Insert Into SENRecord (RecordDate,RecordDetails,MainStaff,EventDate,studcode) Values (" & Database.ToSqLTextOLE(Now.Date, "Date") & ",'New Record'," & Database.ToSqLTextOLE(Database.stffcode, "String") & "," &
                              Database.ToSqLTextOLE(dat.Date, "Date") & "," & Database.ToSqLTextOLE(ucStudents.studcode, "String") & ")", Database.dcSchool, False)
        FillSENRecords()
        ' The IDs are sorted in a copy because lSEN must keep the list's order. The largest
        ' SENRecordID is taken as the new record and looked up in lSEN to get its list position.
        lTemp = New List(Of Integer)(lSEN)
        lTemp.Sort()
        If lTemp.Count > 0 Then lstRecords.SelectedIndex = lSEN.IndexOf(lTemp(lTemp.Count - 1))
        ' Puts the cursor in the details box with the placeholder text selected, ready to be
        ' replaced.
        txtSR.Focus()
        txtSR.SelectAll()
    End Sub

    Private Sub butSRRemove_Click(sender As System.Object, e As System.EventArgs) Handles butSRRemove.Click
        Dim i As Integer
        If lstRecords.SelectedIndex >= 0 Then
            If MsgBox("Are you sure you wish to remove the record dated: " & txtSR1.Text & vbNewLine & txtSR2.Text, MsgBoxStyle.YesNo + MsgBoxStyle.Critical + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2,
                      "SEN Record Deletion") = MsgBoxResult.Yes Then
                ' The position is saved before the refill. Afterwards the same position is kept,
                ' or the last item is chosen if the deleted record was last; deleting index 4 of 5
                ' leaves 4 items, so index 3 is selected.
                i = lstRecords.SelectedIndex
                ' The ID must be read from lSEN before FillSENRecords rebuilds it.
                Database.ExecuteQuery("Delete from SENRecord where SENRECORDID=" & lSEN(lstRecords.SelectedIndex), Database.dcSchool, False)
                FillSENRecords()
                If i < lstRecords.Items.Count Then
                    lstRecords.SelectedIndex = i
                ElseIf lstRecords.Items.Count > 0 Then
                    lstRecords.SelectedIndex = lstRecords.Items.Count - 1
                End If
            End If
        End If
        butSRRemove.Enabled = lstRecords.Items.Count > 0
    End Sub

    Private Sub butSRStaffAdd_Click(sender As System.Object, e As System.EventArgs) Handles butSRStaffAdd.Click
        ' lstaff is filled in the same order as the dialog's list, so a list index is also an
        ' lstaff index. SENStaff codes come first, then staff of type S or A.
        Dim addcd As New dlgClassesAdd, lstaff As New List(Of String)
        Dim dr1 As DataTable = Database.GetDatabaseTable("Select * from SENStaff order by stffcode", Database.dcSchool)
        For Each dr As DataRow In dr1.Rows
            addcd.clbList.Items.Add(dr("stffcode"))
            lstaff.Add(dr("stffcode"))
        Next
        dr1 = Database.GetDatabaseTable("Select distinct stffcode, forename + ' ' + surname,surname,forename from staff where type ='S' or type = 'A' order by surname,forename ", Database.dcSchool)
        For Each dr As DataRow In dr1.Rows
            addcd.clbList.Items.Add(dr("stffcode"))
            lstaff.Add(dr("stffcode"))
        Next

        'Check Existing Selected members and check them.
        For Each Code As String In lstSR.Items
            If lstaff.Contains(Code) Then
                ' A code present in both tables appears twice; IndexOf ticks only its first entry.
                addcd.clbList.SetItemChecked(lstaff.IndexOf(Code), True)
            Else
                ' Codes saved on the record but found in neither table are added after the lstaff
                ' entries, so their index is at least lstaff.Count.
                If Not addcd.clbList.Items.Contains(Code) Then addcd.clbList.Items.Add(Code)
                addcd.clbList.SetItemChecked(addcd.clbList.Items.IndexOf(Code), True)
            End If
        Next
        addcd.OK_Button.Text = "Save"
        addcd.Text = "Staff Involved"
        addcd.clbList.Visible = True
        addcd.ShowDialog()
        If addcd.DialogResult = Windows.Forms.DialogResult.OK Then
            Dim sStaff As String = ""
            lstSR.Items.Clear()
            For Each itm As String In addcd.clbList.CheckedItems
                ' That boundary tells table codes apart from codes that were only on the record.
                If addcd.clbList.Items.IndexOf(itm) < lstaff.Count Then
                    lstSR.Items.Add(lstaff.Item(addcd.clbList.Items.IndexOf(itm)))
                    sStaff &= lstaff.Item(addcd.clbList.Items.IndexOf(itm)) & "/"
                Else
                    lstSR.Items.Add(itm)
                    sStaff &= itm & "/"
                End If
            Next
            ' Trims the trailing slash, so "AB/CD/" becomes "AB/CD". This is the format
            ' lstRecords_SelectedIndexChanged splits on "/".
            If sStaff > "" Then sStaff = Mid(sStaff, 1, sStaff.Length - 1)
            ' This relies on a record being selected, because the ID comes from lSEN at the
            ' current list index.
            Database.ExecuteQuery("update SENRecord set Otherstaff = " & Database.ToSqLTextOLE(sStaff, "String") & " where senrecordid = " & lSEN(lstRecords.SelectedIndex), dcSchool, False)

        End If

    End Sub

    ''' <summary>
    ''' Each control's Tag holds the SENRecord column it edits. dpSR is written as a Date and the
    ''' others as String.
    ''' </summary>
    Private Sub SENRecordField_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSR.Validated, cmbSR.Validated, dpSR.Validated
        If lstRecords.SelectedIndex >= 0 Then
            Database.ExecuteQuery("Update SENRecord set [" & sender.tag & "] = " & ToSqLTextOLE(sender.text, IIf(sender Is dpSR, "Date", "String")) & " WHERE senrecordid = " & lSEN(lstRecords.SelectedIndex), dcSchool, False)
            ' Detail and date edits can change a list entry's text and its place in the order, so
            ' the list is refilled and the same record is selected again by ID. cmbSR edits skip
            ' this.
            If sender Is txtSR Or sender Is dpSR Then
                Dim tmp As Integer = lSEN(lstRecords.SelectedIndex)
                FillSENRecords()
                lstRecords.SelectedIndex = lSEN.IndexOf(tmp)
            End If
        End If
    End Sub

    Private Sub lstFiles_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstFiles.DragDrop
        Dim sFiles() As String = e.Data.GetData(DataFormats.FileDrop)
        For Each fl As String In sFiles
            ' Files are copied under their own names by joining FileRoot and the name directly, so
            ' FileRoot must end with a path separator. File.Copy throws if a file of that name
            ' already exists.
            System.IO.File.Copy(fl, FileRoot & IO.Path.GetFileName(fl))
            FillDirectory()
        Next
    End Sub

    Private Sub lstFiles_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstFiles.DragEnter
        Dim dde = e.Data
        ' Every drag over the list is accepted as a copy.
        e.Effect = DragDropEffects.Copy
    End Sub

    Private Sub lstFiles_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstFiles.MouseDoubleClick
        Try
            ' lstFiles.Text must be a full path; Process.Start opens the file with its associated
            ' program. Any failure is reported with the path.
            If System.IO.File.Exists(lstFiles.Text) Then
                Process.Start(lstFiles.Text)
            Else
                MsgBox("This file does not exist.")
            End If
        Catch ex As Exception
            MsgBox(ex.Message & vbNewLine & lstFiles.Text)
        End Try
    End Sub

    Private Sub lstRecords_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstRecords.SelectedIndexChanged
        'Check Staff role
        Dim tab As DataTable = Database.GetDatabaseTable("Select * from Staffroles where stffcode=" & Database.ToSqLTextOLE(Database.stffcode, "String"), Database.dcSchool)
        Dim r As String = ""
        ' The record is loaded by the ID stored in lSEN at the selected list position.
        Dim dt As DataTable = Database.GetDatabaseTable("Select * from SENRecord where SENRecordID=" & lSEN(lstRecords.SelectedIndex), Database.dcSchool)
        If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
            For Each c As Control In {txtSR1, txtSR2, txtSR, cmbSR, lstSR, dpSR}
                ' Each control's Tag names its column. The date is shown in long date form, and a
                ' null field becomes an empty string through the & "".
                c.Text = If(c Is dpSR, Format(dt.Rows(0).Item(c.Tag), "D"), dt.Rows(0).Item(c.Tag) & "")
            Next
            lstSR.Items.Clear()
            Dim lOtherStaff As New List(Of String)
            ' OtherStaff holds slash-separated staff codes, as saved by butSRStaffAdd_Click.
            If dt.Rows(0)("OtherStaff") & "" > "" Then
                lOtherStaff.AddRange(dt.Rows(0)("otherstaff").ToString.Split("/"))
                lstSR.Items.AddRange(dt.Rows(0)("otherstaff").ToString.Split("/"))
            End If

            ' A null SLTLock counts as unlocked, shown in green as Public.
            If Not IsDBNull(dt.Rows(0)("SLTLock")) AndAlso dt.Rows(0)("SLTLock") = True Then
                chkSLTLock.Checked = True
                chkSLTLock.BackColor = Color.DarkRed
                chkSLTLock.Text = "Private"
            Else
                chkSLTLock.Checked = False
                chkSLTLock.BackColor = Color.DarkGreen
                chkSLTLock.Text = "Public"
            End If

        End If

        If Not tab Is Nothing AndAlso tab.Rows.Count > 0 Then
            For Each dr As DataRow In tab.Rows
                r &= dr("Role") & "/"
            Next
        End If

        ' An empty role string means a staff member who sees only their own records, so all fields
        ' can be edited.
        If r = "" Then
            For Each c As Control In {txtSR1, txtSR2, txtSR, cmbSR, lstSR, dpSR}
                c.Enabled = True
            Next

        ElseIf r.Contains("HT") Or r.Contains("DH") Or r.Contains("SENCO") Then
            For Each c As Control In {txtSR1, txtSR2, txtSR, cmbSR, lstSR, dpSR}
                c.Enabled = True
            Next
        ElseIf r.Contains("HOY") Or r.Contains("PB") Then
            For Each c As Control In {txtSR1, txtSR2, txtSR, cmbSR, lstSR, dpSR}
                c.Enabled = dt.Rows(0)("mainstaff") = Database.stffcode
            Next
        End If
    End Sub

    Private Sub chkSLTLock_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkSLTLock.CheckedChanged
        If lstRecords.SelectedIndex >= 0 Then
            ' The lock is stored as 1 or 0, and the record is then reloaded. If the reload sets
            ' Checked to a different value, this handler runs once more and writes that value; the
            ' pass after that finds no change.
            Database.ExecuteQuery("Update SENRecord set [SLTLock] = " & IIf(chkSLTLock.Checked, 1, 0) & " WHERE senrecordid = " & lSEN(lstRecords.SelectedIndex), dcSchool, False)
            lstRecords_SelectedIndexChanged(sender, e)
        End If
    End Sub

    Private Sub tabSENEvents_Click(sender As System.Object, e As System.EventArgs) Handles tabSENEvents.Click
        ' Reloads the SEN list each time the tab is clicked, so the records match the current
        ' student and role.
        FillSENRecords()
    End Sub

    Private Sub tabStudents_Selected(sender As Object, e As System.Windows.Forms.TabControlEventArgs) Handles tabStudents.Selected
        ' Re-runs the student-change handler for the current Studcode when the tab is selected.
        UcStudents_StudentChanged(Studcode, lstStudents)
    End Sub
#End Region

    Private Sub butStudentAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butStudentAdd.Click
        Dim noform As New dlgStudentAdd
        ' Proposes the next code as the highest studcode not starting with 8 or 9, plus one,
        ' padded to five digits. For example, "01234" gives 1234 + 1, shown as "01235". With no
        ' rows, Val("") is 0, giving "00001". The user may edit it in the dialog.
        Dim sSelected As String = Format(Val(Database.LookUpInfo("Select max(studcode) from students where (studcode not  like '9%' and studcode not  like '8%') ", 0, 0, Database.dcSchool) & "") + 1, "00000")
        Dim tmp As String
        noform.txtName4.Text = sSelected
        noform.ShowDialog(Me)
        If noform.DialogResult = Windows.Forms.DialogResult.OK Then
            sSelected = noform.txtName4.Text
            ' Gender is stored as M or F, or as N when neither option is checked. The new row is
            ' marked as a current student.
            Database.ExecuteQuery("Insert into students (forename,middlenames,surname,dob,studcode,gender,currentstudent) values (" & Database.ToSqLTextOLE(noform.txtName1.Text & "", "STring") & "," &
                                          Database.ToSqLTextOLE(noform.txtName2.Text & "", "STring") & "," & Database.ToSqLTextOLE(noform.txtName3.Text & "", "STring") & "," & Database.ToSqLTextOLE(noform.txtName5.Text & "", "Date") & "," &
                                          Database.ToSqLTextOLE(noform.txtName4.Text & "", "STring") & "," & Database.ToSqLTextOLE(IIf(noform.optMale.Checked, "M", IIf(noform.optFemale.Checked, "F", "N")), "STring") & ",1)", Database.dcSchool, False)
            'Fill Student List before setting the selected student in ListBox
            ucStudents.cmbSurname_TextChanged(ucStudents.cmbSurname, e)
            ' The refreshed list shows codes in brackets, so the new student is found by its
            ' "(code)" text and then selected.
            For Each tmp In ucStudents.lstStudents.Items
                If tmp.Contains("(" & sSelected & ")") Then
                    ucStudents.lstStudents.Text = tmp
                    Exit For
                End If
            Next
        End If
    End Sub

End Class
