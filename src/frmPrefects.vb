''' <summary>
''' Lets prefects take the register for one day's detentions, add notes and give new detentions. The
''' day comes from frmMenu.calDate. FillStudentLists loads an absent list and a present list from
''' Detentions joined to Students. Selecting an entry re-runs the matching query and fills the
''' detail boxes from the row at the same index. The marking, note and give actions get the student
''' code from the brackets at the end of the list entry and write to Detentions through dcSchool.
''' Rescheduling missed detentions stores the rows it created in dtAbsenceDetentions, so the undo
''' action can delete exactly those rows.
''' </summary>
Public Class frmPrefects
    ''' <summary>
    ''' Windows login name, refreshed on every activation and written as Stffcode on new detentions.
    ''' </summary>
    Private username As String
    ''' <summary>
    ''' Rows created by the last rescheduling run; the undo handler deletes them, and
    ''' displayUndoAbsenceDetentions then sets this to an empty table so a second undo has nothing
    ''' to remove.
    ''' </summary>
    Private dtAbsenceDetentions As DataTable

    ''' <summary>
    ''' Runs each time the form gets focus, so the lists follow any change to frmMenu.calDate made
    ''' while the form was in the background.
    ''' </summary>
    Private Sub frmPrefects_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        username = Environ("Username")
        FillStudentLists("absent")
    End Sub

    Private Sub frmPrefects_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FillStudentLists("absent")
    End Sub


    ''' <summary>
    ''' Gives the selected student a new detention on the day picked in calDetentionDate, after
    ''' checking the day and any clash, then refills the lists.
    ''' </summary>
    Private Sub btnGiveDetention_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butGiveDetention.Click
        Dim selectedDate As Date
        Dim cmd As OleDb.OleDbCommand
        Dim strSelectedStudent As String = ""
        Dim strSelectedStudentID As String = ""
        ' Records which list the student came from, so the refill can put the selection back in
        ' that list.
        Dim strOriginalList As String = "absent"

        If lstStudentsAbsent.SelectedIndex = -1 And lstStudentsPresent.SelectedIndex = -1 Then
            MsgBox("No student selected.")
            Return
        End If

        selectedDate = calDetentionDate.SelectionStart

        If ReturnWeekendOrNotWithinTermDatesYN(selectedDate) Then
            MsgBox("Select a day that is neither a weekend nor outside term dates.")
            Return
        ElseIf selectedDate < DateAdd(DateInterval.Day, 1, Date.Today) Then
            MsgBox("Select a day that is after today.")
            Return
        End If

        If lstStudentsAbsent.SelectedIndex <> -1 Then
            strSelectedStudent = CStr(lstStudentsAbsent.SelectedItem)
        Else
            strSelectedStudent = CStr(lstStudentsPresent.SelectedItem)
            strOriginalList = "present"
        End If
        ' List entries end with the student code in brackets, e.g. "Smith, John (1234)"; Mid takes
        ' "1234)", Val reads the leading number 1234, and CStr turns it back to "1234". Val drops
        ' leading zeros, so a code of "0123" becomes "123".
        strSelectedStudentID = CStr(Val(Mid(strSelectedStudent, InStr(strSelectedStudent, "(") + 1)))

        ' Only one detention per student per day is allowed, so an existing row for this student
        ' on this date stops the insert.
        If LookUpInfo("Select * from detentions where studcode = '" & strSelectedStudentID & "' AND dategiven = " & ToSqLTextOLE(selectedDate, "date"), 0, 0, dcSchool) IsNot Nothing Then
            MsgBox("The following student already has a detention given on " & Format(selectedDate, "dddd d MMMM") & ". " & vbNewLine & strSelectedStudent & vbNewLine & "Please choose a later date.")
            Return
        End If

        cmd = New OleDb.OleDbCommand
        cmd.CommandType = CommandType.Text
        cmd.Connection = dcSchool
        MsgBox("The following student has been given a detention on " & Format(selectedDate, "dddd d MMMM") & ". " & vbNewLine & strSelectedStudent)

        ' OleDb matches the ? placeholders by position, not by name, so the AddWithValue calls
        ' must stay in the same order as Stffcode then Reason.
        cmd.CommandText = "INSERT INTO Detentions (Studcode,Stffcode,DateGiven,Reason) Values ('" & strSelectedStudentID & "',?," & ToSqLTextOLE(selectedDate, "DATE") & ",?)"
        ' Concatenating with "" turns a Nothing username into an empty string rather than a null
        ' parameter.
        cmd.Parameters.AddWithValue("@Stffcode", "" & username)
        cmd.Parameters.AddWithValue("@Reason", txtPrefectReason.Text)
        cmd.ExecuteNonQuery()

        FillStudentLists(strOriginalList)

    End Sub

    ''' <summary>
    ''' Reloads both lists for frmMenu.calDate: detentions with Present false go in the absent list
    ''' and those with Present true go in the present list, both sorted by surname then forename.
    ''' priority ("absent" or anything else) picks which list gets its first entry selected. If that
    ''' list is empty, the other list is used. Setting SelectedIndex raises that list's
    ''' SelectedIndexChanged, which fills the detail boxes and sets the AcceptButton. If both lists
    ''' are empty, nothing is selected.
    ''' </summary>
    Public Sub FillStudentLists(ByVal priority As String)

        lblDate.Text = "Detentions for " & Format(frmMenu.calDate.Value, "ddd d MMM yyyy")
        FillListControl(lstStudentsAbsent, "SELECT students.SURNAME & ', ' & students.FORENAME & ' (' & students.STUDCODE & ')' as FULLNAME, Detentions.*,students.SURNAME,students.FORENAME,students.RegistrationGroup FROM (Detentions INNER JOIN Students ON Detentions.STUDCODE = Students.STUDCODE) WHERE Detentions.DateGiven = " & ToSqLTextOLE(frmMenu.calDate.Value, "Date") & " AND Detentions.Present = false ORDER BY students.SURNAME, Students.FORENAME", dcSchool, 0, New String() {})
        FillListControl(lstStudentsPresent, "SELECT students.SURNAME & ', ' & students.FORENAME & ' (' & students.STUDCODE & ')' as FULLNAME, Detentions.*,students.SURNAME,students.FORENAME,students.RegistrationGroup FROM (Detentions INNER JOIN Students ON Detentions.STUDCODE = Students.STUDCODE)  WHERE Detentions.DateGiven = " & ToSqLTextOLE(frmMenu.calDate.Value, "Date") & " AND Detentions.Present = true ORDER BY students.SURNAME, Students.FORENAME", dcSchool, 0, New String() {})

        If priority = "absent" Then
            'focus on whichever list has students in it.
            If lstStudentsAbsent.Items.Count > 0 Then
                lstStudentsAbsent.SelectedIndex = 0
                lstStudentsPresent.SelectedIndex = -1
            ElseIf lstStudentsPresent.Items.Count > 0 Then
                lstStudentsPresent.SelectedIndex = 0
                lstStudentsAbsent.SelectedIndex = -1
            End If
        Else
            'focus on whichever list has students in it.
            If lstStudentsPresent.Items.Count > 0 Then
                lstStudentsPresent.SelectedIndex = 0
                lstStudentsAbsent.SelectedIndex = -1
            ElseIf lstStudentsAbsent.Items.Count > 0 Then
                lstStudentsAbsent.SelectedIndex = 0
                lstStudentsPresent.SelectedIndex = -1
            End If
        End If

    End Sub


    ''' <summary>
    ''' Saves txtStudentNotes to the selected student's detention on frmMenu.calDate, not on the
    ''' calDetentionDate day, and leaves the lists as they are.
    ''' </summary>
    Private Sub btnUpdateStudentNotes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdateStudentNotes.Click
        Dim strSelectedStudent As String = ""
        Dim strSelectedStudentID As String = ""
        Dim cmd As OleDb.OleDbCommand

        If lstStudentsAbsent.SelectedIndex = -1 And lstStudentsPresent.SelectedIndex = -1 Then
            MsgBox("No student selected.")
            Return
        End If

        If lstStudentsAbsent.SelectedIndex <> -1 Then
            strSelectedStudent = CStr(lstStudentsAbsent.SelectedItem)
        Else
            strSelectedStudent = CStr(lstStudentsPresent.SelectedItem)
        End If
        strSelectedStudentID = CStr(Val(Mid(strSelectedStudent, InStr(strSelectedStudent, "(") + 1)))

        cmd = New OleDb.OleDbCommand
        cmd.CommandType = CommandType.Text
        cmd.Connection = dcSchool
        cmd.CommandText = "UPDATE Detentions SET Notes = ? WHERE STUDCODE = '" & strSelectedStudentID & "' AND DateGiven =" & ToSqLTextOLE(frmMenu.calDate.Value, "date")
        cmd.Parameters.AddWithValue("@Notes", txtStudentNotes.Text)

        cmd.ExecuteNonQuery()
    End Sub


    ''' <summary>
    ''' A double-click on an absent student marks them present straight away, with no confirmation.
    ''' </summary>
    Private Sub lstStudentsAbsent_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstStudentsAbsent.MouseDoubleClick
        btnMarkPresent_Click(sender, e)
    End Sub

    ''' <summary>
    ''' The query must keep the same filter and ordering as the absent list in FillStudentLists,
    ''' because the row is picked by the list index. Present = 0 matches the false used there.
    ''' </summary>
    Private Sub lstStudentsAbsent_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstStudentsAbsent.SelectedIndexChanged

        ' Clearing this list's selection, for example from the other list's handler, lands here
        ' and must not load a row for index -1.
        If lstStudentsAbsent.SelectedIndex = -1 Then Return

        butGiveDetention.Visible = True
        ' The other list's handler returns at once on -1, so this does not start an endless loop
        ' between the two lists.
        lstStudentsPresent.SelectedIndex = -1
        Dim selectedStudentRow As DataRow = GetDatabaseTable("SELECT students.SURNAME & ', ' & students.FORENAME & ' (' & students.STUDCODE & ')' as FULLNAME, Detentions.*,students.SURNAME,students.FORENAME,students.RegistrationGroup FROM (Detentions INNER JOIN Students ON Detentions.STUDCODE = Students.STUDCODE)  WHERE Detentions.DateGiven = " & ToSqLTextOLE(frmMenu.calDate.Value, "DAte") & " AND Detentions.Present = 0 ORDER BY students.SURNAME, Students.FORENAME", dcSchool).Rows(lstStudentsAbsent.SelectedIndex)
        setStudentInformation(selectedStudentRow)

        ' Pressing Enter then marks the selected absent student present, so a prefect can work
        ' down the list with the keyboard.
        AcceptButton = btnMarkPresent
    End Sub
    Private Sub lstStudentsPresent_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstStudentsPresent.MouseDoubleClick
        btnMarkAbsent_Click(sender, e)
    End Sub

    Private Sub lstStudentsPresent_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstStudentsPresent.SelectedIndexChanged

        If lstStudentsPresent.SelectedIndex = -1 Then Return

        butGiveDetention.Visible = True
        lstStudentsAbsent.SelectedIndex = -1
        ' Same rule as the absent handler: this query must keep the present list's filter and
        ' ordering so that Rows(index) is the entry shown.
        Dim selectedStudentRow As DataRow = GetDatabaseTable("SELECT students.SURNAME & ', ' & students.FORENAME & ' (' & students.STUDCODE & ')' as FULLNAME, Detentions.*,students.SURNAME,students.FORENAME,students.RegistrationGroup FROM (Detentions INNER JOIN Students ON Detentions.STUDCODE = Students.STUDCODE) WHERE Detentions.DateGiven =  " & ToSqLTextOLE(frmMenu.calDate.Value, "Date") & " AND Detentions.Present = true ORDER BY students.SURNAME, Students.FORENAME", dcSchool).Rows(lstStudentsPresent.SelectedIndex)
        setStudentInformation(selectedStudentRow)

        AcceptButton = btnMarkAbsent
    End Sub


    ''' <summary>
    ''' Sets Present on the selected absent student's detention for frmMenu.calDate and records
    ''' stffcode, which is declared outside this class, as PrefectID.
    ''' </summary>
    Private Sub btnMarkPresent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMarkPresent.Click
        Dim strSelectedStudent As String = ""
        Dim strSelectedStudentID As String = ""
        Dim cmd As OleDb.OleDbCommand

        If lstStudentsAbsent.SelectedIndex = -1 Then
            MsgBox("No student selected.")
            Return
        End If
        strSelectedStudent = CStr(lstStudentsAbsent.SelectedItem)
        strSelectedStudentID = CStr(Val(Mid(strSelectedStudent, InStr(strSelectedStudent, "(") + 1)))
        cmd = New OleDb.OleDbCommand
        cmd.CommandType = CommandType.Text
        cmd.Connection = dcSchool
        cmd.CommandText = "UPDATE Detentions SET Present = 1, PrefectID = ? WHERE STUDCODE = '" & strSelectedStudentID & "' AND DateGiven = " & ToSqLTextOLE(frmMenu.calDate.Value, "Date")
        cmd.Parameters.AddWithValue("@PrefectID", "" & stffcode)
        cmd.ExecuteNonQuery()

        ' With "absent" priority the selection moves to the next remaining absent student, or to
        ' the present list if none are left.
        FillStudentLists("absent")

    End Sub

    ''' <summary>
    ''' Reverses a present mark after a Yes/No confirmation, clearing PrefectID to an empty string,
    ''' then keeps the selection in the present list.
    ''' </summary>
    Private Sub btnMarkAbsent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMarkAbsent.Click
        Dim strSelectedStudent As String = ""
        Dim strSelectedStudentID As String = ""
        Dim cmd As OleDb.OleDbCommand
        If lstStudentsPresent.SelectedIndex = -1 Then
            MsgBox("No student selected.")
            Return
        End If

        strSelectedStudent = CStr(lstStudentsPresent.SelectedItem)
        'Implement a confirmation message box for marking students absent as the prefect
        'MsgBox will display Yes or No options. And if No is selected, then end the function.
        If MsgBox("Are you sure you wish to mark the following student absent?" & vbNewLine & strSelectedStudent, MsgBoxStyle.YesNo) = MsgBoxResult.No Then Return

        strSelectedStudentID = CStr(Val(Mid(strSelectedStudent, InStr(strSelectedStudent, "(") + 1)))
        cmd = New OleDb.OleDbCommand
        cmd.CommandType = CommandType.Text
        cmd.Connection = dcSchool
        cmd.CommandText = "UPDATE Detentions SET Present = 0, PrefectID = '' WHERE STUDCODE = '" & strSelectedStudentID & "' AND DateGiven = " & ToSqLTextOLE(frmMenu.calDate.Value, "date")
        cmd.ExecuteNonQuery()

        FillStudentLists("present")

    End Sub

    ''' <summary>
    ''' Concatenating with "" turns DBNull fields into empty strings, because assigning DBNull
    ''' directly to Text would fail. DataRow column lookup ignores case, so "foreName" matches
    ''' FORENAME.
    ''' </summary>
    Private Sub setStudentInformation(ByVal dtRow As DataRow)
        'set values up with selected item.
        txtStudentName.Text = "" & dtRow("foreName") & " " & dtRow("surName")
        txtGivenBy.Text = "" & dtRow("stffcode")
        txtStaffReason.Text = "" & dtRow("Reason")
        txtStudentNotes.Text = "" & dtRow("notes")
        txtForm.Text = "" & dtRow("Registrationgroup")
    End Sub

    ''' <summary>
    ''' True when the day cannot hold a detention: it is a Saturday or Sunday, or it lies in no
    ''' stored term. Or evaluates both sides, so the Terms lookup runs even for weekends.
    ''' </summary>
    Public Function ReturnWeekendOrNotWithinTermDatesYN(ByVal calDate As Date) As Boolean
        If ReturnWeekendYN(calDate) = 1 Or ReturnWithinTermDatesYN(calDate) = 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Function ReturnWeekendYN(ByVal ld_date As Date) As Integer
        Dim ld_day As Integer
        ' With vbSunday as the first day, Sunday gives 1 and Saturday gives 7.
        ld_day = Weekday(ld_date, vbSunday)
        If ld_day = 1 Or ld_day = 7 Then
            Return 1
        Else
            Return 0
        End If
    End Function

    Public Function ReturnWithinTermDatesYN(ByVal ld_date As Date) As Integer
        ' Both ends are inclusive, so a term's StartDate and FinishDate both count as within term.
        If LookUpInfo("SELECT * FROM Terms WHERE " & ToSqLTextOLE(ld_date, "date") & " >= [StartDate] AND " & ToSqLTextOLE(ld_date, "date") & " <= [FinishDate]", 0, 0, dcSchool) Is Nothing Then
            Return 0
        Else
            Return 1
        End If
    End Function

    ''' <summary>
    ''' For every detention still marked absent on frmMenu.calDate, books a "Missed detention" on
    ''' the student's next free school day, reloads the new rows, reports them and keeps them for
    ''' undo.
    ''' </summary>
    Private Sub butSetAbsenceDetentions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim dtAbsences As DataTable
        Dim dtAbsence As DataRow
        Dim detentionCriteria As String = ""

        If lstStudentsAbsent.Items.Count = 0 Then
            MsgBox("No students to set detentions for.")
            Return
        End If

        ' Needs a term ending after the current day; without one, the day-by-day search in
        ' giveNearestDetention would find no weekday in term to stop at.
        If LookUpInfo("SELECT * FROM Terms WHERE [FinishDate] > " & ToSqLTextOLE(frmMenu.calDate.Value, "date"), 0, 0, dcSchool) Is Nothing Then
            MsgBox("No later term dates are stored.")
            Return
        End If

        dtAbsences = GetDatabaseTable("SELECT students.SURNAME & ', ' & students.FORENAME & ' (' & students.STUDCODE & ')' as FULLNAME, Detentions.*,students.SURNAME,students.FORENAME,students.RegistrationGroup, Users.firstName & ' ' & Users.lastName as giverName FROM (Detentions INNER JOIN Students ON Detentions.STUDCODE = Students.STUDCODE) INNER JOIN Users ON Detentions.stffcode = users.stffcode WHERE Detentions.DateGiven = #" & Format(frmMenu.calDate.Value, "yyyy-MM-dd") & "# AND Detentions.Present = False ORDER BY students.SURNAME, Students.FORENAME", dcSchool)

        For Each dtAbsence In dtAbsences.Rows
            detentionCriteria = detentionCriteria & " ((Detentions.DetID)= " & giveNearestDetention(dtAbsence) & ") OR"
        Next
        ' Removes the trailing "OR" but keeps the space after the last bracket. For IDs 5 and 7, "
        ' ((Detentions.DetID)= 5) OR ((Detentions.DetID)= 7) OR" is cut just after the last ")"
        ' plus one character, and that kept space separates it from "ORDER BY" in the next query.
        detentionCriteria = Mid(detentionCriteria, 1, InStrRev(detentionCriteria, ")") + 1)

        dtAbsences = GetDatabaseTable("SELECT students.SURNAME & ', ' & students.FORENAME & ' (' & students.STUDCODE & ')' as FULLNAME, Detentions.*,students.SURNAME,students.FORENAME,students.RegistrationGroup, Users.firstName & ' ' & Users.lastName as giverName FROM (Detentions INNER JOIN Students ON Detentions.STUDCODE = Students.STUDCODE) INNER JOIN Users ON Detentions.stffcode = users.stffcode WHERE" & detentionCriteria & "ORDER BY Detentions.DateGiven", dcSchool)
        displayAbsenceDetentions(dtAbsences)

        MsgBox("All detentions set.")

    End Sub
    ''' <summary>
    ''' Books one replacement detention for the missed detention in dataRow and returns the new
    ''' row's DetID as text.
    ''' </summary>
    Private Function giveNearestDetention(ByVal dataRow As DataRow) As String
        Dim dt_given_date As Date = frmMenu.calDate.Value
        Dim cmd As OleDb.OleDbCommand
        Dim strStudentCode As String = dataRow("STUDCODE")

        'just incase it is already allocated a detention on the given date, keep adding one day until there is no detention given for that student.
        Do
            ' The Do...Loop While body runs before the test, so the search always starts the day
            ' after frmMenu.calDate. From a Friday it skips Saturday and Sunday and stops on
            ' Monday, if Monday is in a term and the student has no detention then.
            dt_given_date = DateAdd(DateInterval.Day, 1, dt_given_date)
        Loop While ReturnWeekendOrNotWithinTermDatesYN(dt_given_date) Or Not (LookUpInfo("SELECT Detentions.STUDCODE FROM Detentions WHERE Detentions.DateGiven = #" & Format(dt_given_date, "yyyy-MM-dd") & "# AND STUDCODE = '" & strStudentCode & "'", 0, 0, dcSchool) = Nothing)

        cmd = New OleDb.OleDbCommand
        cmd.CommandType = CommandType.Text
        cmd.Connection = dcSchool
        ' OriginalDetID links the new row back to the detention that was missed.
        cmd.CommandText = "INSERT INTO Detentions (Studcode,Stffcode,DateGiven,Reason,OriginalDetID) Values ('" & dataRow("STUDCODE") & "',?,#" & Format(dt_given_date, "yyyy-MM-dd") & "#,'Missed detention','" & dataRow("DetID") & "')"
        cmd.Parameters.AddWithValue("@Stffcode", "" & username)
        cmd.ExecuteNonQuery()

        ' The loop made sure this student had no other detention on this date, so date plus
        ' student code finds only the row just inserted.
        Return LookUpInfo("SELECT DetID, Studcode, DateGiven FROM Detentions WHERE DateGiven = #" & Format(dt_given_date, "yyyy-MM-dd") & "# AND Studcode = '" & dataRow("STUDCODE") & "'", 0, 0, dcSchool)

    End Function

    ''' <summary>
    ''' Keeps the table for btnUndoAbsenceDetentions, then shows one message per rescheduled
    ''' detention.
    ''' </summary>
    Private Sub displayAbsenceDetentions(ByVal dtDataTable As DataTable)
        'this function will display which students have been given a detention after having been marked as absent in the Detentions table.

        dtAbsenceDetentions = dtDataTable

        For Each dtAbsenceDetention As DataRow In dtDataTable.Rows
            MsgBox("The following student has been set a detention on " & Format(dtAbsenceDetention("DateGiven"), "dddd d MMMM") & "." & vbNewLine & dtAbsenceDetention("FULLNAME"))
        Next
    End Sub

    Private Sub displayUndoAbsenceDetentions(ByVal dtDataTable As DataTable)
        dtAbsenceDetentions = New DataTable

        For Each dtAbsenceDetention As DataRow In dtDataTable.Rows
            MsgBox("The following student has had a detention removed on " & Format(dtAbsenceDetention("DateGiven"), "dddd d MMMM") & "." & vbNewLine & dtAbsenceDetention("FULLNAME"))
        Next
    End Sub

    ''' <summary>
    ''' Deletes exactly the detentions created by the last rescheduling run. The missed originals
    ''' are left alone and still show as absent.
    ''' </summary>
    Private Sub btnUndoAbsenceDetentions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim criteria As String = ""
        Dim cmd As OleDb.OleDbCommand

        If dtAbsenceDetentions Is Nothing OrElse dtAbsenceDetentions.Rows.Count = 0 Then
            MsgBox("No detentions to remove.")
            Return
        End If

        For Each dtAbsenceDetention As DataRow In dtAbsenceDetentions.Rows
            criteria = criteria & " ((Detentions.DetID)= " & dtAbsenceDetention("DetID") & ") OR"
        Next
        ' Unlike the set handler, this cut keeps only up to the last ")", because nothing follows
        ' the criteria in the DELETE statement. For IDs 5 and 7 it gives " ((Detentions.DetID)= 5)
        ' OR ((Detentions.DetID)= 7)".
        criteria = Mid(criteria, 1, InStrRev(criteria, ")"))

        cmd = New OleDb.OleDbCommand
        cmd.CommandType = CommandType.Text
        cmd.Connection = dcSchool
        cmd.CommandText = "DELETE * FROM Detentions WHERE" & criteria
        cmd.ExecuteNonQuery()

        ' This resets dtAbsenceDetentions, so the same rows cannot be deleted twice.
        displayUndoAbsenceDetentions(dtAbsenceDetentions)

        MsgBox("All detentions removed.")
    End Sub

    ''' <summary>
    ''' Loads the selected student's detentions dated strictly after frmMenu.calDate, each with the
    ''' giver's name from Users, in date order.
    ''' </summary>
    Private Sub btnDisplayStudentDetentions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim studentID As String
        Dim detentionList As DataTable
        Dim strSelectedStudent As String = ""

        If lstStudentsAbsent.SelectedIndex = -1 And lstStudentsPresent.SelectedIndex = -1 Then
            MsgBox("No student selected.")
            Return
        End If

        If lstStudentsAbsent.SelectedIndex <> -1 Then
            strSelectedStudent = CStr(lstStudentsAbsent.SelectedItem)
        Else
            strSelectedStudent = CStr(lstStudentsPresent.SelectedItem)
        End If

        studentID = CStr(Val(Mid(strSelectedStudent, InStr(strSelectedStudent, "(") + 1)))

        detentionList = GetDatabaseTable("SELECT Detentions.DateGiven, Users.firstName & ' ' & Users.lastName AS giverName, Detentions.Reason, Detentions.StffCode, Detentions.OriginalDetID, Detentions.StudCode FROM (Detentions INNER JOIN Students ON Detentions.StudCode = Students.STUDCODE) INNER JOIN Users ON Detentions.StffCode = Users.STFFCODE WHERE ((Detentions.DateGiven) > #" & Format(frmMenu.calDate.Value, "yyyy-MM-dd") & "# AND ((Detentions.StudCode)='" & studentID & "')) ORDER BY Detentions.DateGiven ASC", dcSchool)

    End Sub

    Private Sub txtStudentNotes_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtStudentNotes.TextChanged

    End Sub

    Private Sub txtStudentNotes_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtStudentNotes.Validated

    End Sub
End Class
