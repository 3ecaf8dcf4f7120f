' Lets an administrator view and edit a single COLLECT settings record, together with the
' CurrentSchool record, and manage the related class and exclusion lists. Form_Load fills the
' lookup lists first. It then binds each listed control whose Tag is set: the Tag names the column
' to read, and the same column is written back by an UPDATE when the control's Validated event
' fires. Choosing a day refills the periods list, and each choice writes DayNumber or lessonNumber
' straight back to COLLECT. The classes grid and the exclusions grid both delete rows by an id
' held in one of their cells.
Partial Public Class frmAdminCOLLECT
    Inherits EvbeTo.SAForm



    Private Sub Command2_Click()

    End Sub



    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim s As String
        Dim i As Integer
        Dim css As String
        Dim dInit As DataTable = New DataTable
        Dim dRow As DataRow
        Dim dQuality As DataTable = New DataTable

        Database.FillListControl(cmbExclusionCategory, "Select value + ' : ' + description from COLLECTdata where type = 'ExclusionCategory' order by description;", dcSchool)
        Database.FillListControl(cmbExclusionReason, "Select value + ' : ' + description from COLLECTdata where type = 'ExclusionReason' order by description;", dcSchool)
        ' Setting SelectedIndex to 0 raises cmbExForm_SelectedIndexChanged, which fills the
        ' surname list and so cascades on to the forename list.
        Database.FillListControl(cmbExForm, "Select distinct registrationgroup, " & SQLVal("registrationgroup") & " from students where CURRENTSTUDENT=true order by " & SQLVal("registrationgroup") & ", registrationgroup", dcSchool)
        If cmbExForm.Items.Count > 0 Then
            cmbExForm.SelectedIndex = 0
        End If

        'setup the extended services checkboxes
        Database.FillListControl(clbExtended, "select * from extendedserviceslist order by id;", dcSchool, 2)
        'now pick up the current setting to set checkbox values
        dInit = Database.GetDatabaseTable("Select * from extendedserviceslist order by id;", dcSchool)
        ' Row i is matched to checkbox item i, so this relies on both queries returning
        ' extendedserviceslist in the same id order.
        For i = 0 To dInit.Rows.Count - 1
            clbExtended.SetItemChecked(i, dInit.Rows(i).Item("AtSchool"))
        Next

        'add genders.
        With cmbGenderMain.Items
            ' The gender lists must be filled before the combo binding loop below sets their Text
            ' from the stored value.
            .AddRange({"M", "F", "B"})
        End With

        With cmbGenderSixth.Items
            .AddRange({"M", "F", "B"})
        End With

        Database.FillListControl(cmbActivity, "Select value + ' : ' + description from COLLECTdata where type = 'Activity' order by description", dcSchool)
        Database.FillListControl(cmbPLASCSpec1, "Select  * from SpecialismList order by SpecialismListID", dcSchool, 1)
        Database.FillListControl(cmbPLASCSpec2, "Select  * from SpecialismList order by SpecialismListID", dcSchool, 1)


        ' Only the first CurrentSchool row is used, in the address loop further down.
        dInit = Database.GetDatabaseTable("Select * from COLLECT", dcSchool)
        dQuality = Database.GetDatabaseTable("Select * from CurrentSchool", dcSchool)
        If Not dInit Is Nothing Then
            ' Binding runs only when COLLECT holds exactly one row. With zero or several rows the
            ' controls stay empty and get no Validated handlers, so edits are not saved.
            If dInit.Rows.Count = 1 Then

                'set up on data.
                dRow = dInit.Rows(0)


                ' lday receives the daysid of each item by list index, and
                ' cmbDays_SelectedIndexChanged uses it to find the chosen day.
                Database.FillListControlwithID(cmbDays, "select daysid, [day] + ' ' + week as description,* from days order by dayid", dcSchool, 1, lday)
                If cmbDays.Items.Count > 0 Then
                    ' Daynumber stores a dayid, so it is turned into the "day week" text and
                    ' matched against the item texts. For example, a null or 0 Daynumber selects
                    ' the first day. Selecting any day raises cmbDays_SelectedIndexChanged, which
                    ' writes that day's dayid back to COLLECT.
                    If Not IsDBNull(dInit.Rows(0).Item("Daynumber")) AndAlso dInit.Rows(0).Item("Daynumber") > 0 Then ' there is a dayid in the extract.
                        css = Database.LookUpInfo("Select [day] + ' ' + week from days where dayid= " & dInit.Rows(0).Item("Daynumber"), 0, 0, dcSchool)
                        If cmbDays.Items.Contains(css) Then

                            cmbDays.SelectedItem = css
                        Else
                            cmbDays.SelectedIndex = 0
                        End If
                    Else
                        cmbDays.SelectedIndex = 0
                    End If
                End If


                ' The Tag holds the COLLECT column name. Appending "" turns a DBNull into an empty
                ' string. txtYearsFrom and txtYearsTo also appear in the numeric list below, so
                ' each validation sends both a String and an Integer update.
                For Each o As TextBox In {txtMessageName, txtExclusionDescription, txtPhase, txtSchoolType, txtYearsFrom, txtYearsTo, txtSchoolName}
                    If (o.Tag & "") > "" Then
                        o.Text = dRow.Item(o.Tag) & ""
                        AddHandler o.Validated, AddressOf UpdateText
                    End If
                Next

                ' These fields come from and save to CurrentSchool rather than COLLECT.
                For Each o As TextBox In {txtAddress1, txtAddress2, txtAddress3, txtTown, txtCounty, txtPostcode, txtGovernance, txtIntake, txtEmail, txtPhoneNo}
                    If (o.Tag & "") > "" Then
                        o.Text = dQuality.Rows(0).Item(o.Tag) & ""
                        AddHandler o.Validated, AddressOf UpdateCSText

                    End If
                Next

                For Each o As TextBox In {txtLA, txtEstab, txtMessageNo, txtYear, txtAppealsUpheld, txtAppealsHeard,
                                          txtAppealsLodged, txtAppealsRejected, txtAppealsWithdrawn,
                                          txtComputers, txtWhiteboards, txtTeachersICT, txtSessions,
                                          txtFSM, txtYearsFrom, txtYearsTo}

                    If (o.Tag & "") > "" Then
                        o.Text = dRow.Item(o.Tag) & ""
                        AddHandler o.Validated, AddressOf UpdateNumber

                    End If
                Next

                ' Text is set directly, so a stored value that is not among the combo's items
                ' still shows and is saved back as typed.
                For Each o As ComboBox In {cmbTerm, cmbPLASCSpec1, cmbPLASCSpec2, cmbGenderMain, cmbGenderSixth}

                    If (o.Tag & "") > "" Then
                        o.Text = dRow.Item(o.Tag) & ""
                        AddHandler o.Validated, AddressOf UpdateCombo

                    End If

                Next

                For Each o As DateTimePicker In {dtpAttFrom, dtpAttTo, dtpExFrom, dtpExTo, dtpFSMFrom,
                        dtpFSMTo, dtpLAFrom, dtpLATo, dtpLSFrom, dtpLSTo, dtpMessageDateTime, dtpRefDate, dtpAtt2From, dtpAtt2To}
                    If (o.Tag & "") > "" Then
                        ' A null date shows the current time. Nothing is written until the picker
                        ' is validated.
                        o.Value = IIf(IsDBNull(dRow.Item(o.Tag)), Now, dRow.Item(o.Tag))
                        AddHandler o.Validated, AddressOf UpdateDate

                    End If

                Next

                dRow = Nothing

                ' This picker always opens showing the current time, whatever is stored. The
                ' stored value only changes if the picker is validated.
                dtpMessageDateTime.Value = Now


            End If
        End If

        s = ""
        ' These counters are zeroed before the classes grid is reloaded.
        PupilsInClass = 0
        GuestPupilsInClass = 0
        TeachersinClass = 0
        FillClasses()


    End Sub

    ''' <summary>
    ''' Reloads the classes grid from COLLECTClasses. The first column is hidden, but
    ''' butClassDelete_Click still reads its cell 0 as the row key. classescount records the grid's
    ''' row count after each reload.
    ''' </summary>
    Private Sub FillClasses()
        Dim s As String

        s = "SELECT *  from COLLECTClasses  order by clsscode;"

        Database.FillTable(grdClasses, s, dcSchool)

        grdClasses.Columns(0).Visible = False

        classescount = grdClasses.Rows.Count
    End Sub

    Private Sub Form_Resize()
    End Sub


    Private Sub dgvExclusions_DblClick()

    End Sub

    Private Sub HScroll1_Change()

    End Sub

    Private Sub lstExtendedServices_Click()

    End Sub

    Private Sub optOrder_Click(ByVal Index As Integer)

    End Sub

    Private Sub Text5_GotFocus()

    End Sub

    Private Sub Text5_LostFocus()

    End Sub

    Private Sub Text6_GotFocus()

    End Sub

    Private Sub Text6_LostFocus()

    End Sub

    Private Sub txtExclusion_DblClick(ByVal Index As Integer)

    End Sub

    Private Sub txtPlasc_LostFocus(ByVal Index As Integer)

    End Sub

    ''' <summary>
    ''' The UPDATE has no WHERE clause, so it sets the Tag column on every COLLECT row. Form_Load
    ''' only attaches it when the table has one row.
    ''' </summary>
    Private Sub UpdateDate(sender As DateTimePicker, e As System.EventArgs)
        If IsDate(sender.Value) Then
            ExecuteQuery("Update COLLECT set " & sender.Tag & " = " & ToSqLTextOLE(sender.Value, "DAteTime"), dcSchool)
        End If
    End Sub

    Private Sub UpdateText(sender As TextBox, e As System.EventArgs)
        ExecuteQuery("Update COLLECT set " & sender.Tag & " = " & ToSqLTextOLE(sender.Text, "String"), dcSchool)
    End Sub

    ''' <summary>
    ''' Writes to every CurrentSchool row, matching Form_Load, which reads only the first row.
    ''' </summary>
    Private Sub UpdateCSText(sender As TextBox, e As System.EventArgs)
        ExecuteQuery("Update CurrentSchool set " & sender.Tag & " = " & ToSqLTextOLE(sender.Text, "String"), dcSchool)
    End Sub

    Private Sub UpdateNumber(sender As TextBox, e As System.EventArgs)
        ExecuteQuery("Update COLLECT set " & sender.Tag & " = " & ToSqLTextOLE(sender.Text, "Integer"), dcSchool)
    End Sub

    Private Sub UpdateCombo(sender As ComboBox, e As System.EventArgs)
        ExecuteQuery("Update COLLECT set " & sender.Tag & " = " & ToSqLTextOLE(sender.Text, "String"), dcSchool)
    End Sub


    Private Sub txtPlascDate_LostFocus(ByVal Index As Integer)

    End Sub

    Private Sub txtSchool_LostFocus(ByVal Index As Integer)

    End Sub

    Private Sub txtSchool_Validate(ByVal Index As Integer, ByVal Cancel As Boolean)

    End Sub

    Private Sub UpdateLearningAims(ByVal n As Integer)

    End Sub

    Private Sub DisplayLADetails()

    End Sub

    Private Sub chkClassLock_CheckedChanged(sender As Object, e As EventArgs) Handles chkClassLock.CheckedChanged
        ' When the lock box is ticked, class deletion is disabled.
        butClassDelete.Enabled = Not chkClassLock.Checked
    End Sub

    Private Sub butClassDelete_Click(sender As Object, e As EventArgs) Handles butClassDelete.Click
        Dim n As DataGridViewRow

        If grdClasses.SelectedRows.Count = 0 Then Exit Sub

        ' The prompt text follows the selection size. For example, three selected rows give "these
        ' 3 rows". The No button is the default.
        If MsgBox("Do you wish to remove " & IIf(grdClasses.SelectedRows.Count = 1, "this 1 class", "these " & grdClasses.SelectedRows.Count & " rows"), MsgBoxStyle.YesNo Or MsgBoxStyle.Critical Or MsgBoxStyle.DefaultButton2, "Class Deletion") = MsgBoxResult.Yes Then
            For Each n In grdClasses.SelectedRows
                ' Each row is deleted by the COLLECTClassesID held in the hidden cell 0.
                Database.ExecuteQuery("Delete from COLLECTClasses where COLLECTClassesID=" & n.Cells(0).Value, dcSchool)
            Next
        End If
        ' The grid is reloaded whichever answer was given.
        FillClasses()
    End Sub

    Private Sub butExRemove_Click(sender As Object, e As EventArgs) Handles butExRemove.Click
        Dim n As DataGridViewRow
        If dgvExclusions.SelectedRows.Count = 0 Then Exit Sub


        If MsgBox("Do you wish to remove " & IIf(dgvExclusions.SelectedRows.Count = 1, "this 1 exclusion", "these " & dgvExclusions.SelectedRows.Count & " exclusions"), MsgBoxStyle.YesNo Or MsgBoxStyle.Critical Or MsgBoxStyle.DefaultButton2, "Class Deletion") = MsgBoxResult.Yes Then
            For Each n In dgvExclusions.SelectedRows
                ' In this grid the ExclusionsID key is read from cell 1, not cell 0.
                Database.ExecuteQuery("Delete from Exclusions where ExclusionsID=" & n.Cells(1).Value, dcSchool)
            Next
        End If
        ' The exclusion list is rerun through chkShowAll_CheckedChanged, whether or not anything
        ' was deleted.
        chkShowAll_CheckedChanged(sender, e)
    End Sub

    Private Sub chkExclusionLock_CheckedChanged(sender As Object, e As EventArgs) Handles chkExclusionLock.CheckedChanged
        butExRemove.Enabled = Not chkExclusionLock.Checked
    End Sub

    ''' <summary>
    ''' Changing either end of the exclusion date range reruns the same list refresh.
    ''' </summary>
    Private Sub dtpExFrom_ValueChanged(sender As Object, e As EventArgs) Handles dtpExFrom.ValueChanged, dtpExTo.ValueChanged
        chkShowAll_CheckedChanged(sender, e)
    End Sub

    Private Sub cmbExForm_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbExForm.SelectedIndexChanged
        ' Surnames are limited to the selected registration group.
        Database.FillListControl(cmbExSurname, "Select distinct surname from students where registrationgroup =" & ToSqLTextOLE(cmbExForm.Text, "String") & " order by surname", dcSchool)
        If cmbExSurname.Items.Count > 0 Then
            cmbExSurname.SelectedIndex = 0
        End If
    End Sub

    Private Sub cmbExSurname_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbExSurname.SelectedIndexChanged
        ' studcode is kept per item in lexclusion, and the shown text adds middle names after a
        ' space only when they are not null. For example, forename "A" with middlenames "B" shows
        ' "A B", and with null it shows "A".
        Database.FillListControlwithStringID(cmbExForename, "Select studcode, forename + iif( middlenames is null , '' , ' ' + middlenames  ) from students where registrationgroup =" & ToSqLTextOLE(cmbExForm.Text, "String") & " and surname = " & ToSqLTextOLE(cmbExSurname.Text, "String") & " order by forename,middlenames", dcSchool, 1, lexclusion)
        If cmbExForename.Items.Count > 0 Then
            cmbExForename.SelectedIndex = 0
        End If
        If cmbExForename.Items.Count > 0 Then
            cmbExForename.SelectedIndex = 0
        End If
    End Sub

    Private Sub cmbDays_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbDays.SelectedIndexChanged
        Dim s As String
        ' The periods come from the lesson pattern of the selected day. llesson receives each
        ' lessonsid by list index for cmbPeriods_SelectedIndexChanged.
        Database.FillListControlwithID(cmbPeriods, "select lessonsid, description ,lessons.* from lessons inner join lessonpattern on lessons.patternid = lessonpattern.lessonpatternid where patternid= " & Database.LookUpInfo("Select lessonpatternid from days where daysid= " & lday(cmbDays.SelectedIndex), 0, 0, dcSchool) & " order by lesson", dcSchool, 1, llesson)
        ' The dayid is stored rather than the daysid, which matches the lookup Form_Load makes on
        ' Daynumber.
        ExecuteQuery("update COLLECT set DayNumber = " & LookUpInfo("Select dayid from days where daysid=" & lday(cmbDays.SelectedIndex), 0, 0, dcSchool), dcSchool)
        If cmbPeriods.Items.Count > 0 Then
            ' Finds the description of the stored lesson number within this day's pattern. If that
            ' lesson is not in the list, the first period is chosen. Selecting a period raises
            ' cmbPeriods_SelectedIndexChanged, so the stored lessonNumber becomes that period's
            ' lesson.
            s = LookUpInfo("select  description ,lessons.* from lessons inner join lessonpattern on lessons.patternid = lessonpattern.lessonpatternid where patternid= " & Database.LookUpInfo("Select lessonpatternid from days where daysid= " & lday(cmbDays.SelectedIndex), 0, 0, dcSchool) & " and lesson = " & LookUpInfo("Select lessonnumber from COLLECT", 0, 0, dcSchool) & " order by lesson", 0, 0, dcSchool) & ""
            If cmbPeriods.Items.Contains(s) Then
                cmbPeriods.SelectedItem = s
            Else
                cmbPeriods.SelectedIndex = 0
            End If

        End If


    End Sub


    ''' <summary>
    ''' The selected index maps through llesson to a lessonsid, whose lesson number is then written
    ''' to COLLECT.
    ''' </summary>
    Private Sub cmbPeriods_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbPeriods.SelectedIndexChanged
        'update the lesson
        Database.ExecuteQuery("update COLLECT set lessonNumber = " & LookUpInfo("Select lesson from lessons where lessonsid=" & llesson(cmbPeriods.SelectedIndex), 0, 0, dcSchool), dcSchool)
    End Sub
End Class
