' Shows the current students of a chosen class as a detail grid and as a scrollable page of ten
' photos. Three combo boxes narrow the choice in turn. Picking a year refills the subjects,
' picking a subject refills the classes, and picking a class stores its code in currentclass. It
' then rebuilds the grid from the checked field list, sizes the photo scrollbar from the grid's
' row count and loads the photos. Form activation and tab changes repeat the class step, so both
' views are reloaded from the database. Parent contacts are not part of the grid query; they are
' added afterwards as Parent columns by walking contact rows alongside grid rows, both sorted by
' student name.
Option Explicit On

Imports System.Data.OleDb

Public Class frmClassesStudents

    ''' <summary>
    ''' Re-running the class step on each activation reloads the grid and photos, so changes made
    ''' while another window was active appear here.
    ''' </summary>
    Private Sub frmClassesStudents_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        cmbClass_SelectedIndexChanged(sender, e)
    End Sub

    Private Sub frmClassesStudents_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.GotFocus
    End Sub

    Private Sub frmClassesStudents_HandleDestroyed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.HandleDestroyed

    End Sub

    ''' <summary>
    ''' Holds the part of the cmbClass text before its first colon. It is set only by
    ''' cmbClass_SelectedIndexChanged and read by every grid, parent and photo query, so it must be
    ''' set before they run.
    ''' </summary>
    Public currentclass As String
    Private Sub frmClassesStudents_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Four fixed extras come first, then every column of the students table. Those column
        ' names are later used verbatim, in brackets, in the grid query.
        With Me.chkFields.Items
            .AddRange(New Object() {"Address", "Form Room", "Form Tutor", "Parent Contacts"})


        ' The rows of this query are not used; only its column names are read.
        Dim dtTmp As DataTable = Database.GetDatabaseTable("Select * from students", Database.dcSchool)
        For Each col As DataColumn In dtTmp.Columns
                Me.chkFields.Items.Add(col.ColumnName)
        Next col
    End With


        With Me.cmbYear


            ' Years come from SQLVal over the class code, limited to classes that have rep rows,
            ' with "All" passed to FillListControl.
            Database.FillListControl(Me.cmbYear, ("Select distinct " & Database.SQLVal("classes.clsscode", 2) & " from classes inner join reps on classes.clsscode = reps.clsscode order by " & Database.SQLVal("classes.clsscode", 2) & ""), Database.dcSchool, 0, "All")

            ' Setting SelectedIndex raises cmbYear_SelectedIndexChanged, which cascades into
            ' subjects and then classes; an empty list leaves the later combos unfilled.
            If Me.cmbYear.Items.Count > 0 Then Me.cmbYear.SelectedIndex = 0

        End With

    End Sub


    Private Sub cmbYear_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbYear.SelectedIndexChanged

        With Me.cmbSubject

            ' With year "All" no where clause is added; otherwise the year is passed as a number
            ' and compared with the same SQLVal expression that built the year list.
            Database.FillListControl(Me.cmbSubject, ("Select distinct subject  from classes inner join reps on classes.clsscode = reps.clsscode " & IIf(Me.cmbYear.Text = "All", "", " where " & Database.SQLVal("classes.clsscode", 2) & " = " & Database.ToSqLTextOLE(Me.cmbYear.Text, "Number")) & " order by subject"), Database.dcSchool, 0, "All")

            If Me.cmbSubject.Items.Count > 0 Then Me.cmbSubject.SelectedIndex = 0

        End With

    End Sub

    Private Sub cmbSubject_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSubject.SelectedIndexChanged

        ' Four query shapes cover the combinations of year and subject being "All". Every item
        ' text begins with the class code and a colon, which cmbClass_SelectedIndexChanged relies
        ' on. Then comes "Y" and the year unless the year value is 0, then the subject and the
        ' staff code. Example: code 10A, year 10, Maths, staff ABC gives "10A:  Y10 Maths (ABC)",
        ' and year 0 gives "10A:  Maths (ABC)".
        If Me.cmbYear.Text = "All" Then
            If Me.cmbSubject.Text = "All" Then
                Database.FillListControl(Me.cmbClass, "Select  distinct classes.clsscode & ':  ' & iif( " & Database.SQLVal("classes.clsscode", 2) & "=0 , '' , 'Y' & " & Database.SQLVal("classes.clsscode", 2) & " & ' ' ) & subject & ' (' & stffcode & ')' ," & Database.SQLVal("classes.clsscode", 2) & ",subject,classes.clsscode from classes inner join reps on  classes.clsscode = reps.clsscode order by  " & Database.SQLVal("classes.clsscode", 2) & ",subject,classes.clsscode", Database.dcSchool, 0)
            Else
                Database.FillListControl(Me.cmbClass, "Select  distinct  classes.clsscode & ':  ' & iif( " & Database.SQLVal("classes.clsscode", 2) & "=0 , '' , 'Y' & " & Database.SQLVal("classes.clsscode", 2) & " & ' ' ) & subject & ' (' & stffcode & ')' , " & Database.SQLVal("classes.clsscode", 2) & ", classes.clsscode  from classes inner join reps on  classes.clsscode = reps.clsscode where subject = " & Database.ToSqLTextOLE(Me.cmbSubject.Text, "String") & " order by  " & Database.SQLVal("classes.clsscode", 2) & ", classes.clsscode ", Database.dcSchool, 0)
            End If
        ElseIf Me.cmbSubject.Text = "All" Then
            Database.FillListControl(Me.cmbClass, "Select  distinct  classes.clsscode & ':  ' & iif( " & Database.SQLVal("classes.clsscode", 2) & "=0 , '' , 'Y' &  " & Database.SQLVal("classes.clsscode", 2) & " & ' ' ) & subject & ' (' & stffcode & ')' ,subject,classes.clsscode from classes inner join reps on  classes.clsscode = reps.clsscode " & IIf(Me.cmbYear.Text = "All", "", " where " & Database.SQLVal("classes.clsscode", 2) & " = " & Database.ToSqLTextOLE(Me.cmbYear.Text, "Number")) & " order by subject,classes.clsscode ", Database.dcSchool, 0)
        Else
            ' Both filters apply here, so the year clause and the subject condition are joined by
            ' AND.
            Database.FillListControl(Me.cmbClass, "Select  distinct  classes.clsscode & ':  ' & iif( " & Database.SQLVal("classes.clsscode", 2) & "=0 , '' , 'Y' & " & Database.SQLVal("classes.clsscode", 2) & " & ' ' ) & subject & ' (' & stffcode & ')' ,classes.clsscode from classes inner join reps on  classes.clsscode = reps.clsscode  " & IIf(Me.cmbYear.Text = "All", "", " where " & Database.SQLVal("classes.clsscode", 2) & " = " & Database.ToSqLTextOLE(Me.cmbYear.Text, "Number")) & "  AND subject = " & Database.ToSqLTextOLE(Me.cmbSubject.Text, "String") & " order by classes.clsscode", Database.dcSchool, 0)
        End If

        ' Selecting the first class raises cmbClass_SelectedIndexChanged, which loads that class.
        If Me.cmbClass.Items.Count > 0 Then Me.cmbClass.SelectedIndex = 0

    End Sub

    Private Sub cmbClass_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbClass.SelectedIndexChanged
        ' The string comparison skips all loading while no class text is shown.
        If Me.cmbClass.Text > "" Then
            ' For "10A:  Y10 Maths (ABC)" InStr finds the colon at 4, so Mid returns the first 3
            ' characters, "10A".
            Me.currentclass = Mid(Me.cmbClass.Text, 1, InStr(Me.cmbClass.Text, ":") - 1)
            ' The grid is rebuilt before the photos because FillClassPhotos sizes the scrollbar
            ' from dgvList's row count.
            butAddFields_Click(sender, e)
            FillClassPhotos(Me.currentclass)
        End If
    End Sub

    Private Sub FillClassPhotos(ByVal c As String)
        ' Ten photo slots are shown at once, so scrolling is enabled only for more than 10 rows.
        ' Example: 23 rows gives Int(18/5)=3, then (3+2)*5-1=24; 11 rows gives Int(6/5)=1, then
        ' 14.
        If Me.dgvList.Rows.Count > 10 Then
            Me.vsbPhoto.Enabled = True
            Me.vsbPhoto.Maximum = CInt(((Int((dgvList.Rows.Count - 5) / 5) + 2) * 5) - 1)
            Me.vsbPhoto.Value = 0
        Else
            Me.vsbPhoto.Enabled = False
            Me.vsbPhoto.Maximum = 0
        End If
        vsbPhoto.Value = 0
        ' Setting Value to 0 raises no ValueChanged when it was already 0, so the handler is
        ' called directly to show the new class's photos.
        vsbPhoto_ValueChanged(Me.cmbClass, New System.EventArgs)

    End Sub

    Private Sub chkFields_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles chkFields.ItemCheck

    End Sub

    ''' <summary>
    ''' Builds one select over the current class's current students, ordered by surname, forename
    ''' and middle names. Name, registration group and student code always come first.
    ''' </summary>
    Private Sub butAddFields_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butAddFields.Click
        Dim fields As String = ""
        Dim lookups As String = ""
        If chkFields.CheckedItems.Count = 0 Then

            fields = "Select UCASE(surname) & ', ' & forename & ' ' & iif( middlenames is null , '' , left(middlenames ,1)   ) as [Student Name], [students].[registrationgroup] as [Registration Group], students.studcode as [Student Code] from (students inner join reps on students.studcode = reps.studcode) inner join classes on reps.clsscode = classes.clsscode where classes.clsscode = " & Database.ToSqLTextOLE(Me.currentclass, "String") & " AND Students.currentstudent = TRUE order by surname,forename,middlenames"

        Else

            fields = "Select ucase(surname) & ', ' & forename & ' ' & iif( middlenames is null , '' , left(middlenames ,1)   ) as [Student Name], [students].[registrationgroup] as [Registration Group], students.studcode as [Student Code] "
            For Each item As String In Me.chkFields.CheckedItems
                Select Case item
                    Case "Address"
                        ' Address parts are joined with line breaks and null parts are skipped;
                        ' the grid later wraps this column so the breaks show.
                        fields = fields & ", iif( house is null , '' , house &  CHR(10) ) & iif( streetno is null , '' , streetno & ' '   ) & iif(  Road is null , '' , Road &  CHR(10)  ) & iif(  town is null , '' , town & CHR(13) & CHR(10)   ) & iif( county is null , '' , county  & CHR(13) & CHR(10)   ) & iif( postcode is null , '' , postcode   )  as Address"
                    Case "Form Room"
                        fields = fields & ", rEGISTRATIONGROUP.HomeRoom as [Form Room] "
                        ' lookups is assigned rather than appended, so checking both Form Room and
                        ' Form Tutor still adds the registration-group join once.
                        lookups = " left JOIN rEGISTRATIONGROUP on students.registrationgroup = REGISTRATIONGROUP.reggroup "
                    Case "Form Tutor"
                        fields = fields & ", rEGISTRATIONGROUP.STFFCODE "
                        lookups = " left JOIN rEGISTRATIONGROUP on students.registrationgroup = REGISTRATIONGROUP.reggroup  "
                    ' This item adds nothing to the select; its columns are built after the grid
                    ' is filled.
                    Case "Parent Contacts"
                    Case Else
                        ' Any other item is a students column name from the load step, bracketed
                        ' so names with spaces still parse.
                        fields = fields & ", students.[" & item & "]"
                End Select
            Next
            fields = fields & " from ((students inner join reps on students.studcode = reps.studcode) inner join classes on reps.clsscode = classes.clsscode) " & lookups & " where classes.clsscode = " & Database.ToSqLTextOLE(Me.currentclass, "String") & " and students.CURRENTSTUDENT=true  order by surname,forename,middlenames"
        End If




        ' Clearing the columns drops Parent columns and fields from the previous selection.
        Me.dgvList.Columns.Clear()
        Database.FillJustTable(Me.dgvList, fields, Database.dcSchool)
        ' Calling the count handler directly keeps lblCount right even when the result has no rows
        ' and no RowsAdded fires.
        dgvList_RowsAdded(Me.dgvList, New DataGridViewRowsAddedEventArgs(0, 0))
        If Not Me.dgvList.Columns("Address") Is Nothing Then
            Me.dgvList.Columns("Address").DefaultCellStyle.WrapMode = DataGridViewTriState.True
        End If

        If chkFields.CheckedItems.Contains("Parent Contacts") Then

            ' Counts are grouped per student and sorted descending, so the first value is the
            ' largest number of parental contacts any current student here has. That sets how many
            ' Parent columns are added.
            Dim Parents As Integer = CInt(Database.LookUpInfo("SELECT    COUNT( Contacts.ContactsID) as c, ucase(Students.Surname) & ', ' & Students.Forename & ' ' & iif( students.middlenames IS NULL , '' , LEFT(students.middlenames, 1) ) AS [Student Name], Students.RegistrationGroup AS [Registration Group], Students.STUDCODE AS [Student Code] FROM       ( ( Students INNER JOIN Reps ON Students.STUDCODE = Reps.STUDCODE ) INNER JOIN Classes ON Reps.CLSSCODE = Classes.CLSSCODE ) INNER JOIN Contacts ON Reps.STUDCODE = Contacts.STUDCODE WHERE     (Classes.CLSSCODE = " & Database.ToSqLTextOLE(Me.currentclass, "String") & ") AND (Students.CurrentStudent = true) and contacts.Parental=true Group BY Students.Surname, Students.Forename, Students.MiddleNames, Students.RegistrationGroup,students.studcode order by COUNT( Contacts.ContactsID) desc,students.Surname, Students.Forename, Students.MiddleNames,Students.RegistrationGroup", 0, 0, Database.dcSchool))
            If Parents > 0 Then


                For i As Integer = 1 To Parents Step 1

                    Me.dgvList.Columns.Add("Parent" & i, "Parent " & i)
                    Me.dgvList.Columns("Parent" & i).DefaultCellStyle.WrapMode = DataGridViewTriState.True
                Next
                ' Contacts use the grid's surname, forename and middle-name order, then priority.
                ' This keeps each student's contacts consecutive, filling Parent1 upward by
                ' priority.
                Dim ptable As DataTable = Database.GetDatabaseTable("SELECT     ucase(Students.Surname) & ', ' & Students.Forename & ' ' & iif( students.middlenames IS NULL , '' , LEFT(students.middlenames, 1) ) AS [Student Name], contacts.* FROM       ((  Students INNER JOIN Reps ON Students.STUDCODE = Reps.STUDCODE) INNER JOIN Classes ON Reps.CLSSCODE = Classes.CLSSCODE) INNER JOIN Contacts ON Reps.STUDCODE = Contacts.STUDCODE WHERE     (Classes.CLSSCODE = " & Database.ToSqLTextOLE(Me.currentclass, "String") & ") AND (Students.CurrentStudent = true) and contacts.Parental=true order by students.Surname, Students.Forename, Students.MiddleNames,Students.RegistrationGroup,contacts.PRIORITY ", Database.dcSchool)
                ' ParRows is the next unused contact row and ParFields the next Parent column for
                ' the current grid row.
                Dim ParRows As Integer = 0
                Dim ParFields As Integer = 1
                Dim temp As Integer = 0
                ' Each grid row consumes consecutive contact rows while display names match, then
                ' moves on without consuming the mismatched one. Example: grid A, B, C with
                ' contacts A, A, C gives A two Parent columns and B none. C gets Parent1, then the
                ' contacts run out and the loop ends.
                For Each row As DataGridViewRow In Me.dgvList.Rows
                    If ParRows >= ptable.Rows.Count Then Exit For
                    Do
                        If row.Cells("Student Name").Value = ptable.Rows(ParRows)("Student Name") Then
                            ' The cell holds "Relationship: Title Forename Surname", then the
                            ' address lines, a blank line, and any Phone, Mobile and Email lines.
                            ' Appending "" turns DBNull into an empty string, so blank parts are
                            ' left out.
                            row.Cells("Parent" & ParFields).Value = ptable.Rows(ParRows)("Relationship") & ": " & ptable.Rows(ParRows)("tITLE") & " " & IIf((ptable.Rows(ParRows)("Forename") & "") > "", (ptable.Rows(ParRows)("Forename") & " "), "") & ptable.Rows(ParRows)("Surname") & vbCrLf & Trim((ptable.Rows(ParRows)("Address1") & "")) _
                                                          & IIf(Trim((ptable.Rows(ParRows)("Address2") & "")) > "", " " & Trim((ptable.Rows(ParRows)("Address2") & "")), "") _
                                                          & IIf(Trim((ptable.Rows(ParRows)("Address3") & "")) > "", " " & Trim((ptable.Rows(ParRows)("Address3") & "")), "") & vbCrLf _
                                                          & IIf(Trim((ptable.Rows(ParRows)("Town") & "")) > "", Trim((ptable.Rows(ParRows)("Town") & "")) & vbCrLf, "") _
                                                          & IIf(Trim((ptable.Rows(ParRows)("County") & "")) > "", Trim((ptable.Rows(ParRows)("County") & "")) & vbCrLf, "") _
                                                          & IIf(Trim((ptable.Rows(ParRows)("Postcode") & "")) > "", Trim((ptable.Rows(ParRows)("Postcode") & "")) & vbCrLf, "") _
                                                          & vbCrLf _
                                                          & IIf(Trim((ptable.Rows(ParRows)("Phone") & "")) > "", "Phone: " & Trim((ptable.Rows(ParRows)("Phone") & "")) & vbCrLf, "") _
                                                          & IIf(Trim((ptable.Rows(ParRows)("Mobile") & "")) > "", "Mobile: " & Trim((ptable.Rows(ParRows)("Mobile") & "")) & vbCrLf, "") _
                                                          & IIf(Trim((ptable.Rows(ParRows)("Email") & "")) > "", "Email: " & Trim((ptable.Rows(ParRows)("Email") & "")) & vbCrLf, "")

                            ParFields += 1
                            ParRows += 1

                        Else
                            ' A different name ends this student's contacts, so the column counter
                            ' restarts for the next grid row.
                            ParFields = 1
                            Exit Do
                        End If
                        If ParRows >= ptable.Rows.Count Then
                            Exit Do
                        End If
                    Loop
                Next
            End If

        End If
    End Sub

    Private Sub vsbPhoto_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles vsbPhoto.Scroll


    End Sub

    Private Sub vsbPhoto_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles vsbPhoto.ValueChanged
        ' Students are re-read on every scroll, in the grid's order, with names shown as forename,
        ' middle initial and surname.
        Dim tmptable As DataTable = Database.GetDatabaseTable("Select forename & ' '  & iif( middlenames>''  , left(middlenames,1) & ' '  , '' ) & surname as Name,  photo from (students inner join reps on students.studcode = reps.studcode) inner join classes on reps.clsscode = classes.clsscode where classes.clsscode = " & Database.ToSqLTextOLE(Me.currentclass, "String") & " and CURRENTSTUDENT=true order by surname,forename,middlenames", Database.dcSchool)
        ' Slot i minus Value selects pbphoto0 to pbphoto9 and lblName0 to lblName9 inside
        ' tlpPhotos.
        For i As Integer = (0 + Me.vsbPhoto.Value) To (9 + Me.vsbPhoto.Value)
            ' Slots past the last student are cleared so a previous class's photos do not remain.
            If i > tmptable.Rows.Count - 1 Then
                CType(Me.tlpPhotos.Controls("pbphoto" & (i - Me.vsbPhoto.Value).ToString), PictureBox).Image = Nothing
                CType(Me.tlpPhotos.Controls("lblName" & (i - Me.vsbPhoto.Value).ToString), Label).Text = ""
            Else
                Try ' Mono's PictureBox refuses a new load while the last is still under way.
                ' The stored photo name is used only when Dir finds that file in the pictures
                ' folder, compared in upper case; otherwise blank.gif is shown. Backslashes become
                ' the platform separator so the path also resolves where that is not a backslash.
                If StrConv(tmptable.Rows(i).Item("Photo") & "", VbStrConv.Uppercase) > "" AndAlso StrConv(Dir(Database.ProgramLocation & "\pictures\".Replace("\", IO.Path.DirectorySeparatorChar) & tmptable.Rows(i).Item("Photo")), VbStrConv.Uppercase) = StrConv(tmptable.Rows(i).Item("Photo") & "", VbStrConv.Uppercase) Then
                    CType(Me.tlpPhotos.Controls("pbphoto" & (i - Me.vsbPhoto.Value).ToString), PictureBox).ImageLocation = Database.ProgramLocation & "\pictures\".Replace("\", IO.Path.DirectorySeparatorChar) & tmptable.Rows(i).Item("Photo")
                Else
                    CType(Me.tlpPhotos.Controls("pbphoto" & (i - Me.vsbPhoto.Value).ToString), PictureBox).ImageLocation = Database.ProgramLocation & "\pictures\blank.gif".Replace("\", IO.Path.DirectorySeparatorChar)
                End If
                Catch ex As NotSupportedException
                End Try
                CType(Me.tlpPhotos.Controls("lblName" & (i - Me.vsbPhoto.Value).ToString), Label).Text = CStr(tmptable.Rows(i).Item("Name"))
            End If
        Next i
    End Sub

    Private Sub dgvList_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvList.CellContentClick

    End Sub

    Private Sub tbClasses_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbClasses.SelectedIndexChanged
        ' Switching tabs reloads the current class's grid and photos.
        cmbClass_SelectedIndexChanged(sender, e)
    End Sub

    Private Sub dgvList_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles dgvList.RowsAdded
        ' One row gives "1 Student" and three rows give "3 Students".
        Me.lblCount.Text = CStr(Me.dgvList.Rows.Count) & " Student" & IIf(Me.dgvList.Rows.Count = 1, "", "s")
    End Sub


End Class
