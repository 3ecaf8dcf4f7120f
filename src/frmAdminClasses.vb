' Lets a user manage timetable classes and which students belong to each, with SQL strings run
' against dcschool through shared helpers. Year, subject and class combos cascade: a new year
' refills subjects, a new subject refills classes, and a new class sets currentclass and rebuilds
' the student grid and side lists in FillClassList. Buttons then add, move or remove students by
' changing rows in reps (and HTRs for moves), create, copy, rename, re-staff or delete classes,
' and match one student's classes to another's. Most actions finish by calling those selection
' handlers again, or FillLists, to refresh the view.
Imports System.Data.OleDb
Public Class frmAdminClasses
    ''' <summary>
    ''' Code of the class chosen in cmbClass, taken from the text before the first colon; every
    ''' class-level query and update keys on it, so it must be set by cmbClass_SelectedIndexChanged
    ''' before any button runs.
    ''' </summary>
    Private currentclass As String
    Private Sub frmAdminClasses_HandleDestroyed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.HandleDestroyed
    End Sub
    ''' <summary>
    ''' The layout depends on StartFlag: "A" shows the class-maintenance groups and buttons, while
    ''' "F", "D" and "S" move the actions and counts panels into column 4 and widen the students
    ''' group to span four columns.
    ''' </summary>
    Private Sub frmClassesStudents_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With tlpAdmin
            Select Case StartFlag
                Case "A"
                    gbClass.Visible = True
                    butRemove.Visible = True
                    gbDuplicate.Visible = True
                    gbClassCopy.Visible = True
                    butRemoveClass.Visible = True
                    butClassNameChange.Visible = True
                Case "F", "D", "S"
                    .SetCellPosition(gpActions, New TableLayoutPanelCellPosition(4, 2))
                    .SetCellPosition(gpCounts, New TableLayoutPanelCellPosition(4, 1))
                    .SetColumnSpan(gbStudents, 4)
            End Select
        End With
            ' FillLists loads every combo; selecting the first year then sets off the year,
            ' subject and class handlers in turn, which fill the grid.
            FillLists()
            If cmbYear.Items.Count > 0 Then cmbYear.SelectedIndex = 0
    End Sub
    Private Sub cmbYear_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbYear.SelectedIndexChanged
        ' Extra WHERE text that narrows subjects by StartFlag: faculty or department head for "F"
        ' and "D", only Trip and Club for "S", and nothing for "A".
        Dim extra As String = ""
        Select Case StartFlag
            Case "A"
            Case "F"
                extra = "  faculties.headid=" & ToSqLTextOLE(stffcode, "String") & " "
            Case "D"
                extra = "  Departments.headid=" & ToSqLTextOLE(stffcode, "String") & " "
            Case "S"
                extra = "  subjects.subject in ('Trip','Club') "
        End Select
        Select Case StartFlag
            Case "A"
                ' Only "A" passes the trailing "All" argument, so only there can subject be "All".
                ' Year "All" drops the year test and adds extra as the sole WHERE clause; any
                ' other year compares the year part of clsscode with the chosen number and ANDs on
                ' extra. For "S" the class must also belong to stffcode.
                FillListControl(cmbSubject, "Select distinct subjects.subject  from ((classes left join subjects on classes.subject = subjects.subject ) left join departments on subjects.department=departments.departmentname) left join faculties on subjects.faculty=faculties.facultyname " _
                            & IIf(cmbYear.Text = "All", IIf(extra > "", " where " & extra, ""), " where " & SQLVal("clsscode", 2) & " = " & ToSqLTextOLE(cmbYear.Text, "Number") & IIf(extra > "", " and " & extra, "")) _
                            & IIf(StartFlag = "S", " and classes.stffcode = " & ToSqLTextOLE(stffcode, "String") & " ", "") & " order by subjects.subject", dcschool, 0, "All")
            Case "S", "F", "D"
                FillListControl(cmbSubject, "Select distinct subjects.subject  from ((classes left join subjects on classes.subject = subjects.subject ) left join departments on subjects.department=departments.departmentname) left join faculties on subjects.faculty=faculties.facultyname " _
                                            & IIf(cmbYear.Text = "All", IIf(extra > "", " where " & extra, ""), " where " & SQLVal("clsscode", 2) & " = " & ToSqLTextOLE(cmbYear.Text, "Number") & IIf(extra > "", " and " & extra, "")) _
                                            & IIf(StartFlag = "S", " and classes.stffcode = " & ToSqLTextOLE(stffcode, "String") & " ", "") & " order by subjects.subject", dcschool, 0)
        End Select
        ' When no subject matches, the subject and class text is blanked and the shared CloseFlag
        ' is set, so the class handlers are not triggered.
        If cmbSubject.Items.Count > 0 Then
            cmbSubject.SelectedIndex = 0
        Else
            cmbSubject.Text = ""
            cmbClass.Text = ""
            CloseFlag = True
        End If
    End Sub
    Private Sub cmbSubject_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSubject.SelectedIndexChanged
        ' The four branches cover year All or a number against subject All or a name. Each class
        ' item reads as code, colon, "Y" plus the year (left out when the year is 0), subject and
        ' staff code in brackets, e.g. "10MA1XY:  Y10 Maths (XY)". Later parsing relies on the
        ' code coming before the first colon.
        If cmbYear.Text = "All" Then
            If cmbSubject.Text = "All" Then
                FillListControl(cmbClass, "Select  clsscode & ':  ' & iif( " & SQLVal("clsscode", 2) & "=0 , '' , 'Y' &" & SQLVal("clsscode", 2) & " & ' '  ) & subject & ' (' & stffcode & ')'  " & _
                                "from classes  " & IIf(StartFlag = "S", " where classes.stffcode = " & ToSqLTextOLE(stffcode, "String") & " ", "") & " order by  " & SQLVal("clsscode", 2) & ",subject,clsscode", dcschool, 0)
            Else
                FillListControl(cmbClass, "Select  clsscode & ':  ' & iif( " & SQLVal("clsscode", 2) & "=0 , '' , 'Y' & " & SQLVal("clsscode", 2) & " & ' '  ) & subject & ' (' & stffcode & ')'  " & _
                                "from classes where subject = " & ToSqLTextOLE(cmbSubject.Text, "String") & IIf(StartFlag = "S", " and classes.stffcode = " & ToSqLTextOLE(stffcode, "String") & " ", "") & " order by" & SQLVal("clsscode", 2) & ", clsscode ", dcschool, 0)
            End If
        Else
            If cmbSubject.Text = "All" Then
            FillListControl(cmbClass, "Select  clsscode & ':  ' & iif( " & SQLVal("clsscode", 2) & "=0 , '' , 'Y' &  " & SQLVal("clsscode", 2) & " & ' '  ) & subject & ' (' & stffcode & ')'  " & _
                                    "from classes " & IIf(cmbYear.Text = "All", "", " where " & SQLVal("clsscode", 2) & " = " & ToSqLTextOLE(cmbYear.Text, "Number")) & IIf(StartFlag = "S", " and classes.stffcode = " & ToSqLTextOLE(stffcode, "String") & " ", "") & " order by subject,clsscode", dcschool, 0)
            Else
            FillListControl(cmbClass, "Select  clsscode & ':  ' & iif( " & SQLVal("clsscode", 2) & "=0 , '' , 'Y' &  " & SQLVal("clsscode", 2) & " & ' '  ) & subject & ' (' & stffcode & ')'  " & _
                                   "from classes " & IIf(cmbYear.Text = "All", "", " where " & SQLVal("clsscode", 2) & " = " & ToSqLTextOLE(cmbYear.Text, "Number")) & "  AND subject = " & ToSqLTextOLE(cmbSubject.Text, "String") & IIf(StartFlag = "S", " and classes.stffcode = " & ToSqLTextOLE(stffcode, "String") & " ", "") & " order by clsscode", dcschool, 0)
        End If
        End If
        
        ' Choosing the first class fires cmbClass_SelectedIndexChanged, which reloads the student
        ' grid.
        If cmbClass.Items.Count > 0 Then cmbClass.SelectedIndex = 0 Else cmbClass.Text = ""

    End Sub
    Private Sub cmbClass_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbClass.SelectedIndexChanged
        ' Everything up to the first colon is the class code, so "10MA1XY:  Y10 Maths (XY)" gives
        ' "10MA1XY". Each cmbClass item must contain a colon for this to work.
        currentclass = Mid(cmbClass.Text, 1, InStr(cmbClass.Text, ":") - 1)
        FillClassList(currentclass)
        lblClass.Text = cmbClass.Text
    End Sub
    ''' <summary>
    ''' Rebuilds the grid of students in class c and the three side lists for the current class. The
    ''' grid columns are rebuilt from scratch, and the add, move and remove buttons stay disabled
    ''' until the user checks something.
    ''' </summary>
    Private Sub FillClassList(ByVal c As String)
        Dim chkbox As New DataGridViewCheckBoxColumn
        Dim thisyear As Integer
        ' The current cell is cleared before the columns are removed, so the grid does not keep a
        ' cell in a column that is about to go.
        dgvList.CurrentCell = Nothing
        dgvList.Columns.Clear()
        butRemove.Enabled = False
        butMove.Enabled = False
        butAdd.Enabled = False

        chkbox.Name = "Selected"
        ' The unbound check box column goes in first, so it is column 0 and the query's name,
        ' group and StudCode columns become 1 to 3; the move and remove handlers read the student
        ' code from Cells(3).
        dgvList.Columns.Add(chkbox)
        FillJustTable(dgvList, "Select ucase(surname) & ', ' & forename & ' ' &  iif(  middlenames is null , '' , left(middlenames,1) ) as [Student Name]" _
                                & ", registrationgroup as [Reg Group], students.studcode as [StudCode] " _
                                & "from (students inner join reps on students.studcode = reps.studcode) inner join classes on reps.clsscode = classes.clsscode " _
                                & "where classes.clsscode = " & ToSqLTextOLE(c, "String") & " AND STUDENTS.CURRENTSTUDENT=true order by surname,forename,middlenames", dcschool)
        ' Only the check box column can be edited.
        For i = 1 To 3
            dgvList.Columns(i).ReadOnly = True
        Next
        ' Val of the first two characters gives the year, e.g. "09MA1XY" gives 9. A code with no
        ' numeric prefix gives 0.
        thisyear = Val(Mid(currentclass, 1, 2))
        ' Lists current students not yet in this class: the left join to reps for currentclass
        ' keeps rows where the joined clsscode is null. Unless chkAllYears is checked,
        ' registration group must start with the year, e.g. Like '9%'; year 0 gives Like '%'.
        ' Items end in "(studcode)", which butAdd_Click parses.
        FillListControl(chkList, "SELECT students.forename & ' ' & Students.surname & ' (' & students.studcode & ')' , l.CLSSCODE, * FROM Students " _
                            & "LEFT JOIN (SELECT Reps.CLSSCODE, Reps.STUDCODE FROM Reps INNER JOIN Classes ON Reps.CLSSCODE = Classes.CLSSCODE " _
                            & "WHERE (((Reps.CLSSCODE) Like " & ToSqLTextOLE(currentclass, "String") _
                            & "))) AS l ON Students.STUDCODE = l.STUDCODE WHERE (" & IIf(chkAllYears.CheckState = CheckState.Unchecked, "((Students.RegistrationGroup) Like '" _
                            & IIf(thisyear = 0, "", thisyear) & "%') AND ", "") & " ((l.CLSSCODE) Is Null)) and CURRENTSTUDENT=true order by students.surname,students.forename,students.middlenames", dcschool, 0)

        ' Candidate target classes for a move: any class other than this one, limited to the same
        ' subject unless chkAllSubjects is checked and to the same year unless chkAllYears is
        ' checked.
        FillListControl(lstClassesMove, "Select classes.clsscode &': ' & classes.subject & ' ('& classes.stffcode & ')' from classes where " _
        & IIf(chkAllSubjects.CheckState = CheckState.Unchecked, " subject = " & ToSqLTextOLE(LookUpInfo("Select subject from classes where clsscode = " & ToSqLTextOLE(currentclass, "String"), 0, 0, dcschool), "String") & " AND ", "") & " clsscode <> " & ToSqLTextOLE(currentclass, "String") _
                         & IIf(chkAllYears.CheckState = CheckState.Checked, "", " AND " & SQLVal("clsscode", 2) & "= " & ToSqLTextOLE(Val(Mid(cmbClass.Text, 1, 2)), "Number")), dcschool, 0)

        ' Classes offered for matching share the two-digit prefix, e.g. year 9 gives Like '09%'.
        ' Year 0, or checking chkIncludeAllYears, removes that limit, and the current class is
        ' always left out.
        FillListControl(chkClasses, "Select classes.clsscode &': ' & classes.subject & ' ('& classes.stffcode & ')' from classes where " & IIf(chkIncludeAllYears.CheckState = CheckState.Unchecked, " clsscode like " & ToSqLTextOLE(IIf(Val(Mid(currentclass, 1, 2)) > 0, Format(Val(Mid(currentclass, 1, 2)), "00") & "%", "%"), "String") & " AND ", "") & " clsscode <> " & ToSqLTextOLE(currentclass, "String"), dcschool, 0)


        lblTotal.Text = dgvList.Rows.Count & IIf(dgvList.Rows.Count = 1, " student", " students") & " in class"
        lblSelected.Text = "(0 students selected)"
    End Sub
    ''' <summary>
    ''' One handler serves all three selection buttons, telling them apart by control name;
    ''' afterwards it calls the click handler with dummy arguments to recount and refresh the
    ''' buttons and labels.
    ''' </summary>
    Private Sub butSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butSelectNone.Click, butSelectAll.Click, butSelectInvert.Click
        Dim dgvr As DataGridViewRow
        For Each dgvr In dgvList.Rows
            Select Case sender.name
                Case "butSelectNone"
                    dgvr.Cells("Selected").Value = False
                Case "butSelectAll"
                    dgvr.Cells("Selected").Value = True
                Case "butSelectInvert"
                    dgvr.Cells("Selected").Value = Not dgvr.Cells("Selected").Value
            End Select
        Next
        dgvList_CellContentClick(sender, New System.Windows.Forms.DataGridViewCellEventArgs(0, 0))

    End Sub
    ''' <summary>
    ''' Counts the checked rows and sets the move/remove buttons, their images and the selected
    ''' label. It is also called directly after bulk changes.
    ''' </summary>
    Private Sub dgvList_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvList.CellContentClick
        Dim count As Integer
        Dim row As DataGridViewRow

        If dgvList.Rows.Count = 0 Then Exit Sub
        'Check if any cells are checked then set count to the number checked
        dgvList.UpdateCellValue(dgvList.CurrentCell.ColumnIndex, dgvList.CurrentCell.RowIndex)
        For Each row In dgvList.Rows
            ' Comparing with True gives -1 in VB, so subtracting it adds one for each checked row.
            count -= (CType(row.Cells(0), DataGridViewCheckBoxCell).Value = True)
        Next

        ' A check box that has just been clicked may still hold its old committed Value while
        ' EditedFormattedValue has the new one. Newly checked gives -1 - 0 = -1, so count rises by
        ' one; newly unchecked gives 0 - (-1) = 1, so count falls by one.
        If dgvList.CurrentCell.ColumnIndex = 0 Then  'only if the check box has been clicked
            count -= (dgvList.CurrentCell.EditedFormattedValue - dgvList.CurrentCell.Value)

        End If
        ' Move also needs a target class selected in lstClassesMove.
        butMove.Enabled = ((lstClassesMove.SelectedIndex >= 0) And (count > 0))
        butRemove.Enabled = (count > 0)
        Select Case count
            Case 1
                butMove.Image = My.Resources.moverightone
                butRemove.Image = My.Resources.studentremoveone
            Case Is > 1
                butMove.Image = My.Resources.moverightmany
                butRemove.Image = My.Resources.studentremovemany
            Case Else
                butMove.Image = My.Resources.moverightnone
                butRemove.Image = My.Resources.studentremovenone
        End Select

        lblSelected.Text = "(" & count & IIf(count = 1, " student", " students") & " selected)"
    End Sub
    Private Sub lstClassesMove_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstClassesMove.SelectedIndexChanged
        butMove.Enabled = lstClassesMove.SelectedIndex >= 0
    End Sub
    ''' <summary>
    ''' Moves each checked student from the current class to the class selected in lstClassesMove;
    ''' the target code is the text before its colon.
    ''' </summary>
    Private Sub butMove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butMove.Click
        Dim i As Integer
        Dim def As Boolean
        If lstClassesMove.SelectedIndex >= 0 Then
            For i = 0 To dgvList.Rows.Count - 1
                If dgvList.Rows(i).Cells(0).Value Then
                    ' If the student is already in the target class, the row in the current class
                    ' is deleted instead of changed, so the student never ends up with two reps
                    ' rows for one class.
                    If FindRecords("Select * from reps where clsscode= " & ToSqLTextOLE(Mid(lstClassesMove.Text, 1, InStr(lstClassesMove.Text, ":") - 1), "String") & "AND studcode = " & ToSqLTextOLE(dgvList.Rows(i).Cells(3).Value, "String"), dcschool) > 0 Then   'remove duplicate student
                        If ExecuteQuery("Delete  from reps where studcode = " & ToSqLTextOLE(dgvList.Rows(i).Cells(3).Value, "String") & " AND CLSSCODE =" & ToSqLTextOLE(Mid(cmbClass.Text, 1, InStr(cmbClass.Text, ":") - 1), "String"), dcschool, False).Success Then def = True
                    Else
                        ' Otherwise the student's reps row and any HTRs rows are moved to the new
                        ' class code. Any update that succeeds sets def.
                        If ExecuteQuery("Update reps set clsscode= " & ToSqLTextOLE(Mid(lstClassesMove.Text, 1, InStr(lstClassesMove.Text, ":") - 1), "String") _
                                        & " where studcode = " & ToSqLTextOLE(dgvList.Rows(i).Cells(3).Value, "String") & " AND CLSSCODE =" & ToSqLTextOLE(Mid(cmbClass.Text, 1, InStr(cmbClass.Text, ":") - 1), "String"), dcschool, False).Success Then def = True
                        If ExecuteQuery("Update HTrs set clsscode= " & ToSqLTextOLE(Mid(lstClassesMove.Text, 1, InStr(lstClassesMove.Text, ":") - 1), "String") _
                                        & " where studcode = " & ToSqLTextOLE(dgvList.Rows(i).Cells(3).Value, "String") & " AND CLSSCODE =" & ToSqLTextOLE(Mid(cmbClass.Text, 1, InStr(cmbClass.Text, ":") - 1), "String"), dcschool, False).Success Then def = True
                    End If
                End If
            Next
        End If
        ' The class is reloaded only if at least one query succeeded; the counts are refreshed
        ' either way.
        If def = True Then
            cmbClass_SelectedIndexChanged(sender, e)
        End If
        butMove.Enabled = False
        dgvList_CellContentClick(sender, New System.Windows.Forms.DataGridViewCellEventArgs(0, 0))

    End Sub
    Private Sub butRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butRemove.Click
        Dim i As Integer
        Dim def As Boolean
        For i = 0 To dgvList.Rows.Count - 1
            ' Cells(3) is the StudCode column; each checked student's reps row for the current
            ' class is deleted.
            If dgvList.Rows(i).Cells(0).Value Then   'removing, so no need to check for duplicate
                If ExecuteQuery("Delete  from reps where studcode = " & ToSqLTextOLE(dgvList.Rows(i).Cells(3).Value, "String") & " AND CLSSCODE =" & ToSqLTextOLE(Mid(cmbClass.Text, 1, InStr(cmbClass.Text, ":") - 1), "String"), dcschool, False).Success Then def = True
            End If
        Next
        If def = True Then
            cmbClass_SelectedIndexChanged(sender, e)
        End If
        butRemove.Enabled = False
        butRemove.Image = My.Resources.studentremovenone
        dgvList_CellContentClick(sender, New System.Windows.Forms.DataGridViewCellEventArgs(0, 0))

    End Sub
    Private Sub butAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butAdd.Click
        Dim lststud As String
        Dim def As Boolean
        ' Each checked item ends in "(studcode)". InStrRev finds the last "(" and Len minus that
        ' position minus one drops the ")", so "Jo Smith (S123)" gives "S123".
        For Each lststud In chkList.CheckedItems
            If ExecuteQuery("INSERT INTO reps   (studcode ,clsscode) VALUES (" & ToSqLTextOLE(Mid(lststud, InStrRev(lststud, "(") + 1, Len(lststud) - InStrRev(lststud, "(") - 1), "String") & "," & ToSqLTextOLE(Mid(cmbClass.Text, 1, InStr(cmbClass.Text, ":") - 1), "String") & ")", dcschool, False).Success Then def = True
        Next
        If def = True Then
            cmbClass_SelectedIndexChanged(sender, e)
        End If
        butAdd.Enabled = False
        butAdd.Image = My.Resources.moveleftnone
        dgvList_CellContentClick(sender, New System.Windows.Forms.DataGridViewCellEventArgs(0, 0))

    End Sub
    Private Sub chkList_DockChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkList.DockChanged

    End Sub
    ''' <summary>
    ''' ItemCheck fires before CheckedItems changes, so the count is adjusted by hand. With True as
    ''' -1, a new check adds one and a new uncheck takes one away; e.g. 2 checked plus one more
    ''' gives 2 - (-1) + 0 = 3.
    ''' </summary>
    Private Sub chkList_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles chkList.ItemCheck
        butAdd.Enabled = ((chkList.CheckedItems.Count - (e.NewValue = CheckState.Checked) + (e.NewValue = CheckState.Unchecked)) > 0)
        Select Case chkList.CheckedItems.Count - (e.NewValue = CheckState.Checked) + (e.NewValue = CheckState.Unchecked)
            Case 1
                butAdd.Image = My.Resources.moveleftone
            Case Is > 1
                butAdd.Image = My.Resources.moveleftmany

            Case Else
                butAdd.Image = My.Resources.moveleftnone
        End Select

    End Sub
    Private Sub chkList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkList.SelectedIndexChanged
    End Sub
    ''' <summary>
    ''' Changing either filter rebuilds the side lists for the same class.
    ''' </summary>
    Private Sub chkAllYears_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAllYears.CheckedChanged
        FillClassList(currentclass)
    End Sub
    Private Sub chkAllSubjects_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAllSubjects.CheckedChanged
        FillClassList(currentclass)
    End Sub
    Private Sub Label7_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label7.Click

    End Sub
    ''' <summary>
    ''' All three new-class combos must have text before a code is suggested; the same test appears
    ''' in the next two handlers.
    ''' </summary>
    Private Sub cmbYear2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbYear2.SelectedIndexChanged
        If cmbSubject2.Text > "" And cmbStaff.Text > "" And cmbYear2.Text > "" Then CreateNewName()
    End Sub
    Private Sub cmbSubject2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSubject2.SelectedIndexChanged
        If cmbSubject2.Text > "" And cmbStaff.Text > "" And cmbYear2.Text > "" Then CreateNewName()
    End Sub
    Private Sub cmbStaff_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbStaff.SelectedIndexChanged
        If cmbSubject2.Text > "" And cmbStaff.Text > "" And cmbYear2.Text > "" Then CreateNewName()
    End Sub
    ''' <summary>
    ''' Suggests a new class code: the year padded to two digits, then the subject's code from
    ''' subjects, then the lowest free counter from 1, then the staff code from the brackets in
    ''' cmbStaff. For example year 9, subject code MA and "SMITH, Jo  (JS)" gives "09MA1JS", or
    ''' "09MA2JS" if that code already exists.
    ''' </summary>
    Private Sub CreateNewName()
        Dim bastation As String = Format(Val(cmbYear2.Text), "00") & LookUpInfo("Select code from subjects where subject = " & ToSqLTextOLE(cmbSubject2.Text, "String"), 0, 0, dcschool)
        Dim n As Integer = 1
        If cmbStaff.Text = "" Then
            txtClassName.Text = bastation
        Else    'new style
            ' Each loop pass asks the database whether the candidate code exists, so the
            ' suggestion is free at the time it is made.
            Do While FindRecords("Select * from classes where clsscode = " & ToSqLTextOLE(bastation & n.ToString & Mid(cmbStaff.Text, InStrRev(cmbStaff.Text, "(") + 1, Len(cmbStaff.Text) - 1 - InStrRev(cmbStaff.Text, "(")), "String"), dcschool) > 0
                n += 1
            Loop
            txtClassName.Text = bastation & n.ToString & Mid(cmbStaff.Text, InStrRev(cmbStaff.Text, "(") + 1, Len(cmbStaff.Text) - 1 - InStrRev(cmbStaff.Text, "("))
        End If

    End Sub
    Private Sub butAddClass_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butAddClass.Click
        If txtClassName.Text = "" Then
            MsgBox("No Class Name Entered")
        ElseIf cmbStaff.Text = "" Then
            MsgBox("No Staff Assigned to Class")
        ElseIf LookUpInfo("Select Priority from subjects where subject = " & ToSqLTextOLE(cmbSubject2.Text, "String"), 0, 0, dcschool) & "" > "" Then
            ExecuteQuery("Insert Into classes (clsscode,subject,stffcode,priority,Report,HTR) VALUES (" & ToSqLTextOLE(txtClassName.Text, "String") & "," & ToSqLTextOLE(cmbSubject2.Text, "String") & "," & ToSqLTextOLE(Mid(cmbStaff.Text, InStrRev(cmbStaff.Text, "(") + 1, Len(cmbStaff.Text) - InStrRev(cmbStaff.Text, "(") - 1), "String") & "," & ToSqLTextOLE(LookUpInfo("Select Priority from subjects where subject = " & ToSqLTextOLE(cmbSubject2.Text, "String"), 0, 0, dcschool), "Number") & "," & ToSqLTextOLE(LookUpInfo("Select Reports from subjects where subject = " & ToSqLTextOLE(cmbSubject2.Text, "String"), 0, 0, dcschool), "Number") & "," & ToSqLTextOLE(LookUpInfo("Select HTRs from subjects where subject = " & ToSqLTextOLE(cmbSubject2.Text, "String"), 0, 0, dcschool), "Number") & ")", dcschool, False)
            ' The subject list is refreshed, then a fresh code is suggested, so the code just used
            ' is not offered again.
            cmbYear_SelectedIndexChanged(sender, e)
            CreateNewName()
        Else
            MsgBox("Unrecognised Subject")
        End If
        ' FillLists runs whichever branch ran, and this resets the year combos.
        FillLists()
    End Sub
    ''' <summary>
    ''' Creates a class under the code in txtClassName and copies every reps row of the current
    ''' class into it. Unlike butAddClass_Click, it checks first that the code is free.
    ''' </summary>
    Private Sub butCopyClass_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butCopyClass.Click
        Dim rep As String
        Dim dTable As DataTable
        Dim dRow As DataRow

        If txtClassName.Text = "" Then
            MsgBox("No Class Name Entered")
        ElseIf cmbStaff.Text = "" Then
            MsgBox("No Staff Assigned to Class")
        ElseIf FindRecords("Select * from classes where clsscode = " & ToSqLTextOLE(txtClassName.Text, "String"), dcschool) > 0 Then
            MsgBox("Class code " & txtClassName.Text & " is already in use")
        Else
            ' Here the staff code is cut between the last "(" and the last ")".
            If ExecuteQuery("Insert Into classes (clsscode,subject,stffcode,priority) VALUES (" & ToSqLTextOLE(txtClassName.Text, "String") & "," & ToSqLTextOLE(cmbSubject2.Text, "String") & "," & ToSqLTextOLE(Mid(cmbStaff.Text, InStrRev(cmbStaff.Text, "(") + 1, InStrRev(cmbStaff.Text, ")") - InStrRev(cmbStaff.Text, "(") - 1), "String") & "," & LookUpInfo("Select priority from subjects where subject =" & ToSqLTextOLE(cmbSubject2.Text, "String"), 0, 0, dcschool) & ")", dcschool, False).Success Then
                ' The rows are copied only after the class insert succeeds, so reps never points
                ' at a class that was not created.
                dTable = GetDatabaseTable("Select * from reps where clsscode= " & ToSqLTextOLE(currentclass, "String"), dcschool)
                For Each dRow In dTable.Rows
                    ExecuteQuery("Insert Into reps (clsscode,studcode) VALUES (" & ToSqLTextOLE(txtClassName.Text, "String") & "," & ToSqLTextOLE(dRow("Studcode").ToString, "String") & ")", dcschool, False)
                Next
            Else
                MsgBox("Class could not be created")
            End If
            ' The subject text is saved before the refresh and chosen again afterwards, so the
            ' user stays on the same subject.
            rep = cmbSubject.Text
            cmbYear_SelectedIndexChanged(sender, e)
            If cmbSubject.Items.Contains(rep) Then
                cmbSubject.SelectedIndex = cmbSubject.Items.IndexOf(rep)
            End If
            cmbSubject_SelectedIndexChanged(sender, e)
            CreateNewName()
        End If
        FillLists()
    End Sub
    ''' <summary>
    ''' Deletes the current class after a confirmation that shows "Y" and the year (if it is above
    ''' 0), subject, staff and code in upper case.
    ''' </summary>
    Private Sub butRemoveClass_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butRemoveClass.Click
        Dim n As Integer, rep As String
        Dim dtable As DataTable = GetDatabaseTable("Select * from classes where clsscode = " & ToSqLTextOLE(currentclass, "String"), dcschool)
        Dim drow As DataRow
        If dtable.Rows.Count > 0 Then
            drow = dtable.Rows(0)
            If MsgBox("Are you sure you wish to remove this class? " & vbCrLf _
             & IIf(Val(Mid(drow("clsscode"), 1, 2)) > 0, "Y" & Val(Mid(drow("clsscode"), 1, 2)) & " ", "") & drow("subject") _
             & IIf(drow("stffcode") > "", " with " & drow("stffcode") & " ", "") & " (" & StrConv(drow("clsscode"), vbUpperCase) & ")" _
             , vbCritical + vbYesNo) = vbYes _
             Then
                ' The class's reps rows go first, then the class row itself.
                ExecuteQuery("Delete  from reps where clsscode= " & ToSqLTextOLE(currentclass, "String"), dcschool, False)
                ExecuteQuery("Delete  from classes where clsscode= " & ToSqLTextOLE(currentclass, "String"), dcschool, False)

                rep = cmbSubject.Text
                n = cmbClass.SelectedIndex
                cmbYear_SelectedIndexChanged(sender, e)
                If cmbSubject.Items.Contains(rep) Then
                    cmbSubject.SelectedIndex = cmbSubject.Items.IndexOf(rep)
                End If
                cmbSubject_SelectedIndexChanged(sender, e)
                ' The same class index is chosen again, capped at the last item; if the list is
                ' empty this sets -1 and nothing is selected.
                If n > cmbClass.Items.Count - 1 Then
                    cmbClass.SelectedIndex = cmbClass.Items.Count - 1
                Else
                    cmbClass.SelectedIndex = n
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Fills every list control: years, subjects and staff for new classes, staff codes for
    ''' re-staffing, and current students for matching. Both year combos take the distinct numeric
    ''' value of the first two characters of clsscode.
    ''' </summary>
    Private Sub FillLists()
        Dim extra As String = ""
        ' extra filters the new-class subjects for "F" and "D" and is left blank for "A"; other
        ' flags do not use it, because the subject list is cleared for them.
        Select Case StartFlag
            Case "A"
            Case "F"
                extra = " where faculties.headid=" & ToSqLTextOLE(stffcode, "String") & " "
            Case "D"
                extra = " where Departments.headid=" & ToSqLTextOLE(stffcode, "String") & " "
            Case ""
                extra = " where subjects.subject in ('Trip','Club') "
        End Select
        FillListControl(cmbYear, "SELECT  distinct   val(left(clsscode,2))    FROM Classes order by  val(left(clsscode,2))", dcschool, 0, "All")
        If cmbYear.Items.Count > 0 Then cmbYear.SelectedIndex = 0
        FillListControl(cmbYear2, "SELECT  distinct   val(left(clsscode,2))  FROM Classes order by   val(left(clsscode,2))", dcschool, 0, "None")
        Select Case StartFlag
            Case "A", "F", "D"
                FillListControl(cmbSubject2, "Select distinct subject from (subjects left join departments on subjects.department=departments.departmentname) left join faculties on subjects.faculty = faculties.facultyname " & extra & " order by subject", dcschool, 0)
            Case Else
                cmbSubject2.Items.Clear()
        End Select
        ' Club and Trip are always added, after any subjects from the database.
        cmbSubject2.Items.AddRange(New Object() {"Club", "Trip"})

        ' For "S" only the user's own staff row is listed. Items end in "(stffcode)", which
        ' CreateNewName and the class inserts parse.
        FillListControl(cmbStaff, "Select distinct  ucase(surname) +', ' + forename + ' ' + ' (' + stffcode + ')',surname,forename from staff " & IIf(StartFlag = "S", " where stffcode = " & ToSqLTextOLE(stffcode, "string"), "") & " order by surname,forename", dcschool, 0)
        ' Items here are plain staff codes, which butStaffChange_Click uses as they are.
        FillListControl(cmbStaffChange, "Select distinct  stffcode,surname,forename from staff order by stffcode", dcschool, 0)
        FillListControl(cmbStudentsOld, "Select forename + ' ' + iif(middlenames is null , '' , mid(middlenames,1,1) + ' '  ) + surname + ' ' + registrationgroup + ' (' + studcode + ')' from students where CURRENTSTUDENT=true order by surname,forename", dcschool, 0)
        FillListControl(cmbStudentsNew, "Select forename + ' ' + iif(middlenames is null , '' , mid(middlenames,1,1) + ' '  ) + surname + ' ' + registrationgroup + ' (' + studcode + ')' from students where currentstudent=true order by surname,forename", dcschool, 0)
    End Sub
    ''' <summary>
    ''' Gives the current class a new staff member. If the class code ends with the old staff code,
    ''' the code is renamed as well, in every table that stores it.
    ''' </summary>
    Private Sub butStaffChange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butStaffChange.Click
        Dim newcode As String
        Dim oldstaff As String = LookUpInfo("Select stffcode from classes where clsscode = " & ToSqLTextOLE(currentclass, "String"), 0, 0, dcschool)
        Dim n As Integer
        Dim tname As String
        If MsgBox("Are you sure you want to change the staff member of this class from " & oldstaff & " to " & cmbStaffChange.Text & "?" & vbCrLf & vbCrLf & " This will change all entries for this class in timetables, reports, reviews and attendance.", vbYesNo + vbCritical + vbDefaultButton2) = vbYes Then
            newcode = ""
            If currentclass.EndsWith(oldstaff) Then
                ' The old staff suffix is swapped for the new one, so "10MA1XY" moving from XY to
                ' AB becomes "10MA1AB".
                newcode = currentclass.Remove(currentclass.Length - oldstaff.Length) & cmbStaffChange.Text
                ' If that code is taken, a counter goes before the staff code: "10MA11AB", then
                ' "10MA12AB" and so on. The method gives up without changing anything once the
                ' counter passes 99.
                Do While FindRecords("Select * from classes where clsscode = " & ToSqLTextOLE(newcode, "String"), dcschool) > 0
                    n += 1
                    newcode = currentclass.Remove(currentclass.Length - oldstaff.Length) & n & cmbStaffChange.Text
                    If n > 99 Then
                        MsgBox("Exceeded 99 limit on class names. Exiting")
                        Exit Sub
                    End If
                Loop
                ' The same five tables are updated in butClassNameChange_Click, so both renames
                ' keep them in step.
                For Each tname In {"Classes", "Reps", "Timetable", "FormFile", "HTRs"}
                    ExecuteQuery("Update [" & tname & "] set clsscode = " & ToSqLTextOLE(newcode, "String") & " where clsscode = " & ToSqLTextOLE(currentclass, "String"), dcschool, False)
                Next
            Else
                newcode = currentclass
            End If
            ' The staff code is set on the class under its new code, or under the unchanged code
            ' when no rename happened.
            ExecuteQuery("Update Classes set stffcode = " & ToSqLTextOLE(cmbStaffChange.Text, "String") & " where clsscode = " & ToSqLTextOLE(newcode, "String"), dcschool, False)

            FillLists()
        End If
    End Sub
    Private Sub butStudentsSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butStudentsSelectAll.Click, butStudentsSelectNone.Click
        Dim count As Integer
        For count = 0 To chkList.Items.Count - 1
            chkList.SetItemCheckState(count, IIf(sender Is butStudentsSelectAll, CheckState.Checked, CheckState.Unchecked))
        Next
    End Sub
    Private Sub TableLayoutPanel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles tlpAdmin.Paint

    End Sub
    ''' <summary>
    ''' Makes the new student's class list a copy of the old student's; the old student's rows are
    ''' left as they are.
    ''' </summary>
    Private Sub butStudentMatch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butStudentMatch.Click
        If cmbStudentsNew.SelectedIndex >= 0 And cmbStudentsOld.SelectedIndex >= 0 Then
            Dim oldstudcode As String = ""
            Dim newstudcode As String = ""
            ' Each student code is the text between the last "(" and the last ")" of the combo
            ' item.
            oldstudcode = Mid(cmbStudentsOld.Text, InStrRev(cmbStudentsOld.Text, "(") + 1, InStrRev(cmbStudentsOld.Text, ")") - InStrRev(cmbStudentsOld.Text, "(") - 1)
            newstudcode = Mid(cmbStudentsNew.Text, InStrRev(cmbStudentsNew.Text, "(") + 1, InStrRev(cmbStudentsNew.Text, ")") - InStrRev(cmbStudentsNew.Text, "(") - 1)
            If oldstudcode > "" And newstudcode > "" Then
                If MsgBox("Are you sure you want to match " & LookUpInfo("Select forename + ' ' + case when middlenames is null then '' else mid(middlenames,1,1) + ' '  end + surname + ' ' + registrationgroup + ' (' + studcode + ')' from students where studcode=" & ToSqLTextOLE(newstudcode, "String"), 0, 0, dcschool) & " with " & LookUpInfo("Select forename + ' ' + case when middlenames is null then '' else mid(middlenames,1,1) + ' '  end + surname + ' ' + registrationgroup + ' (' + studcode + ')' from students where studcode=" & ToSqLTextOLE(oldstudcode, "String"), 0, 0, dcschool), vbYesNo + vbExclamation + vbDefaultButton2, "Match Student Timetables") = vbYes Then
                    ' The new student's rows are cleared for classes the old student is not in,
                    ' then rows are added for the old student's classes the new student lacks.
                    ' This order leaves only shared classes before the insert, so no duplicates
                    ' are added.
                    ExecuteQuery("Delete from Reps where STUDCODE=" & ToSqLTextOLE(newstudcode, "String") & " and CLSSCODE NOT IN (select clsscode from Reps where STUDCODE=" & ToSqLTextOLE(oldstudcode, "String") & ")", dcschool, False)
                    ExecuteQuery("INSERT INTO Reps (STUDCODE, CLSSCODE) SELECT  " & ToSqLTextOLE(newstudcode, "String") & " AS STUDCODE, CLSSCODE FROM         Reps AS Reps_2 WHERE     (STUDCODE = " & ToSqLTextOLE(oldstudcode, "String") & ") AND (CLSSCODE NOT IN (SELECT CLSSCODE FROM  Reps AS Reps_1 WHERE      (STUDCODE = " & ToSqLTextOLE(newstudcode, "String") & ")))", dcschool, False)
                    lblMessage.Text = "Students matched"
                End If
            End If
        End If
    End Sub
    Private Sub cmbStudentsNew_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbStudentsNew.SelectedIndexChanged, cmbStudentsOld.SelectedIndexChanged
        lblMessage.Text = ""
    End Sub
    ''' <summary>
    ''' Both buttons build a quoted, comma-separated list of the checked class codes. butClassMatch
    ''' lists current students in any of those classes. butStudentsRemaining lists current students
    ''' in this class's year who are in none of them.
    ''' </summary>
    Private Sub butClassMatch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butClassMatch.Click, butStudentsRemaining.Click
        Dim lsttext As String
        Dim classlist As String
        If chkClasses.CheckedItems.Count > 0 Then
            classlist = ""
            For Each lsttext In chkClasses.CheckedItems
                If classlist = "" Then
                    classlist = classlist & ToSqLTextOLE(Mid(lsttext, 1, InStr(lsttext, ":") - 1), "String")
                Else
                    classlist = classlist & " , " & ToSqLTextOLE(Mid(lsttext, 1, InStr(lsttext, ":") - 1), "String")
                End If
            Next
            If sender Is butClassMatch Then
                FillListControl(chkStudentAdd, "Select distinct forename + ' ' + case when middlenames is null then '' else mid(middlenames,1,1) + ' '  end + surname + ' ' + registrationgroup + ' (' + students.studcode + ')' ,surname,forename from students inner join reps on students.studcode= reps.studcode where CURRENTSTUDENT=true and reps.clsscode in (" & classlist & ") order by surname,forename", dcschool, 0)
            Else
                ' The year is formatted with "0", not "00", so year 9 matches registration groups
                ' Like '9%'.
                FillListControl(chkStudentAdd, "Select distinct forename + ' ' + case when middlenames is null then '' else mid(middlenames,1,1) + ' '  end + surname + ' ' + registrationgroup + ' (' + students.studcode + ')' ,surname,forename from students where registrationgroup like " & ToSqLTextOLE(Format(Val(Mid(currentclass, 1, 2)), "0") & "%", "String") & " AND currentstudent = true and  students.studcode not in (Select distinct reps.studcode from  reps  where reps.clsscode in (" & classlist & ")) order by surname,forename", dcschool, 0)

            End If
            ' Every proposed student starts checked, and the confirm group shows how many there
            ' are.
            Dim count As Integer
            For count = 0 To chkStudentAdd.Items.Count - 1
                chkStudentAdd.SetItemCheckState(count, CheckState.Checked)
            Next
            gbConfirm.Visible = True
            gbConfirm.Text = "Confirm List (" & chkStudentAdd.Items.Count & IIf(chkStudentAdd.Items.Count = 1, " student)", " students)")
        End If
    End Sub
    Private Sub butConfirmCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butConfirmCancel.Click
        gbConfirm.Visible = False
    End Sub
    Private Sub butConfirmSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butConfirmSelectAll.Click, butConfirmSelectNone.Click
        Dim count As Integer
        For count = 0 To chkStudentAdd.Items.Count - 1
            chkStudentAdd.SetItemCheckState(count, IIf(sender Is butConfirmSelectAll, CheckState.Checked, CheckState.Unchecked))
        Next

    End Sub
    ''' <summary>
    ''' Adds each checked student to the current class, skipping any already in it, then hides the
    ''' confirm group and reloads the grid.
    ''' </summary>
    Private Sub butConfirm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butConfirm.Click
        Dim lsttext As String
        For Each lsttext In chkStudentAdd.CheckedItems
            If FindRecords("Select * from reps where clsscode= " & ToSqLTextOLE(currentclass, "String") & " and studcode = " & ToSqLTextOLE(Mid(lsttext, InStrRev(lsttext, "(") + 1, InStrRev(lsttext, ")") - InStrRev(lsttext, "(") - 1), "String"), dcschool) = 0 Then
                ExecuteQuery("Insert into reps   (clsscode,studcode)  VALUES (" & ToSqLTextOLE(currentclass, "String") & " ," & ToSqLTextOLE(Mid(lsttext, InStrRev(lsttext, "(") + 1, InStrRev(lsttext, ")") - InStrRev(lsttext, "(") - 1), "String") & ")", dcschool, False)
            End If
        Next
        gbConfirm.Visible = False
        cmbClass_SelectedIndexChanged(sender, e)
    End Sub
    ''' <summary>
    ''' Renames the current class in every table that holds the code. A blank answer from the input
    ''' box, which is also what Cancel gives, changes nothing.
    ''' </summary>
    Private Sub butClassNameChange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butClassNameChange.Click
        Dim newclsscode As String
        Dim tname As String
        newclsscode = InputBox("Enter the new code for class " & cmbClass.Text, "Change Class Code", currentclass)
        If newclsscode > "" Then
            ' A different two-character prefix means a different year, so the user must confirm.
            If Not newclsscode.StartsWith(Mid(currentclass, 1, 2)) Then
                If MsgBox(newclsscode & " and " & currentclass & " do not have the same year prefix. Are you sure?", vbQuestion + vbYesNo + vbCritical + vbDefaultButton2, "Unusual code change") = vbNo Then Exit Sub
            End If
            ' The comparison ignores case, so a change of letter case alone skips the in-use
            ' check, which would otherwise find the class's own row.
            If StrComp(newclsscode, currentclass, CompareMethod.Text) <> 0 AndAlso FindRecords("Select * from classes where clsscode = " & ToSqLTextOLE(newclsscode, "String"), dcschool) > 0 Then
                MsgBox("Class code " & newclsscode & " is already in use")
                Exit Sub
            End If
            For Each tname In {"Classes", "Reps", "Timetable", "FormFile", "HTRs"}
                ExecuteQuery("Update [" & tname & "] set clsscode = " & ToSqLTextOLE(newclsscode, "String") & " where clsscode = " & ToSqLTextOLE(currentclass, "String"), dcschool, False)
            Next

            ' The lists are reloaded so the combos show the new code.
            FillLists()
        End If
    End Sub
End Class
