Imports System.Data.OleDb
''' <summary>
''' New record for any table of dc: ConstructFields lays out a labelled box per column (a tick for
''' Yes/No columns, the table's own ID column disabled) and OK inserts the filled ones as one row.
''' </summary>
Public Class dlgTableInput
    Public dc As OleDbConnection
    Private TableName As String
    Private fields As New List(Of Control)
    Private tbl As DataTable

    Public Sub ConstructFields(ByVal t As String)
        TableName = t
        Me.Text = "New " & t & " Record"
        tbl = GetDatabaseTable("Select * from [" & t & "] where 1 = 0", dc)
        If tbl Is Nothing Then Exit Sub
        For n As Integer = 0 To tbl.Columns.Count - 1
            Dim lbl As New Label
            lbl.Top = n * 25 + 5
            lbl.Left = 5
            lbl.AutoSize = True
            lbl.Text = tbl.Columns(n).ColumnName
            lbl.Parent = pnlFields
            Dim box As Control
            If tbl.Columns(n).DataType Is GetType(Boolean) Then
                box = New CheckBox
                box.Width = 30
            Else
                box = New TextBox
                box.Width = pnlFields.Width - 250
                box.Anchor = AnchorStyles.Left Or AnchorStyles.Right Or AnchorStyles.Top
            End If
            box.Top = n * 25 + 5
            box.Left = 225
            box.Tag = tbl.Columns(n).ColumnName
            box.Enabled = tbl.Columns(n).ColumnName <> t & "ID"
            box.Parent = pnlFields
            fields.Add(box)
        Next
    End Sub

    ''' <summary>
    ''' Empty boxes are left out of the INSERT, so those columns take their defaults. A value the
    ''' column can't take is reported and the dialog stays open.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Dim cols As New List(Of String)
        Dim cmd As New OleDbCommand("", dc)
        Try
            For Each box As Control In fields
                If Not box.Enabled Then Continue For
                If TypeOf box Is CheckBox Then
                    cmd.Parameters.AddWithValue(box.Tag, CType(box, CheckBox).Checked)
                ElseIf box.Text > "" Then
                    If tbl.Columns(box.Tag).DataType Is GetType(Date) Then
                        cmd.Parameters.AddWithValue(box.Tag, CDate(box.Text))
                    Else
                        cmd.Parameters.AddWithValue(box.Tag, box.Text)
                    End If
                Else
                    Continue For
                End If
                cols.Add("[" & box.Tag & "]")
            Next
            cmd.CommandText = "Insert into [" & TableName & "] (" & String.Join(",", cols) & ") values (" & String.Join(",", cols.ConvertAll(Function(c) "?")) & ")"
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, Me.Text)
            Exit Sub
        End Try
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
