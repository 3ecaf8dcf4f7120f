''' <summary>
''' Each time the dialog is activated, it reconciles option choices for current students in the year
''' set in yr and lists those students. It then shows one button per option subject offered to that
''' year, up to 22. Selecting a student reloads that student's chosen subjects in option order. yr
''' must be set before the dialog is shown, since every query filters on it.
''' </summary>
Public Class wzdStudentChoices
    ''' <summary>
    ''' Used as a prefix pattern on registration groups, so "10" matches any group beginning with
    ''' "10", and also as the exact option year.
    ''' </summary>
    Public yr As String = ""
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub wzdStudentChoices_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Activated fires whenever the form regains focus, so reconciliation and all list and
        ' button refills rerun each time.
        Dim dt As DataTable = GetDatabaseTable("Select studcode from students where registrationgroup like " & ToSqLTextOLE(yr & "%", "String") & " AND currentstudent = true ORDER BY surname,forename,middlenames", dcSchool)
        For i As Integer = 1 To dt.Rows.Count
            ReconcileOptionChoices(dt.Rows(i - 1)("Studcode"))
        Next i

        '1. fill students.  
        '2. fill timetableoptionchoices.  This lists the option groups

        FillListControl(lstStudents, "Select forename + ' ' + iif( (Middlenames + '') >'' , mid(Middlenames,1,1) + ' ' , ''   ) + ucase(surname) + ' (' + studcode + ')' as d from students where registrationgroup like " & ToSqLTextOLE(yr & "%", "String") & " AND currentstudent = true ORDER BY surname,forename,middlenames", dcSchool, 0, New String() {})

        dt = GetDatabaseTable("Select * from Timetableoptionchoices where optionyear = " & ToSqLTextOLE(yr, "String") & " Order by subject", dcSchool)
        ' Button1 to Button22 take the first 22 subjects in subject order; any further subjects
        ' get no button, and unused buttons are hidden.
        For i As Integer = 1 To 22
            Dim cnt As Control = Me.Controls("Button" & i)
            If i <= dt.Rows.Count Then
                cnt.Visible = True
                cnt.Text = dt.Rows(i - 1)("Subject")
            Else
                cnt.Visible = False
            End If
            cnt = Nothing
        Next

        ' Selecting the first student raises SelectedIndexChanged, which loads that student's
        ' choices without a click.
        If lstStudents.Items.Count > 0 Then
            lstStudents.SelectedIndex = 0
        End If
    End Sub

    Private Sub wzdStudentChoices_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub lstStudents_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstStudents.SelectedIndexChanged, lstChoices.SelectedIndexChanged
        ' Takes the text between the last "(" and the last ")", so "Ann B SMITH (S123)" yields
        ' "S123". This handler also runs when lstChoices changes, reloading the same student's
        ' list.
        Dim stud As String = Mid(lstStudents.Text, InStrRev(lstStudents.Text, "(") + 1, InStrRev(lstStudents.Text, ")") - InStrRev(lstStudents.Text, "(") - 1)
        FillListControl(lstChoices, "Select Subject from Timetablestudentoptions where studcode = " & ToSqLTextOLE(stud, "String") & "  ORDER BY optionorder", dcSchool, 0, New String() {})
    End Sub

End Class
