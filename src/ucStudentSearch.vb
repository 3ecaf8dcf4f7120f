Imports System.Data.OleDb
''' <summary>
''' Pupil picker shared by the pupil screens. Each list line reads "Forename Middlenames SURNAME,
''' Group (studcode)", the text frmStudentsShow rebuilds after an edit and the hosts parse back.
''' </summary>
Public Class ucStudentSearch
    ''' <summary>
    ''' This is raised with the code parsed from the chosen line and with this control.
    ''' </summary>
    Public Event StudentChanged(ByVal s As String, ByVal sender As Object)
    Public Event LockStateChanged(ByVal s As Boolean)
    Public studcode As String
    ''' <summary>
    ''' Maps each students column name to its .NET type, taken from an empty query's schema.
    ''' </summary>
    Private SearchColumns As New Dictionary(Of String, Type)

    Private Sub ucStudentSearch_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        FillListControl(cmbYear, "Select distinct registrationgroup from students where registrationgroup > '' order by registrationgroup", dcSchool, 0, "All")
        FillListControl(cmbSurname, "Select distinct surname from students where surname > '' order by surname", dcSchool, 0)
        FillListControl(cmbForename, "Select distinct forename from students where forename > '' order by forename", dcSchool, 0)
        ' "1 = 0" returns no rows but still gives every column with its type.
        Dim dt As DataTable = GetDatabaseTable("Select * from students where 1 = 0", dcSchool)
        If dt IsNot Nothing Then
            ' The blank first entry means no column search.
            cmbSearch.Items.Add("")
            For Each c As DataColumn In dt.Columns
                SearchColumns.Add(c.ColumnName, c.DataType)
                cmbSearch.Items.Add(c.ColumnName)
            Next
        End If
        ' Setting the text fires cmbYear.TextChanged, which cmbSurname_TextChanged handles, and
        ' that does the first fill.
        cmbYear.Text = "All"
        ' The host learns the starting lock state.
        RaiseEvent LockStateChanged(chkLock.Checked)
    End Sub

    ''' <summary>
    ''' Refills both lists from the filters. Hosts call it after changing a pupil's name or adding
    ''' one, before selecting the new line text.
    ''' </summary>
    Public Sub cmbSurname_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSurname.TextChanged, cmbForename.TextChanged, cmbYear.TextChanged, txtSearch.TextChanged, chkSearch.CheckedChanged
        ' OleDb binds "?" by position and ignores parameter names, so each condition adds its
        ' parameter in the same order.
        Dim w As New List(Of String)
        Dim cmd As New OleDbCommand("", dcSchool)
        ' If exactly one of current or non-current is ticked, that one is filtered on. Both ticked
        ' means no filter, and neither ticked means "1 = 0", an empty list.
        If chkCurrent.Checked <> chkNonCurrent.Checked Then
            w.Add("currentstudent = ?")
            cmd.Parameters.AddWithValue("current", chkCurrent.Checked)
        ElseIf Not chkCurrent.Checked Then
            w.Add("1 = 0")
        End If
        If cmbYear.Text > "" And cmbYear.Text <> "All" Then
            w.Add("registrationgroup = ?")
            cmd.Parameters.AddWithValue("group", cmbYear.Text)
        End If
        If cmbSurname.Text > "" Then
            w.Add("surname like ?")
            ' A prefix match: "Sm" becomes "Sm%".
            cmd.Parameters.AddWithValue("surname", cmbSurname.Text & "%")
        End If
        If cmbForename.Text > "" Then
            w.Add("forename like ?")
            cmd.Parameters.AddWithValue("forename", cmbForename.Text & "%")
        End If
        ' Only a column offered in cmbSearch is ever named in the SQL.
        If SearchColumns.ContainsKey(cmbSearch.Text) Then
            If SearchColumns(cmbSearch.Text) Is GetType(Boolean) Then
                w.Add("[" & cmbSearch.Text & "] = ?")
                cmd.Parameters.AddWithValue("search", chkSearch.Checked)
            ElseIf txtSearch.Text > "" Then
                w.Add("[" & cmbSearch.Text & "] like ?")
                cmd.Parameters.AddWithValue("search", "%" & txtSearch.Text & "%")
            End If
        End If
        ' With no conditions, the query has no where clause and lists every pupil.
        cmd.CommandText = "Select forename, middlenames, surname, registrationgroup, studcode from students" & IIf(w.Count > 0, " where " & String.Join(" and ", w), "") & " order by surname, forename, middlenames"

        lstStudents.Items.Clear()
        clbStudents.Items.Clear()
        Dim dt As New DataTable
        ' If the fill fails, dt stays empty, the lists end empty and the total reads "0 Students".
        Try
            Dim da As New OleDbDataAdapter
            da.SelectCommand = cmd
            da.Fill(dt)
        Catch ex As Exception
        End Try
        For Each r As DataRow In dt.Rows
            ' For example, Jo with Null middle names, Lee, group 10B, code 55 gives "Jo  LEE, 10B
            ' (55)" with a double space.
            Dim s As String = r("forename") & " " & r("middlenames") & " " & UCase(r("surname") & "") & ", " & r("registrationgroup") & " (" & r("studcode") & ")"
            lstStudents.Items.Add(s)
            clbStudents.Items.Add(s)
        Next
        lblTotal.Text = dt.Rows.Count & " Student" & IIf(dt.Rows.Count = 1, "", "s")
    End Sub

    Private Sub lstStudents_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstStudents.SelectedIndexChanged, clbStudents.SelectedIndexChanged
        ' The cast also works for clbStudents, since CheckedListBox derives from ListBox.
        Dim s As String = CType(sender, ListBox).SelectedItem
        If s Is Nothing Then Exit Sub
        ' Working from the last "(", "… 10B (55)" gives "55)", then "55", so brackets earlier in a
        ' name do not matter.
        s = Mid(s, InStrRev(s, "(") + 1)
        studcode = Mid(s, 1, InStrRev(s, ")") - 1)
        RaiseEvent StudentChanged(studcode, Me)
    End Sub

    ''' <summary>
    ''' cmbSearch names a pupil column; a Yes/No column is matched with chkSearch, any other with
    ''' the text in txtSearch.
    ''' </summary>
    Private Sub cmbSearch_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSearch.TextChanged
        Dim t As Type = Nothing
        SearchColumns.TryGetValue(cmbSearch.Text, t)
        chkSearch.Visible = t Is GetType(Boolean)
        ' With no column chosen, t is Nothing and both inputs are hidden.
        txtSearch.Visible = t IsNot Nothing And t IsNot GetType(Boolean)
        cmbSurname_TextChanged(sender, e)
    End Sub

    Private Sub chkCurrent_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkCurrent.CheckedChanged, chkNonCurrent.CheckedChanged
        If DirectCast(sender, CheckBox).Checked Then
            DirectCast(sender, CheckBox).Image = My.Resources.Resources.tick
        Else
            DirectCast(sender, CheckBox).Image = My.Resources.Resources.cross
        End If
        cmbSurname_TextChanged(sender, e)
    End Sub

    Private Sub chkLock_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkLock.CheckedChanged
        If chkLock.Checked Then
            chkLock.Text = "Records Locked"
            chkLock.Image = My.Resources.Resources.lock
        Else
            chkLock.Text = "Records Unlocked"
            chkLock.Image = My.Resources.Resources.unlock
        End If
        RaiseEvent LockStateChanged(chkLock.Checked)
    End Sub

    Private Sub butAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butAll.Click, butNone.Click, butInvert.Click
        For n As Integer = 0 To clbStudents.Items.Count - 1
            ' Invert flips each item; otherwise an item is checked only for butAll, so butNone
            ' unchecks all.
            clbStudents.SetItemChecked(n, IIf(sender Is butInvert, Not clbStudents.GetItemChecked(n), sender Is butAll))
        Next
    End Sub
End Class
