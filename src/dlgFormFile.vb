' Records a form-file entry (an HP value, a praise flag and a comment) for chosen students of one
' class on a given date and period. The caller sets currentclass, curdate, curperiod and either
' curstud or students before showing the dialog. Load lists the class's current students and
' pre-ticks the given ones. OK then writes one formfile row per ticked student.
Imports EvbeTo.Database
Public Class dlgFormFile

    Public currentclass As String 'set by the call
    Public curdate As Date 'set by the call
    Public curperiod As Integer
    Public curstud As String 'set by the call
    Friend students As List(Of FormFileCell) ' if specifed, used to check the initial checkbox
    ''' <summary>
    ''' Student codes, kept in the same order as the clbStudents items, so a checked index i maps to
    ''' the code l(i).
    ''' </summary>
    Private l As New List(Of String)
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        For Each i As Integer In clbStudents.CheckedIndices
            ' A row already keyed by this date, period and student is overwritten, otherwise one
            ' is inserted, so saving again replaces the entry rather than adding another.
            If FindRecords("Select * from formfile where FFDate =" & ToSqLTextOLE(curdate, "DAte") & " AND Period =" & curperiod & " AND STUDCode = " & ToSqLTextOLE(l(i), "String"), dcSchool) > 0 Then
                ' Praise is stored as 1 whenever the HP box is shown, even if rbPraise is
                ' unchecked; with HP hidden and rbPraise unchecked, HP 0 and Praise 0 are written.
                ExecuteQuery("Update formfile set HP = " & IIf(udHP.Visible, udHP.Value, 0) & ", comment=" & ToSqLTextOLE(txtComment.Text, "STring") & _
                  ", Praise = " & IIf(udHP.Visible Or rbPraise.Checked, 1, 0) & " , clsscode= " & ToSqLTextOLE(currentclass, "String") & _
                  " where FFDate =" & ToSqLTextOLE(curdate, "DAte") & " AND Period =" & curperiod & " AND STUDCode = " & ToSqLTextOLE(l(i), "String"), dcSchool, False)
            Else
                ExecuteQuery("Insert INTO  formfile  (HP, comment, Praise ,FFDate,Period,STUDCode,clsscode) VALues( " & IIf(udHP.Visible, udHP.Value, 0) & "," _
              & ToSqLTextOLE(txtComment.Text, "STring") & " , " & IIf(udHP.Visible Or rbPraise.Checked, 1, 0) & " ," & ToSqLTextOLE(curdate, "DAte") & " ," & curperiod & _
                    " , " & ToSqLTextOLE(l(i), "String") & "," & ToSqLTextOLE(currentclass, "String") & ")", dcSchool, False)
            End If
        Next
        ' OK is reported only after every checked student has been written.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub dlgFormFile_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
    End Sub

    Private Sub dlgFormFile_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FillListControlwithStringID(Me.clbStudents, "Select students.studcode,forename & ' ' & surname from students inner join reps on students.studcode=reps.studcode where clsscode = " _
         & ToSqLTextOLE(currentclass, "String") & " AND currentstudent = true order by surname,forename,middlenames", dcSchool, 1, l, New String() {})
        ' Without a students list, curstud alone is ticked; it must be among the listed codes,
        ' since IndexOf otherwise gives -1.
        If students Is Nothing Then
            Me.clbStudents.SetItemCheckState(l.IndexOf(curstud), CheckState.Checked)
        Else
            For Each cell As FormFileCell In students
                Me.clbStudents.SetItemCheckState(l.IndexOf(cell.STUDCODE), CheckState.Checked)
            Next
        End If

    End Sub

    ''' <summary>
    ''' Switching HP on or off also selects praise, in both directions.
    ''' </summary>
    Private Sub chkHP_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkHP.CheckedChanged
        lblHP.Visible = chkHP.Checked
        udHP.Visible = chkHP.Checked
        rbPraise.Checked = True
    End Sub
End Class
