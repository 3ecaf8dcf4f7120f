''' <summary>
''' Year-end student administration form that builds a tree of current students grouped by year and
''' registration group. The user ticks nodes, and the ticked students are moved up or down a year or
''' marked as leavers, after which the tree is rebuilt. The form also fills four problem lists:
''' students with teaching periods not covered by any timetabled class, and students, teaching staff
''' and rooms booked more than once in the same day and period. The three action buttons share one
''' handler, which walks the top-level nodes, hands each deeper level to CheckChildren recursively,
''' and picks the action from the sender's name.
''' </summary>
Public Class frmAdminNewYear
    ''' <summary>
    ''' Each list is passed, with its matching list box, as the final argument to
    ''' Database.FillListControlwithStringID by the fill routine of the same problem type.
    ''' </summary>
    Private lLight As New List(Of String)
    Private lClashStudents As New List(Of String)
    Private lClashStaff As New List(Of String)
    Private lClashRooms As New List(Of String)
    Private Sub frmAdminNewYear_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FillData()
        FillProblemsLight()
        FillProblemsClashStudents()
        FillProblemsClashStaff()
        FillProblemsClashRooms()

    End Sub

    ''' <summary>
    ''' Tree keys follow a fixed scheme: the root "PELSARA", then "Y" plus the leading number of the
    ''' group, "F" plus the full group, and "S" plus STUDCODE. For example, group "10B" gives the
    ''' year node Y10 and the form node F10B, and the button handlers rely on the "S" prefix.
    ''' </summary>
    Private Sub FillData()
        tvwStudents.Nodes.Clear()
        Dim t As TreeNode
        Dim dt As DataTable
        Dim dr As DataRow
        ' Nodes are only ever appended, so this ORDER BY decides the order in which year, form and
        ' student nodes are first created and shown.
        dt = Database.GetDatabaseTable("Select * from students where CURRENTSTUDENT=true order by " + Database.SQLVal("Registrationgroup", 0) + ",  registrationgroup, surname,forename,middlenames", Database.dcSchool)
        With tvwStudents
            .Nodes.Add("PELSARA", "School")
            For Each dr In dt.Rows
                t = .Nodes("PELSARA")

                ' Val reads only the leading digits, so "10B" and "10C" share Y10. A group with no
                ' leading number falls under Y0. The node is looked up by key first so each year
                ' appears once.
                If t.Nodes("Y" & Val(dr("registrationgroup"))) IsNot Nothing Then
                    t = t.Nodes("Y" & Val(dr("registrationgroup")))
                Else
                    t = t.Nodes.Add("Y" & Val(dr("registrationgroup")), "Y" & Val(dr("registrationgroup")))
                End If

                If t.Nodes("F" & dr("registrationgroup")) IsNot Nothing Then
                    t = t.Nodes("F" & dr("registrationgroup"))
                Else
                    t = t.Nodes.Add("F" & dr("registrationgroup"), dr("registrationgroup"))
                End If

                ' A repeated STUDCODE within one form reuses the existing node instead of adding a
                ' second entry.
                If t.Nodes("S" & dr("STUDCODE")) IsNot Nothing Then
                    t = t.Nodes("S" & dr("STUDCODE"))
                Else
                    t = t.Nodes.Add("S" & dr("STUDCODE"), dr("Forename") & " " & StrConv(dr("Surname"), VbStrConv.Uppercase))
                End If

            Next
            .Nodes("PELSARA").Expand()
        End With
    End Sub

    ''' <summary>
    ''' q1 pairs every current student with every teaching, non-break lesson of each day pattern. q2
    ''' lists each student's class memberships placed in timetable slots. The left join keeps only
    ''' pairs with no matching class, so a student is listed when at least one teaching lesson is
    ''' uncovered, and DISTINCT gives one row per student. Fullname looks like "Smith, John A
    ''' (10B)", since the Mid takes the space plus the first middle initial.
    ''' </summary>
    Private Sub FillProblemsLight()
        Database.FillListControlwithStringID(lstLight, "select distinct q1.STUDCODE,q1.Fullname " & _
                                                        ",q1.Surname, q1.Forename, q1.MiddleNames , q1.RegistrationGroup," & _
                                                        Database.SQLVal("q1.RegistrationGroup", 0) & _
                                                        "  from (SELECT     Students.RegistrationGroup, Students.Surname& ', ' & Students.Forename & mid(' ' & Students.MiddleNames&' ',1,2) & ' (' & RegistrationGroup &')'  as  Fullname,Students.Surname,Students.Forename, Students.STUDCODE, Students.MiddleNames, Days.Week, Days.[DAY], Days.DAYID, " & _
                        "        Lessons.Lesson " & _
                        "FROM        Lessons INNER JOIN Days ON Lessons.PatternID = Days.LessonPatternID , " & _
                        "Students " & _
                        "WHERE     (Lessons.TeachingPeriod = true) AND (Lessons.BreakPeriod = 0) and students.CURRENTSTUDENT=true) as q1 left outer join " & _
                        "(select reps.*,timetable.DAY,timetable.PERIOD from (Reps inner join Timetable on reps.clsscode = timetable.CLSSCODE)) as q2 " & _
                        "on q1.STUDCODE = q2.STUDCODE " & _
                        "and q1.DAYID=q2.[DAY] and q1.Lesson = q2.period          " & _
                        "where(q2.STUDCODE Is null)" & IIf(chkIncludeVI.Checked, " ", " AND " & _
                        Database.SQLVal("q1.RegistrationGroup", 0) & _
                        "<=11") & " order by " & Database.SQLVal("q1.RegistrationGroup", 0) & " , q1.registrationgroup,q1.Surname,q1.Forename,q1.MiddleNames" _
                        , Database.dcSchool, 1, lLight)
    End Sub

    ''' <summary>
    ''' Memberships are grouped by student, day and period, and a count above one means the student
    ''' sits in two or more classes in the same slot. DISTINCT is needed because one student can
    ''' clash in several slots.
    ''' </summary>
    Private Sub FillProblemsClashStudents()

        Database.FillListControlwithStringID(lstStudentClash, "SELECT     distinct reps.STUDCODE,Students.Surname& ', ' & Students.Forename & mid(' ' & Students.MiddleNames&' ',1,2) as Fullname,Surname, Forename, MiddleNames , RegistrationGroup FROM      (   Students INNER JOIN Reps ON Students.STUDCODE = Reps.STUDCODE) INNER JOIN Timetable ON Reps.CLSSCODE = Timetable.CLSSCODE GROUP BY Reps.STUDCODE, Timetable.[DAY], Timetable.PERIOD,Surname, Forename, MiddleNames , RegistrationGroup HAVING      (COUNT(Reps.STUDCODE) > 1) order by RegistrationGroup,Surname,Forename" _
                                            , Database.dcSchool, 1, lClashStudents)

    End Sub

    ''' <summary>
    ''' This is the same slot-count test applied to the class's staff code, limited to staff flagged
    ''' as teaching.
    ''' </summary>
    Private Sub FillProblemsClashStaff()

        Database.FillListControlwithStringID(lstStaffClash, "SELECT     distinct classes.STffCODE,Surname& ', ' & Forename & ' (' & classes.stffcode & ')' as Fullname,Surname, Forename,staff.teaching FROM     (    Staff INNER JOIN classes ON staff.stffCODE = classes.STffCODE) INNER JOIN Timetable ON classes.CLSSCODE = Timetable.CLSSCODE GROUP BY classes.STffcODE, Timetable.[DAY], Timetable.PERIOD,Surname, Forename, staff.teaching HAVING      (COUNT(classes.STffCODE) > 1) and staff.teaching = true order by Surname,Forename" _
                                            , Database.dcSchool, 1, lClashStaff)
    End Sub

    ''' <summary>
    ''' A room is listed when more than one timetable row uses it in the same day and period.
    ''' </summary>
    Private Sub FillProblemsClashRooms()
        Database.FillListControlwithStringID(lstRoomClash, "SELECT     distinct Rooms.roomCODE,roomdescription as Fullname FROM         rooms INNER JOIN Timetable ON Rooms.roomCODE = Timetable.room GROUP BY rooms.roomcode, Rooms.roomCODE,roomdescription, Timetable.[DAY], Timetable.PERIOD HAVING      (COUNT(Rooms.roomCODE) > 1) order by rooms.roomcode" _
         , Database.dcSchool, 1, lClashRooms)

    End Sub
    ''' <summary>
    ''' Setting a child's Checked raises AfterCheck again for that child, so the state cascades to
    ''' every descendant, down to the individual students.
    ''' </summary>
    Private Sub tvwStudents_AfterCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvwStudents.AfterCheck
        Dim t As TreeNode
        For Each t In e.Node.Nodes
            t.Checked = e.Node.Checked
        Next
    End Sub
    Private Sub tvwStudents_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvwStudents.AfterSelect

    End Sub

    ''' <summary>
    ''' FillData creates a single root, so this loop sees only the "School" node. Its name never
    ''' starts with "S", so the student updates happen inside CheckChildren.
    ''' </summary>
    Private Sub butMoveUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butMoveUp.Click, butMoveDown.Click, butLeavers.Click
        Dim studcode As String
        Dim v As String = ""
        For Each t As TreeNode In tvwStudents.Nodes
            If t.Checked And t.Name.StartsWith("S") Then
                'Registration+group change the code from tvw name as it can be the group, the form or the School codees
                studcode = Mid(t.Name, 2)
                ' The current registration group is read from the database rather than from the
                ' node text.
                v = Database.LookUpInfo("Select Registrationgroup from students where studcode = " & Database.ToSqLTextOLE(studcode, "String"), 0, 0, Database.dcSchool)
                Select Case sender.name
                    Case "butMoveUp"
                        'Increment the Year does nto need change when moving up a year
                        Database.ExecuteQuery("Update students set registrationgroup= " & Database.ToSqLTextOLE((Val(v) + 1) & Mid(v, Val(v).ToString.Length + 1), "String") & ", NCyearActual = " & Val(v) + 1 & " where studcode= " & Database.ToSqLTextOLE(studcode, "string"), Database.dcSchool, False)
                    Case "butMoveDown"
                        'Decrement the Year
                        Database.ExecuteQuery("Update students set registrationgroup= " & Database.ToSqLTextOLE((Val(v) - 1) & Mid(v, Val(v).ToString.Length + 1), "String") & ", NCyearActual = " & Val(v) - 1 & " where studcode= " & Database.ToSqLTextOLE(studcode, "string"), Database.dcSchool, False)
                    Case "butLeavers"
                        ' Leavers get currentstudent 0 and the date from dpDate. Because FillData
                        ' loads only current students, they drop out of the tree on refresh.
                        Database.ExecuteQuery("Update students set currentstudent=0 , LeavingDate = " & Database.ToSqLTextOLE(dpDate.Value, "Date") & " where studcode= " & Database.ToSqLTextOLE(studcode, "string"), Database.dcSchool, False)
                End Select
            Else
                If sender Is butLeavers Then
                    lblProgressImportExport.Text = t.Text
                Else
                    lblProgressMove.Text = t.Text
                End If
            End If
            If t.Nodes.Count > 0 Then
                CheckChildren(t, sender)
            End If

        Next
        lblProgressImportExport.Text = ""
        lblProgressMove.Text = ""
        ' The tree is rebuilt so students appear under their new year and form nodes, and all
        ' ticks are cleared in the process.
        FillData()

    End Sub

    ''' <summary>
    ''' This runs recursively over one level of the tree. The progress bar for the clicked button is
    ''' sized to this level's child count and advanced once per child. Nested calls reset the same
    ''' bar, so it tracks whichever level is currently being walked.
    ''' </summary>
    Private Sub CheckChildren(ByVal n As TreeNode, ByVal sender As Object)
        Dim studcode As String
        Dim v As String = ""
        If sender Is butLeavers Then
            pbImportExport.Value = 0
            pbImportExport.Maximum = n.Nodes.Count
        Else
            pbMove.Value = 0
            pbMove.Maximum = n.Nodes.Count
        End If
        For Each t As TreeNode In n.Nodes
            If sender Is butLeavers Then
                pbImportExport.Value += 1
            Else
                pbMove.Value += 1
            End If
            If t.Checked And t.Name.StartsWith("S") Then
                'Registration+group change the code from tvw name as it can be the group, the form or the School codees
                studcode = Mid(t.Name, 2)
                v = Database.LookUpInfo("Select Registrationgroup from students where studcode = " & Database.ToSqLTextOLE(studcode, "String"), 0, 0, Database.dcSchool)
                Select Case sender.name
                    Case "butMoveUp"
                        'Increment the Year does nto need change when moving up a year
                        Database.ExecuteQuery("Update students set registrationgroup= " & Database.ToSqLTextOLE((Val(v) + 1) & Mid(v, Val(v).ToString.Length + 1), "String") & ", NCyearActual = " & Val(v) + 1 & " where studcode= " & Database.ToSqLTextOLE(studcode, "string"), Database.dcSchool, False)
                    Case "butMoveDown"
                        'Decrement the Year
                        Database.ExecuteQuery("Update students set registrationgroup= " & Database.ToSqLTextOLE((Val(v) - 1) & Mid(v, Val(v).ToString.Length + 1), "String") & ", NCyearActual = " & Val(v) - 1 & " where studcode= " & Database.ToSqLTextOLE(studcode, "string"), Database.dcSchool, False)
                    Case "butLeavers"
                        Database.ExecuteQuery("Update students set currentstudent=0 , LeavingDate = " & Database.ToSqLTextOLE(dpDate.Value, "Date") & " where studcode= " & Database.ToSqLTextOLE(studcode, "string"), Database.dcSchool, False)
                End Select

            End If

            ' The label shows the year or form about to be processed, and Refresh forces a repaint
            ' because the loop runs on the UI thread without yielding.
            If t.Nodes.Count > 0 Then
                If sender Is butLeavers Then
                    lblProgressImportExport.Text = t.Text
                    lblProgressImportExport.Refresh()
                Else
                    lblProgressMove.Text = t.Text
                    lblProgressMove.Refresh()
                End If
                CheckChildren(t, sender)
            End If
        Next
        If sender Is butLeavers Then
            pbImportExport.Value = 0
            pbImportExport.Maximum = n.Nodes.Count
        Else
            pbMove.Value = 0
            pbMove.Maximum = n.Nodes.Count
        End If

    End Sub

    ''' <summary>
    ''' Only the uncovered-lessons list depends on this checkbox, so only that list is refilled.
    ''' </summary>
    Private Sub chkIncludeVI_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkIncludeVI.CheckedChanged
        FillProblemsLight()
    End Sub
End Class
