' Writes a school data return as an ISO-8859-1 XML file, built from the form's fields, the class
' grid and the school database, when butCOLLECT is clicked. The user confirms a file name made
' from the LA, establishment and message number. The handler then writes a header, a school block
' and two pupil passes: current pupils from one joined query, then leavers from a second. For each
' pupil, further queries fetch free-meal periods, exclusions, learning aims and second summer
' half-term attendance. The term text (SPR, SUM or AUT) and the date pickers decide which blocks
' appear and which rows are read. Every tag is written as plain text in document order, so each
' opening line must keep its closing line in every branch.
Imports System.IO

Partial Public Class frmAdminCOLLECT
    Inherits SAForm
    ''' <summary>
    ''' Runs the whole export on the UI thread in one pass. Progress is shown only through
    ''' lblProgress and pbrCollect, which are refreshed by hand inside the loops.
    ''' </summary>
    Private Sub CreateCOLLECT(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butCOLLECT.Click

        Dim sSQL, sStudCode As String
        Dim dtGetTable As New DataTable
        Dim dtGetTable2 As New DataTable
        Dim iRow, iRows As Integer
        Dim MyStreamWriter As StreamWriter
        ' An upper bound of 6 gives seven slots, 0 to 6, which String.Concat joins in index order
        ' to make the suggested file name.
        Dim sourceLevels(6) As String

        sourceLevels.SetValue(txtLA.Text, 0)
        sourceLevels.SetValue(txtEstab.Text, 1)
        sourceLevels.SetValue("_ASC_", 2)
        sourceLevels.SetValue(txtLA.Text, 3)
        sourceLevels.SetValue("LL05_", 4)
        ' Val turns the message number text into a number, and the "000" format pads it to three
        ' digits. For example, "7" becomes "007", and text with no leading digits becomes "000".
        sourceLevels.SetValue(Format(Val(txtMessageNo.Text), "000"), 5)
        sourceLevels.SetValue(".XML", 6)

        ' With LA "123", establishment "4567" and message "7", the concatenation gives
        ' "1234567_ASC_123LL05_007.XML", offered as the default name in the save dialog.
        PlascCD.FileName = String.Concat(sourceLevels)
        PlascCD.DefaultExt = ".XML"
        PlascCD.Filter = "XML Return|*.XML"
        PlascCD.ShowDialog()
        Beep()

        ' A runtime error from here on leaves the handler at once and stops the export part way
        ' through the file; the file is still closed.

        If PlascCD.FileName = "" Then Exit Sub

        ' The False argument truncates any existing file at that path instead of appending. The
        ' ISO-8859-1 encoding matches the encoding named in the XML declaration that is written
        ' first.
        MyStreamWriter = New StreamWriter(PlascCD.FileName, False, System.Text.Encoding.GetEncoding("ISO-8859-1"))
        ' The writer is opened before Try, so the Finally block below only runs once a writer
        ' exists to close.
        Try

        lblProgress.Text = "Writing School Data"
        lblProgress.Refresh()

        dtGetTable = Database.GetDatabaseTable("select max([finishdate]) as lastdate, min([startdate]) as firstdate from terms group by COLLECTTerm" & _
                                  "  having COLLECTTerm = '" & Replace(cmbTerm.Text, "'", "''") & "' ", Database.dcSchool)

        ' Names (message, school, class and pupil) are XML-escaped; every other value below is
        ' written as it stands. The output stays well formed only while those values hold no <, > or &.
        MyStreamWriter.WriteLine("<?xml version='1.0' encoding='ISO-8859-1'?>")
        ' Message is the root element. It is closed only after both pupil passes, as the last line
        ' written inside Try.
        MyStreamWriter.WriteLine("<Message>")
        MyStreamWriter.WriteLine("<Name>" & System.Security.SecurityElement.Escape(txtMessageName.Text) & "</Name>")

        MyStreamWriter.WriteLine("<Header>")
        MyStreamWriter.WriteLine("<CollectionDetails>")
        MyStreamWriter.WriteLine("<Collection>SC</Collection>")
        ' The term text written here is the same value the later branches test against "SPR",
        ' "SUM" and "AUT", so the header always names the term whose rules shaped the body.
        MyStreamWriter.WriteLine("<Term>" & cmbTerm.Text & "</Term>")
        MyStreamWriter.WriteLine("<Year>" & txtYear.Text & "</Year>")
        ' ReferenceDate is dtpRefDate in yyyy-MM-dd form. The same picker sets the entry-date
        ' cutoff for current pupils, the age test for the learner number and the age cutoff for
        ' YSSA.
        MyStreamWriter.WriteLine("<ReferenceDate>" & Format(dtpRefDate.Value, "yyyy-MM-dd") & "</ReferenceDate>")
        MyStreamWriter.WriteLine("</CollectionDetails>")

        MyStreamWriter.WriteLine("<Source>")
        MyStreamWriter.WriteLine("<SourceLevel>S</SourceLevel>")
        MyStreamWriter.WriteLine("<LEA>" & txtLA.Text & "</LEA>")
        MyStreamWriter.WriteLine("<Estab>" & txtEstab.Text & "</Estab>")
        MyStreamWriter.WriteLine("<SoftwareCode>PrinoTix</SoftwareCode>")
        ' Release is the running application's product version, so it changes with each build
        ' without any edit here.
        MyStreamWriter.WriteLine("<Release>" & Application.ProductVersion & "</Release>")
        MyStreamWriter.WriteLine("<Xversion></Xversion>")
        MyStreamWriter.WriteLine("<SerialNo>" & txtMessageNo.Text & "</SerialNo>")
        ' In this format the T is not a format letter, so it is copied as a literal separator. For
        ' example, 18 January 2024 at 09:05 becomes 2024-01-18T09:05:00.
        MyStreamWriter.WriteLine("<DateTime>" & Format(dtpMessageDateTime.Value, "yyyy-MM-ddTHH:mm:ss") & "</DateTime>")
        MyStreamWriter.WriteLine("</Source>")

        ' The Content block is written only when at least one level box is ticked. Each ticked box
        ' adds its own level line, Pupil first and then School.
        If chkPupil.Checked = True Or chkSchool.Checked = True Then
            MyStreamWriter.WriteLine("<Content>")
            MyStreamWriter.WriteLine("<CBDSLevels>")
            If chkPupil.Checked = True Then
                MyStreamWriter.WriteLine("<CBDSLevel>Pupil</CBDSLevel>")
            End If

            If chkSchool.Checked = True Then
                MyStreamWriter.WriteLine("<CBDSLevel>School</CBDSLevel>")
            End If

            MyStreamWriter.WriteLine("</CBDSLevels>")
            MyStreamWriter.WriteLine("</Content>")
        End If
        MyStreamWriter.WriteLine("</Header>")
        MyStreamWriter.WriteLine("<School>")
        MyStreamWriter.WriteLine("<SchoolCharacteristics>")
        MyStreamWriter.WriteLine("<SchoolName>" & System.Security.SecurityElement.Escape(txtSchoolName.Text) & "</SchoolName>")
        MyStreamWriter.WriteLine("<Phase>" & txtPhase.Text & "</Phase>")
        MyStreamWriter.WriteLine("<SchoolType>" & txtSchoolType.Text & "</SchoolType>")
        MyStreamWriter.WriteLine("<HighestNCyear>" & txtYearsTo.Text & "</HighestNCyear>")
        MyStreamWriter.WriteLine("<LowestNCyear>" & txtYearsFrom.Text & "</LowestNCyear>")
        MyStreamWriter.WriteLine("<Intake>" & txtIntake.Text & "</Intake>")
        MyStreamWriter.WriteLine("<Governance>" & txtGovernance.Text & "</Governance>")
        MyStreamWriter.WriteLine("<Email>" & txtEmail.Text & "</Email>")
        MyStreamWriter.WriteLine("<PhoneNo>" & txtPhoneNo.Text & "</PhoneNo>")
        MyStreamWriter.WriteLine("</SchoolCharacteristics>")

        ' The location, appeals, reconciliation, classes and free-meals blocks belong to the
        ' spring term only. In the other terms, SchoolCharacteristics is the whole School element.
        If cmbTerm.Text = "SPR" Then

            MyStreamWriter.WriteLine("<SchoolLocation>")
            MyStreamWriter.WriteLine("<AddressInformation>")
            MyStreamWriter.WriteLine("<PostCode>" & txtPostcode.Text & "</PostCode>")
            MyStreamWriter.WriteLine("<LineAddressFormat>")
            MyStreamWriter.WriteLine("<AddressLine1>" & txtAddress1.Text & "</AddressLine1>")
            MyStreamWriter.WriteLine("<AddressLine2>" & txtAddress2.Text & "</AddressLine2>")
            MyStreamWriter.WriteLine("<AddressLine3>" & txtAddress3.Text & "</AddressLine3>")
            MyStreamWriter.WriteLine("<AddressLine4>" & txtTown.Text & "</AddressLine4>")
            MyStreamWriter.WriteLine("<AddressLine5>" & txtCounty.Text & "</AddressLine5>")
            MyStreamWriter.WriteLine("</LineAddressFormat>")
            MyStreamWriter.WriteLine("</AddressInformation>")
            MyStreamWriter.WriteLine("</SchoolLocation>")

            MyStreamWriter.WriteLine("<AdmissionsAppeals>")
            MyStreamWriter.WriteLine("<Lodged>" & txtAppealsLodged.Text & "</Lodged>")
            MyStreamWriter.WriteLine("<Withdrawn>" & txtAppealsWithdrawn.Text & "</Withdrawn>")
            MyStreamWriter.WriteLine("<Heard>" & txtAppealsHeard.Text & "</Heard>")
            MyStreamWriter.WriteLine("<Upheld>" & txtAppealsUpheld.Text & "</Upheld>")
            MyStreamWriter.WriteLine("<Rejected>" & txtAppealsRejected.Text & "</Rejected>")
            MyStreamWriter.WriteLine("</AdmissionsAppeals>")

            MyStreamWriter.WriteLine("<Reconciliation>")
            MyStreamWriter.WriteLine("<PupilReconciliation>")
            MyStreamWriter.WriteLine("<PartTimeNotIn>" & txtStudentPT.Text & "</PartTimeNotIn>")
            MyStreamWriter.WriteLine("<PrivateStudy>" & txtStudentPS.Text & "</PrivateStudy>")
            MyStreamWriter.WriteLine("<AtOtherSchool>" & txtStudentOtherSchool.Text & "</AtOtherSchool>")
            MyStreamWriter.WriteLine("<WorkExperience>" & TextBox31.Text & "</WorkExperience>")
            MyStreamWriter.WriteLine("<FEcollege>" & txtStudentFECollege.Text & "</FEcollege>")
            MyStreamWriter.WriteLine("</PupilReconciliation>")
            MyStreamWriter.WriteLine("</Reconciliation>")

            ' The Classes block appears only when the grid has at least one row. Each row is then
            ' read by cell position 1 to 6, so reordering the grid columns changes which element
            ' each value lands in.
            If grdClasses.Rows.Count > 0 Then
                MyStreamWriter.WriteLine("<Classes>")

                For iRow = 0 To grdClasses.Rows.Count - 1
                    MyStreamWriter.WriteLine("<Class>")
                    ' Adding "" to the cell value turns a Nothing or DBNull cell into an empty
                    ' string before Escape is called. The remaining cells are written as they
                    ' stand.
                    MyStreamWriter.WriteLine("<ClassName>" & System.Security.SecurityElement.Escape(grdClasses.Rows(iRow).Cells(1).Value & "") & "</ClassName>")
                    MyStreamWriter.WriteLine("<Teachers>" & grdClasses.Rows(iRow).Cells(2).Value & "</Teachers>")
                    MyStreamWriter.WriteLine("<NonTeachers>" & grdClasses.Rows(iRow).Cells(3).Value & "</NonTeachers>")
                    MyStreamWriter.WriteLine("<YearGroup>" & grdClasses.Rows(iRow).Cells(4).Value & "</YearGroup>")
                    MyStreamWriter.WriteLine("<HomePupils>" & grdClasses.Rows(iRow).Cells(5).Value & "</HomePupils>")
                    MyStreamWriter.WriteLine("<GuestPupils>" & grdClasses.Rows(iRow).Cells(6).Value & "</GuestPupils>")
                    MyStreamWriter.WriteLine("</Class>")
                Next iRow
                MyStreamWriter.WriteLine("</Classes>")
            End If

            MyStreamWriter.WriteLine("<Miscellaneous>")
            MyStreamWriter.WriteLine("<FreeMealsTaken>" & txtFSM.Text & "</FreeMealsTaken>")
            MyStreamWriter.WriteLine("</Miscellaneous>")
        End If


        MyStreamWriter.WriteLine("</School>")

        MyStreamWriter.WriteLine("<Pupils>")

        ' The main query keeps every current pupil whose entry date is on or before the reference
        ' date. EthnicCodes is joined by the extended code to supply MainCode, and q1 supplies
        ' attendance for the chosen year and term. Rows come back ordered by registration group,
        ' surname and forename.
        sSQL = " SELECT students.*,EthnicCodes.MainCode, EthnicCodes.Description, EthnicCodes.ExtendedCode, q1.SessionsPoss, q1.SessionsAuth, q1.SessionsUnauth " & _
        " FROM  (students LEFT JOIN EthnicCodes ON students.Ethnicity = EthnicCodes.ExtendedCode)"
        ' Inside q1, the WHERE on Attendances.Year and Term keeps only students that have an
        ' attendance row for that term. A pupil with no such row gets NULL session columns in the
        ' outer result.
        sSQL = sSQL & "" & _
        "Left Join (SELECT students.*, " & _
            " iif( Attendances.SessionsPossible Is Null , 0 , Attendances.SessionsPossible   ) AS SessionsPoss," & _
            " iif( Attendances.Sessionsauthorised Is Null , 0 , Attendances.sessionsauthorised   ) AS SessionsAuth," & _
            " iif( Attendances.Sessionsunauthorised Is Null , 0 , Attendances.Sessionsunauthorised   ) AS SessionsUnauth " & _
 " FROM  students LEFT JOIN Attendances ON students.STUDCODE = Attendances.STUDCODE" & _
 " Where (((Attendances.Year) = " & Val(txtYear.Text) & ") And ((Attendances.Term) = '" & Replace(cmbTerm.Text, "'", "''") & "')) ) AS q1 " & _
"ON students.STUDCODE = q1.STUDCODE" & _
 " WHERE (((students.currentstudent)=true)) and students.entrydate <=" & Database.ToSqLTextOLE(dtpRefDate.Value, "Date") & " order by students.registrationgroup,students.surname,students.forename"

        ' dtGetTable is reused for the pupil list. When the query returns no rows, the whole
        ' PupilsOnRoll element is left out, not written empty.
        dtGetTable = Database.GetDatabaseTable(sSQL, Database.dcSchool)
        If dtGetTable.Rows.Count > 0 Then
            ' The bar's maximum is the row count, and its value runs from 0 to count minus 1 as
            ' rows are written.
            pbrCollect.Maximum = dtGetTable.Rows.Count
            MyStreamWriter.WriteLine("<PupilsOnRoll>")

            For iRow = 0 To dtGetTable.Rows.Count - 1
                lblProgress.Text = "Writing Current Pupil Data " & iRow + 1 & " of " & dtGetTable.Rows.Count
                pbrCollect.Value = iRow
                lblProgress.Refresh()
                ' The pupil code is kept in sStudCode for the exclusions lookup further down. The
                ' other per-pupil queries read STUDCODE from the row again.
                sStudCode = dtGetTable.Rows(iRow).Item("STUDCODE")
                MyStreamWriter.WriteLine("<PupilOnRoll>")
                MyStreamWriter.WriteLine("<PupilIdentifiers>")
                MyStreamWriter.WriteLine("<UPN>" & dtGetTable.Rows(iRow).Item("UPN") & "</UPN>")

                ' The learner number is written only when the pupil is 14 or older on the
                ' reference date. For example, with a reference date of 2024-01-18, a pupil born
                ' 2010-03-05 reaches 14 on 2024-03-05, so the element is written empty.
                If DateAdd("yyyy", 14, dtGetTable.Rows(iRow).Item("dob")) <= dtpRefDate.Value Then
                    MyStreamWriter.WriteLine("<UniqueLearnerNumber>" & dtGetTable.Rows(iRow).Item("ULN") & "</UniqueLearnerNumber>")
                Else
                    MyStreamWriter.WriteLine("<UniqueLearnerNumber></UniqueLearnerNumber>")
                End If
                MyStreamWriter.WriteLine("<FormerUPN>" & dtGetTable.Rows(iRow).Item("FormerUPN") & "</FormerUPN>")
                ' The name fields add "" to turn DBNull into an empty string, then escape it, so a
                ' missing middle or former name gives an empty element.
                MyStreamWriter.WriteLine("<Surname>" & System.Security.SecurityElement.Escape(dtGetTable.Rows(iRow).Item("Surname") & "") & "</Surname>")
                MyStreamWriter.WriteLine("<Forename>" & System.Security.SecurityElement.Escape(dtGetTable.Rows(iRow).Item("Forename") & "") & "</Forename>")
                MyStreamWriter.WriteLine("<MiddleNames>" & System.Security.SecurityElement.Escape(dtGetTable.Rows(iRow).Item("MiddleNames") & "") & "</MiddleNames>")
                MyStreamWriter.WriteLine("<PreferredSurname>" & System.Security.SecurityElement.Escape(dtGetTable.Rows(iRow).Item("PreferredSurname") & "") & "</PreferredSurname>")
                MyStreamWriter.WriteLine("<FormerSurname>" & System.Security.SecurityElement.Escape(dtGetTable.Rows(iRow).Item("FormerSurname") & "") & "</FormerSurname>")
                MyStreamWriter.WriteLine("<Gender>" & dtGetTable.Rows(iRow).Item("Gender") & "</Gender>")
                MyStreamWriter.WriteLine("<DOB>" & Format(dtGetTable.Rows(iRow).Item("DOB"), "yyyy-MM-dd") & "</DOB>")
                MyStreamWriter.WriteLine("</PupilIdentifiers>")

                MyStreamWriter.WriteLine("<PupilCharacteristics>")
                If cmbTerm.Text = "SPR" Then
                    ' Ethnicity comes from the joined EthnicCodes.MainCode, upper-cased. When no
                    ' code matched the pupil's extended code, the left join gives NULL and the
                    ' element is written empty.
                    MyStreamWriter.WriteLine("<Ethnicity>" & UCase(dtGetTable.Rows(iRow).Item("MainCode") & "") & "</Ethnicity>")
                End If


                ' Free-meal periods are included if they started on or after dtpFSMFrom and are
                ' still open, or if they finished between dtpFSMFrom and dtpFSMTo inclusive. They
                ' are written newest start first, their dates as yyyy-MM-dd. An open period has a
                ' NULL FinishDate, which is written as an empty FSMendDate.
                dtGetTable2 = Database.GetDatabaseTable("Select * from FSM where studcode ='" & Replace(dtGetTable.Rows(iRow).Item("STUDCODE") & "", "'", "''") & "' and ((StartDate >=" & _
                   Database.ToSqLTextOLE(dtpFSMFrom.Value, "Date") & " and FinishDate is null) or (FinishDate <= " & Database.ToSqLTextOLE(dtpFSMTo.Value, "Date") & _
                   " and FinishDate >= " & Database.ToSqLTextOLE(dtpFSMFrom.Value, "Date") & ")) " & _
                   "ORDER BY StartDate DESC ", Database.dcSchool)

                ' The FSMeligibility wrapper appears only when the FSM query returned at least one
                ' period for this pupil.
                If dtGetTable2.Rows.Count > 0 Then
                    MyStreamWriter.WriteLine("<FSMeligibility>")
                    For iRows = 0 To dtGetTable2.Rows.Count - 1
                        MyStreamWriter.WriteLine("<FSMperiod>")
                        MyStreamWriter.WriteLine("<FSMstartDate>" & Format(dtGetTable2.Rows(iRows).Item("StartDate"), "yyyy-MM-dd") & "</FSMstartDate>")
                        MyStreamWriter.WriteLine("<FSMendDate>" & String.Format("{0:yyyy-MM-dd}", dtGetTable2.Rows(iRows).Item("FinishDate")) & "</FSMendDate>")
                        MyStreamWriter.WriteLine("<UKcountry>ENG</UKcountry>")
                        MyStreamWriter.WriteLine("</FSMperiod>")
                    Next iRows
                    MyStreamWriter.WriteLine("</FSMeligibility>")
                End If


                ' The ISO string built here is 1 September, twelve years before the reference
                ' date's year. With a reference date in 2024, the cutoff is 2012-09-01, so only
                ' pupils born before that date get a YSSA element.
                If dtGetTable.Rows(iRow).Item("dob") < DateValue(Val(dtpRefDate.Value.Year) - 12 & "-09-01") Then
                    MyStreamWriter.WriteLine("<YSSA>" & dtGetTable.Rows(iRow).Item("Connexions") & "</YSSA>")
                End If
                ' The first language is upper-cased, and an empty or NULL value gives an empty
                ' element.
                MyStreamWriter.WriteLine("<Language>" & UCase(dtGetTable.Rows(iRow).Item("FirstLanguage") & "") & "</Language>")
                If cmbTerm.Text = "SPR" Then
                    ' OrElse checks for DBNull before the string comparison runs. A NULL or empty
                    ' ServiceChild is written as U, and any other stored value is written as it
                    ' stands.
                    If IsDBNull(dtGetTable.Rows(iRow).Item("ServiceChild")) OrElse dtGetTable.Rows(iRow).Item("ServiceChild") = "" Then
                        MyStreamWriter.WriteLine("<ServiceChild>U</ServiceChild>")
                    Else
                        MyStreamWriter.WriteLine("<ServiceChild>" & dtGetTable.Rows(iRow).Item("ServiceChild") & "</ServiceChild>")
                    End If
                End If

                ' The LearnerSupport block is written in the spring and summer terms only, and
                ' only when at least one bursary flag is True. Each True flag then adds its own
                ' item, vulnerable group first and discretionary second.
                If (cmbTerm.Text = "SPR" Or cmbTerm.Text = "SUM") AndAlso
                   (dtGetTable.Rows(iRow).Item("VulnerableGroupBursary") = True Or dtGetTable.Rows(iRow).Item("DiscretionaryBursary") = True) Then
                    MyStreamWriter.WriteLine("<LearnerSupport>")
                    If dtGetTable.Rows(iRow).Item("VulnerableGroupBursary") = True Then
                        MyStreamWriter.WriteLine("<LearnerSupportItem>")
                        MyStreamWriter.WriteLine("<SupportCode>55</SupportCode>")
                        MyStreamWriter.WriteLine("</LearnerSupportItem>")
                    End If
                    If dtGetTable.Rows(iRow).Item("DiscretionaryBursary") = True Then
                        MyStreamWriter.WriteLine("<LearnerSupportItem>")
                        MyStreamWriter.WriteLine("<SupportCode>56</SupportCode>")
                        MyStreamWriter.WriteLine("</LearnerSupportItem>")
                    End If
                    MyStreamWriter.WriteLine("</LearnerSupport>")
                End If


                ' The TopUpFunding flag is turned into lowercase true or false text.
                MyStreamWriter.WriteLine("<TopUpFunding>" & IIf(dtGetTable.Rows(iRow).Item("TopUpFunding"), "true", "false") & "</TopUpFunding>")
                ' An empty or NULL AdoptedFromCare value defaults to N. Any other value is written
                ' as stored.
                MyStreamWriter.WriteLine("<AdoptedFromCare>" & IIf(dtGetTable.Rows(iRow).Item("AdoptedFromCare") & "" = "", "N", dtGetTable.Rows(iRow).Item("AdoptedFromCare")) & "</AdoptedFromCare>")

                ' The hours, employment and GCSE block is written only in the autumn term, and
                ' only for pupils whose NCyearActual is 12, 13 or 14.
                If cmbTerm.Text = "AUT" And ((dtGetTable.Rows(iRow).Item("NCyearActual") = 12 Or dtGetTable.Rows(iRow).Item("NCyearActual") = 13) Or (dtGetTable.Rows(iRow).Item("NCyearActual") = 14)) Then


                    MyStreamWriter.WriteLine("<QualHrs>" & dtGetTable.Rows(iRow).Item("QualHrs") & "</QualHrs>")
                    MyStreamWriter.WriteLine("<Non_qualHrs>" & dtGetTable.Rows(iRow).Item("Non_QualHrs") & "</Non_qualHrs>")
                    ' A NULL FTEmployed is written as false. Otherwise the flag is turned into
                    ' true or false.
                    If IsDBNull(dtGetTable.Rows(iRow).Item("FTEmployed")) = True Then
                        MyStreamWriter.WriteLine("<FTEmp>" & "" & "false</FTEmp>")
                    Else
                        MyStreamWriter.WriteLine("<FTEmp>" & IIf(dtGetTable.Rows(iRow).Item("FTEmployed"), "true", "false") & "</FTEmp>")
                    End If
                    MyStreamWriter.WriteLine("<MathsGCSEHighestPriorAttainment>" & dtGetTable.Rows(iRow).Item("MathsGCSEGrade") & "</MathsGCSEHighestPriorAttainment>")
                    MyStreamWriter.WriteLine("<MathsGCSEPriorAttainmentYearGroup>" & dtGetTable.Rows(iRow).Item("MathsGCSEGradeYear") & "</MathsGCSEPriorAttainmentYearGroup>")
                    MyStreamWriter.WriteLine("<EnglishGCSEHighestPriorAttainment>" & dtGetTable.Rows(iRow).Item("EnglishGCSEGrade") & "</EnglishGCSEHighestPriorAttainment>")
                    MyStreamWriter.WriteLine("<EnglishGCSEPriorAttainmentYearGroup>" & dtGetTable.Rows(iRow).Item("EnglishGCSEGradeYear") & "</EnglishGCSEPriorAttainmentYearGroup>")
                    ' A NULL exemption flag is written as N, and a set flag as Y or N. The English
                    ' flag below uses the same rule.
                    If IsDBNull(dtGetTable.Rows(iRow).Item("MathsGCSEExempt")) = True Then
                        MyStreamWriter.WriteLine("<MathsGCSEFundingExemption>N</MathsGCSEFundingExemption>")
                    Else
                        MyStreamWriter.WriteLine("<MathsGCSEFundingExemption>" & IIf(dtGetTable.Rows(iRow).Item("MathsGCSEExempt"), "Y", "N") & "</MathsGCSEFundingExemption>")
                    End If

                    If IsDBNull(dtGetTable.Rows(iRow).Item("EnglishGCSEExempt")) = True Then
                        MyStreamWriter.WriteLine("<EnglishGCSEFundingExemption>N</EnglishGCSEFundingExemption>")
                    Else
                        MyStreamWriter.WriteLine("<EnglishGCSEFundingExemption>" & IIf(dtGetTable.Rows(iRow).Item("EnglishGCSEExempt"), "Y", "N") & "</EnglishGCSEFundingExemption>")
                    End If

                End If


                MyStreamWriter.WriteLine("</PupilCharacteristics>")
                MyStreamWriter.WriteLine("<PupilStatus>")
                MyStreamWriter.WriteLine("<EnrolStatus>" & dtGetTable.Rows(iRow).Item("EnrolStatus") & "</EnrolStatus>")
                MyStreamWriter.WriteLine("<EntryDate>" & Format(dtGetTable.Rows(iRow).Item("EntryDate"), "yyyy-MM-dd") & "</EntryDate>")
                ' LCase turns a Boolean True or False into the lowercase true or false text.
                MyStreamWriter.WriteLine("<PartTime>" & LCase(dtGetTable.Rows(iRow).Item("PartTime")) & "</PartTime>")
                MyStreamWriter.WriteLine("<Boarder>" & dtGetTable.Rows(iRow).Item("Boarder") & "</Boarder>")
                ' Val reads the NC year as a number, so a missing or non-numeric value is written
                ' as 0.
                MyStreamWriter.WriteLine("<NCyearActual>" & Val(dtGetTable.Rows(iRow).Item("ncyearactual")) & "</NCyearActual>")
                MyStreamWriter.WriteLine("</PupilStatus>")

                MyStreamWriter.WriteLine("<SpecialEducationalNeeds>")
                ' Only the stages E, S and K are written as stored. A NULL stage, or any other
                ' value, gives SENprovision N, and OrElse stops the comparison from running on a
                ' NULL.
                If (IsDBNull(dtGetTable.Rows(iRow).Item("SENStage")) OrElse Not (dtGetTable.Rows(iRow).Item("SENStage") = "E" Or dtGetTable.Rows(iRow).Item("SENStage") = "S" Or dtGetTable.Rows(iRow).Item("SENStage") = "K")) Then
                    MyStreamWriter.WriteLine("<SENprovision>N</SENprovision>")
                Else
                    MyStreamWriter.WriteLine("<SENprovision>" & dtGetTable.Rows(iRow).Item("SENStage") & "</SENprovision>")
                    ' Inside this branch the stage is already E, S or K. The needs list and the
                    ' two fixed indicators are therefore written for those stages in the spring
                    ' term only.
                    If dtGetTable.Rows(iRow).Item("SENStage") <> "N" And cmbTerm.Text = "SPR" Then
                        MyStreamWriter.WriteLine("<SENneeds>")
                        ' Each provision code that sorts at or after "A" is written with its rank,
                        ' 1 or 2. An empty string sorts before "A", so a blank code adds no need.
                        If dtGetTable.Rows(iRow).Item("Provision1") >= "A" Then
                            MyStreamWriter.WriteLine("<SENneed>")
                            MyStreamWriter.WriteLine("<SENtypeRank>1</SENtypeRank>")
                            MyStreamWriter.WriteLine("<SENtype>" & dtGetTable.Rows(iRow).Item("Provision1") & "</SENtype>")
                            MyStreamWriter.WriteLine("</SENneed>")
                        End If
                        If dtGetTable.Rows(iRow).Item("Provision2") >= "A" Then
                            MyStreamWriter.WriteLine("<SENneed>")
                            MyStreamWriter.WriteLine("<SENtypeRank>2</SENtypeRank>")
                            MyStreamWriter.WriteLine("<SENtype>" & dtGetTable.Rows(iRow).Item("Provision2") & "</SENtype>")
                            MyStreamWriter.WriteLine("</SENneed>")
                        End If
                        MyStreamWriter.WriteLine("</SENneeds>")
                        MyStreamWriter.WriteLine("<SENunitIndicator>false</SENunitIndicator>")
                        MyStreamWriter.WriteLine("<ResourcedProvisionIndicator>false</ResourcedProvisionIndicator>")
                    End If
                End If
                MyStreamWriter.WriteLine("</SpecialEducationalNeeds>")

                ' Exclusions are chosen by start date, from dtpExFrom to dtpExTo with both ends
                ' included. Category, reason and sessions are upper-cased for current pupils.
                dtGetTable2 = Database.GetDatabaseTable("Select * from exclusions where studcode= '" & Replace(sStudCode, "'", "''") & "' and Startdate >= " & Database.ToSqLTextOLE(dtpExFrom.Value, "Date") & " and Startdate <= " & Database.ToSqLTextOLE(dtpExTo.Value, "Date"), Database.dcSchool)
                If dtGetTable2.Rows.Count > 0 Then
                    MyStreamWriter.WriteLine("<Exclusions>")

                    For iRows = 0 To dtGetTable2.Rows.Count - 1
                        MyStreamWriter.WriteLine("<TermlyExclusion>")
                        MyStreamWriter.WriteLine("<Category>" & UCase(dtGetTable2.Rows(iRows).Item("Category")) & "</Category>")
                        MyStreamWriter.WriteLine("<Reason>" & UCase(dtGetTable2.Rows(iRows).Item("Reason")) & "</Reason>")
                        MyStreamWriter.WriteLine("<StartDate>" & Format(dtGetTable2.Rows(iRows).Item("StartDate"), "yyyy-MM-dd") & "</StartDate>")
                        MyStreamWriter.WriteLine("<Sessions>" & UCase(dtGetTable2.Rows(iRows).Item("Sessions")) & "</Sessions>")
                        ' A true incare value writes InCare true, and any other value writes
                        ' false.
                        If dtGetTable2.Rows(iRows).Item("incare") Then
                            MyStreamWriter.WriteLine("<InCare>true</InCare>")
                        Else
                            MyStreamWriter.WriteLine("<InCare>false</InCare>")
                        End If
                        MyStreamWriter.WriteLine("<SENprovision>" & UCase(dtGetTable2.Rows(iRows).Item("SENprovision")) & "</SENprovision>")
                        MyStreamWriter.WriteLine("</TermlyExclusion>")
                    Next iRows
                    MyStreamWriter.WriteLine("</Exclusions>")
                End If

                MyStreamWriter.WriteLine("<HomeInformation>")
                MyStreamWriter.WriteLine("<Address>")
                MyStreamWriter.WriteLine("<PostCode>" & UCase(dtGetTable.Rows(iRow).Item("Postcode") & "") & "</PostCode>")
                MyStreamWriter.WriteLine("<LineAddressFormat>")
                If Trim(dtGetTable.Rows(iRow).Item("House") & "") = "" Or IsDBNull(dtGetTable.Rows(iRow).Item("House")) = True Then
                    MyStreamWriter.WriteLine("<AddressLine1>" & dtGetTable.Rows(iRow).Item("StreetNo") & "</AddressLine1>")
                    If Trim(dtGetTable.Rows(iRow).Item("Road") & "") = "" Or IsDBNull(dtGetTable.Rows(iRow).Item("Road")) = True Then
                        MyStreamWriter.WriteLine("<AddressLine2>" & dtGetTable.Rows(iRow).Item("Town") & "</AddressLine2>")
                    Else
                        MyStreamWriter.WriteLine("<AddressLine2>" & dtGetTable.Rows(iRow).Item("Road") & "</AddressLine2>")
                    End If
                Else
                    MyStreamWriter.WriteLine("<AddressLine1>" & dtGetTable.Rows(iRow).Item("House") & "</AddressLine1>")
                    If Trim(dtGetTable.Rows(iRow).Item("StreetNo") & "") = "" Or IsDBNull(dtGetTable.Rows(iRow).Item("StreetNo")) = True Then
                        If Trim(dtGetTable.Rows(iRow).Item("Road") & "") = "" Or IsDBNull(dtGetTable.Rows(iRow).Item("Road")) = True Then
                            MyStreamWriter.WriteLine("<AddressLine2>" & dtGetTable.Rows(iRow).Item("Town") & "</AddressLine2>")
                        Else
                            MyStreamWriter.WriteLine("<AddressLine2>" & dtGetTable.Rows(iRow).Item("Road") & "</AddressLine2>")
                        End If
                    Else
                        MyStreamWriter.WriteLine("<AddressLine2>" & dtGetTable.Rows(iRow).Item("StreetNo") & "</AddressLine2>")
                    End If
                End If
                MyStreamWriter.WriteLine("</LineAddressFormat>")
                MyStreamWriter.WriteLine("</Address>")
                MyStreamWriter.WriteLine("</HomeInformation>")


                ' The Or makes the date test alone enough in every term. Attendance is therefore
                ' written when the pupil was born on or after 1 September of the current calendar
                ' year minus 17 and the term row has more than zero possible sessions. In 2024 the
                ' cutoff is 1/9/2007. A pupil with no term row has a NULL SessionsPoss, which Val
                ' reads as 0, so that pupil gets no Attendance element.
                If ((dtGetTable.Rows(iRow).Item("DOB") >= DateValue("1/9/" & Year(Now) - 17)) And cmbTerm.Text = "AUT" _
                          Or dtGetTable.Rows(iRow).Item("DOB") >= DateValue("1/9/" & Year(Now) - 17)) And _
                          Val(dtGetTable.Rows(iRow).Item("SessionsPoss") & "") > 0 Then
                    MyStreamWriter.WriteLine("<Attendance>")
                    MyStreamWriter.WriteLine("<TermlyAttendance>")
                    MyStreamWriter.WriteLine("<SessionsPossible>" & dtGetTable.Rows(iRow).Item("SessionsPoss") & "</SessionsPossible>")
                    MyStreamWriter.WriteLine("<SessionsAuthorised>" & dtGetTable.Rows(iRow).Item("SessionsAuth") & "</SessionsAuthorised>")
                    MyStreamWriter.WriteLine("<SessionsUnauthorised>" & dtGetTable.Rows(iRow).Item("SessionsUnauth") & "</SessionsUnauthorised>")
                    MyStreamWriter.WriteLine("</TermlyAttendance>")

                    If cmbTerm.Text = "AUT" Then
                        ' In the autumn term, the second summer half-term row for txtYear is
                        ' looked up. Only its first row is read, and when there is no row, three
                        ' zero counts are written in its place.
                        dtGetTable2 = Database.GetDatabaseTable("Select * from Attendances where studcode ='" & Replace(dtGetTable.Rows(iRow).Item("STUDCODE") & "", "'", "''") & "' AND Year =" & Val(txtYear.Text) & " and Term='SUM2';", Database.dcSchool)
                        MyStreamWriter.WriteLine("<SummerHalfTerm2Attendance>")


                        If dtGetTable2.Rows.Count > 0 Then

                            MyStreamWriter.WriteLine("<SessionsPossible>" & Val(dtGetTable2.Rows(0).Item("SessionsPossible")) & "</SessionsPossible>")
                            MyStreamWriter.WriteLine("<SessionsAuthorised>" & Val(dtGetTable2.Rows(0).Item("SessionsAuthorised")) & "</SessionsAuthorised>")
                            MyStreamWriter.WriteLine("<SessionsUnauthorised>" & Val(dtGetTable2.Rows(0).Item("SessionsUnauthorised")) & "</SessionsUnauthorised>")
                        Else
                            MyStreamWriter.WriteLine("<SessionsPossible>0</SessionsPossible>")
                            MyStreamWriter.WriteLine("<SessionsAuthorised>0</SessionsAuthorised>")
                            MyStreamWriter.WriteLine("<SessionsUnauthorised>0</SessionsUnauthorised>")
                        End If

                        MyStreamWriter.WriteLine("</SummerHalfTerm2Attendance>")
                    End If

                    MyStreamWriter.WriteLine("</Attendance>")
                End If

                ' Learning aims are checked in the autumn term for registration groups of 12 or
                ' more, or for pupils born on or before 31 August of txtYear minus 17. With
                ' txtYear 2024, that cutoff is 2007-8-31.
                If cmbTerm.Text = "AUT" And _
                     (Val(dtGetTable.Rows(iRow).Item("RegistrationGroup")) >= 12 Or dtGetTable.Rows(iRow).Item("dob") <= DateValue(Val(txtYear.Text) - 17 & "-8-31")) Then

                    ' An aim is included if it started within the dtpLAFrom to dtpLATo range, or
                    ' actually ended within it, or has status '1' whatever its dates.
                    dtGetTable2 = Database.GetDatabaseTable("Select * from LearningAims where studcode ='" & Replace(dtGetTable.Rows(iRow).Item("STUDCODE") & "", "'", "''") & "' AND ((DateStarted >= " & Database.ToSqLTextOLE(dtpLAFrom.Value, "Date") & " and datestarted<=" &
                                                            Database.ToSqLTextOLE(dtpLATo.Value, "Date") & ") OR (EndActualDate >= " & Database.ToSqLTextOLE(dtpLAFrom.Value, "Date") & " and EndActualDate<=" &
                                                            Database.ToSqLTextOLE(dtpLATo.Value, "Date") & ") OR (STATUS = '1'));", Database.dcSchool)
                    If dtGetTable2.Rows.Count > 0 Then

                        MyStreamWriter.WriteLine("<LearningAims>")
                        For iRows = 0 To dtGetTable2.Rows.Count - 1
                            MyStreamWriter.WriteLine("<LearningAim>")
                            MyStreamWriter.WriteLine("<QAN>" & dtGetTable2.Rows(iRows).Item("learningAims") & "</QAN>")
                            MyStreamWriter.WriteLine("<DiscCode>" & dtGetTable2.Rows(iRows).Item("DiscountCode") & "</DiscCode>")
                            MyStreamWriter.WriteLine("<LearningStartDate>" & Format(dtGetTable2.Rows(iRows).Item("DateStarted"), "yyyy-MM-dd") & "</LearningStartDate>")
                            MyStreamWriter.WriteLine("<LearningPlannedEndDate>" & Format(dtGetTable2.Rows(iRows).Item("EndPlannedDate"), "yyyy-MM-dd") & "</LearningPlannedEndDate>")
                            ' A NULL actual end date gives an empty element. Otherwise the date is
                            ' written as yyyy-MM-dd.
                            If IsDBNull(dtGetTable2.Rows(iRows).Item("EndActualDate")) Then
                                MyStreamWriter.WriteLine("<LearningActualEndDate></LearningActualEndDate>")
                            Else
                                MyStreamWriter.WriteLine("<LearningActualEndDate>" & Format(dtGetTable2.Rows(iRows).Item("EndActualDate"), "yyyy-MM-dd") & "</LearningActualEndDate>")
                            End If

                            MyStreamWriter.WriteLine("<LearningAimStatus>" & dtGetTable2.Rows(iRows).Item("Status") & "</LearningAimStatus>")
                            MyStreamWriter.WriteLine("<CoreAim>" & IIf(dtGetTable2.Rows(iRows).Item("CoreAim"), "true", "false") & "</CoreAim>")
                            MyStreamWriter.WriteLine("<PartnerUKPRN>" & dtGetTable2.Rows(iRows).Item("PartnerUKPRN") & "</PartnerUKPRN>")
                            ' The withdrawal reason is written only when the aim's status is 3.
                            ' For every other status the element is empty.
                            MyStreamWriter.WriteLine("<LearningAimWithdrawalReason>" & IIf(dtGetTable2.Rows(iRows).Item("Status") = 3, dtGetTable2.Rows(iRows).Item("LearningAimWithdrawalReason"), "") & "</LearningAimWithdrawalReason>")
                            MyStreamWriter.WriteLine("</LearningAim>")
                        Next iRows
                        MyStreamWriter.WriteLine("</LearningAims>")
                    End If
                End If

                MyStreamWriter.WriteLine("</PupilOnRoll>")
            Next iRow
            MyStreamWriter.WriteLine("</PupilsOnRoll>")
        End If

        ' Spring leavers are pupils no longer current whose leaving date falls from 1 September of
        ' the year before txtYear to 31 August of txtYear, both ends inclusive. Only this term's
        ' attendance row is joined, so leavers with no such row (or rows of other terms only) are
        ' kept. The date strings are built in day/month/year order.
        If cmbTerm.Text = "SPR" Then

            sSQL = "SELECT  students.*,q1.* FROM students LEFT JOIN (SELECT Attendances.* From Attendances WHERE TERM = '" & Replace(cmbTerm.Text, "'", "''") & "' and " & _
            "[Year] = " & Val(txtYear.Text) & ") as q1 ON students.STUDCODE = q1.STUDCODE where currentstudent = false and leavingdate >= " & Database.ToSqLTextOLE("1/9/" & Val(txtYear.Text) - 1, "Date") & " " & _
 " and leavingdate <= " & Database.ToSqLTextOLE("31/8/" & Val(txtYear.Text), "Date") & " order by registrationgroup,surname,forename,middlenames"
        Else
            ' In the other terms, leavers are pupils whose leaving date is on or after dtpLAFrom
            ' and before dtpLATo, the end being excluded. They must also have a possible-sessions
            ' value for this term, or pass the registration-group test that Database.SQLVal
            ' builds, at 12 or more.
            sSQL = "SELECT students.*,q1.* FROM students left join (SELECT Attendances.* From Attendances WHERE (((Attendances.Year)= " & Val(txtYear.Text) & ") AND ((Attendances.Term)='" & Replace(cmbTerm.Text, "'", "''") & "'))) as q1 on students.studcode=q1.studcode" & _
                " Where (((students.currentstudent) = false) And ((students.LeavingDate) >= " & Database.ToSqLTextOLE(dtpLAFrom.Value, "Date") & " AND (students.LeavingDate) < " &
                  Database.ToSqLTextOLE(dtpLATo.Value, "Date") & ")) and (q1.sessionspossible is not null or " & Database.SQLVal("registrationgroup", 0) & " >=12) " & _
                " ORDER BY students.RegistrationGroup, students.Surname, students.Forename, students.MiddleNames"
        End If

        dtGetTable = Database.GetDatabaseTable(sSQL, Database.dcSchool)
        ' The progress bar is set back to zero before its maximum is reset for the leavers pass.
        pbrCollect.Value = 0
        If dtGetTable.Rows.Count > 0 Then
            pbrCollect.Maximum = dtGetTable.Rows.Count
            MyStreamWriter.WriteLine("<PupilsNoLongerOnRoll>")
            For iRow = 0 To dtGetTable.Rows.Count - 1
                lblProgress.Text = "Writing Non-Current Pupil Data " & iRow + 1 & " of " & dtGetTable.Rows.Count
                pbrCollect.Value = iRow
                lblProgress.Refresh()
                ' The learning-aim lookup here decides only whether the leaver is written at all.
                ' The same query is run again later for the address and aims blocks.
                dtGetTable2 = Database.GetDatabaseTable("Select * from LearningAims where studcode ='" & Replace(dtGetTable.Rows(iRow).Item("studcode") & "", "'", "''") & "' AND ((DateStarted >= " & Database.ToSqLTextOLE(dtpLAFrom.Value, "Date") & " and datestarted<=" &
                                                            Database.ToSqLTextOLE(dtpLATo.Value, "Date") & ") OR (EndActualDate >= " & Database.ToSqLTextOLE(dtpLAFrom.Value, "Date") & " and EndActualDate<=" &
                                                            Database.ToSqLTextOLE(dtpLATo.Value, "Date") & ") OR (STATUS = '1'))", Database.dcSchool)

                ' A leaver is written if they have at least one matching learning aim, or their
                ' registration group is 11 or below. Val reads a non-numeric group as 0, so such a
                ' leaver is always written.
                If dtGetTable2.Rows.Count > 0 Or Val(dtGetTable.Rows(iRow).Item("Registrationgroup")) <= 11 Then
                    MyStreamWriter.WriteLine("<PupilNoLongerOnRoll>")
                    MyStreamWriter.WriteLine("<PupilIdentifiers>")
                    MyStreamWriter.WriteLine("<UPN>" & dtGetTable.Rows(iRow).Item("UPN") & "</UPN>")
                    ' Unlike the on-roll pass, the learner number is written for every leaver,
                    ' with no age test.
                    MyStreamWriter.WriteLine("<UniqueLearnerNumber>" & dtGetTable.Rows(iRow).Item("ULN") & "</UniqueLearnerNumber>")
                    MyStreamWriter.WriteLine("<FormerUPN>" & dtGetTable.Rows(iRow).Item("FormerUPN") & "</FormerUPN>")
                    MyStreamWriter.WriteLine("<Surname>" & System.Security.SecurityElement.Escape(dtGetTable.Rows(iRow).Item("Surname") & "") & "</Surname>")
                    MyStreamWriter.WriteLine("<Forename>" & System.Security.SecurityElement.Escape(dtGetTable.Rows(iRow).Item("Forename") & "") & "</Forename>")
                    MyStreamWriter.WriteLine("<MiddleNames>" & System.Security.SecurityElement.Escape(dtGetTable.Rows(iRow).Item("MiddleNames") & "") & "</MiddleNames>")
                    MyStreamWriter.WriteLine("<FormerSurname>" & System.Security.SecurityElement.Escape(dtGetTable.Rows(iRow).Item("FormerSurname") & "") & "</FormerSurname>")
                    MyStreamWriter.WriteLine("<Gender>" & dtGetTable.Rows(iRow).Item("Gender") & "</Gender>")
                    MyStreamWriter.WriteLine("<DOB>" & Format(dtGetTable.Rows(iRow).Item("DOB"), "yyyy-MM-dd") & "</DOB>")
                    MyStreamWriter.WriteLine("</PupilIdentifiers>")

                    MyStreamWriter.WriteLine("<PupilCharacteristics>")

                    If cmbTerm.Text = "SPR" Then
                        ' For leavers, ethnicity is the stored students value, not upper-cased and
                        ' not looked up through EthnicCodes. The first language below is also
                        ' written as stored.
                        MyStreamWriter.WriteLine("<Ethnicity>" & dtGetTable.Rows(iRow).Item("Ethnicity") & "</Ethnicity>")
                    End If
                    MyStreamWriter.WriteLine("<Language>" & dtGetTable.Rows(iRow).Item("FirstLanguage") & "</Language>")

                    If (cmbTerm.Text = "SPR" Or cmbTerm.Text = "SUM") AndAlso
                       (dtGetTable.Rows(iRow).Item("VulnerableGroupBursary") = True Or dtGetTable.Rows(iRow).Item("DiscretionaryBursary") = True) Then
                        MyStreamWriter.WriteLine("<LearnerSupport>")
                        If dtGetTable.Rows(iRow).Item("VulnerableGroupBursary") = True Then
                            MyStreamWriter.WriteLine("<LearnerSupportItem>")
                            MyStreamWriter.WriteLine("<SupportCode>55</SupportCode>")
                            MyStreamWriter.WriteLine("</LearnerSupportItem>")
                        End If

                        If dtGetTable.Rows(iRow).Item("DiscretionaryBursary") = True Then
                            MyStreamWriter.WriteLine("<LearnerSupportItem>")
                            MyStreamWriter.WriteLine("<SupportCode>56</SupportCode>")
                            MyStreamWriter.WriteLine("</LearnerSupportItem>")
                        End If
                        MyStreamWriter.WriteLine("</LearnerSupport>")
                    End If

                    ' The same autumn block as for current pupils, for NC years 12 to 14, but
                    ' without the FTEmp element.
                    If cmbTerm.Text = "AUT" And ((dtGetTable.Rows(iRow).Item("NCyearActual") = 12 Or dtGetTable.Rows(iRow).Item("NCyearActual") = 13) Or dtGetTable.Rows(iRow).Item("NCyearActual") = 14) Then
                        MyStreamWriter.WriteLine("<QualHrs>" & dtGetTable.Rows(iRow).Item("QualHrs") & "</QualHrs>")
                        MyStreamWriter.WriteLine("<Non_qualHrs>" & dtGetTable.Rows(iRow).Item("Non_QualHrs") & "</Non_qualHrs>")
                        MyStreamWriter.WriteLine("<MathsGCSEHighestPriorAttainment>" & dtGetTable.Rows(iRow).Item("MathsGCSEGrade") & "</MathsGCSEHighestPriorAttainment>")
                        MyStreamWriter.WriteLine("<MathsGCSEPriorAttainmentYearGroup>" & dtGetTable.Rows(iRow).Item("MathsGCSEGradeYear") & "</MathsGCSEPriorAttainmentYearGroup>")
                        MyStreamWriter.WriteLine("<EnglishGCSEHighestPriorAttainment>" & dtGetTable.Rows(iRow).Item("EnglishGCSEGrade") & "</EnglishGCSEHighestPriorAttainment>")
                        MyStreamWriter.WriteLine("<EnglishGCSEPriorAttainmentYearGroup>" & dtGetTable.Rows(iRow).Item("EnglishGCSEGradeYear") & "</EnglishGCSEPriorAttainmentYearGroup>")
                        If IsDBNull(dtGetTable.Rows(iRow).Item("MathsGCSEExempt")) = True Then
                            MyStreamWriter.WriteLine("<MathsGCSEFundingExemption>N</MathsGCSEFundingExemption>")
                        Else
                            MyStreamWriter.WriteLine("<MathsGCSEFundingExemption>" & IIf(dtGetTable.Rows(iRow).Item("MathsGCSEExempt"), "Y", "N") & "</MathsGCSEFundingExemption>")
                        End If

                        If IsDBNull(dtGetTable.Rows(iRow).Item("EnglishGCSEExempt")) = True Then
                            MyStreamWriter.WriteLine("<EnglishGCSEFundingExemption>N</EnglishGCSEFundingExemption>")
                        Else
                            MyStreamWriter.WriteLine("<EnglishGCSEFundingExemption>" & IIf(dtGetTable.Rows(iRow).Item("EnglishGCSEExempt"), "Y", "N") & "</EnglishGCSEFundingExemption>")
                        End If
                    End If
                    MyStreamWriter.WriteLine("</PupilCharacteristics>")


                    MyStreamWriter.WriteLine("<PupilStatus>")
                    MyStreamWriter.WriteLine("<EntryDate>" & Format(dtGetTable.Rows(iRow).Item("EntryDate"), "yyyy-MM-dd") & "</EntryDate>")
                    ' LeavingDate is written as yyyy-MM-dd. It lies within the date range that the
                    ' leaver query used.
                    MyStreamWriter.WriteLine("<LeavingDate>" & Format(dtGetTable.Rows(iRow).Item("LeavingDate"), "yyyy-MM-dd") & "</LeavingDate>")
                    MyStreamWriter.WriteLine("<PartTime>" & LCase(dtGetTable.Rows(iRow).Item("PartTime")) & "</PartTime>")
                    MyStreamWriter.WriteLine("<Boarder>" & dtGetTable.Rows(iRow).Item("Boarder") & "</Boarder>")
                    ' The leaving year is written as one below the stored NC year. For example, a
                    ' stored 11 gives NCyearLeaving 10.
                    MyStreamWriter.WriteLine("<NCyearLeaving>" & dtGetTable.Rows(iRow).Item("ncyearactual") - 1 & "</NCyearLeaving>")
                    MyStreamWriter.WriteLine("</PupilStatus>")

                    ' The exclusion range is the same as for current pupils, but for leavers
                    ' category, reason, sessions and SEN provision are written without
                    ' upper-casing.
                    dtGetTable2 = Database.GetDatabaseTable("Select * from exclusions where studcode ='" & Replace(dtGetTable.Rows(iRow).Item("studcode") & "", "'", "''") & "' and startdate  >= " & Database.ToSqLTextOLE(dtpExFrom.Value, "Date") & "  and startdate <= " & Database.ToSqLTextOLE(dtpExTo.Value, "Date") & " ", Database.dcSchool)
                    If dtGetTable2.Rows.Count > 0 Then
                        MyStreamWriter.WriteLine("<Exclusions>")

                        For iRows = 0 To dtGetTable2.Rows.Count - 1
                            MyStreamWriter.WriteLine("<TermlyExclusion>")
                            MyStreamWriter.WriteLine("<Category>" & dtGetTable2.Rows(iRows).Item("Category") & "</Category>")
                            MyStreamWriter.WriteLine("<Reason>" & dtGetTable2.Rows(iRows).Item("reason") & "</Reason>")
                            MyStreamWriter.WriteLine("<StartDate>" & Format(dtGetTable2.Rows(iRows).Item("startdate"), "yyyy-MM-dd") & "</StartDate>")
                            MyStreamWriter.WriteLine("<Sessions>" & dtGetTable2.Rows(iRows).Item("sessions") & "</Sessions>")
                            If dtGetTable2.Rows(iRows).Item("incare") Then
                                MyStreamWriter.WriteLine("<InCare>true</InCare>")
                            Else
                                MyStreamWriter.WriteLine("<InCare>false</InCare>")
                            End If
                            MyStreamWriter.WriteLine("<SENprovision>" & dtGetTable2.Rows(iRows).Item("SENprovision") & "</SENprovision>")
                            MyStreamWriter.WriteLine("</TermlyExclusion>")
                        Next iRows
                        MyStreamWriter.WriteLine("</Exclusions>")
                    End If

                    dtGetTable2 = Database.GetDatabaseTable("Select * from LearningAims where studcode ='" & Replace(dtGetTable.Rows(iRow).Item("studcode") & "", "'", "''") & "' AND ((DateStarted >= " & Database.ToSqLTextOLE(dtpLAFrom.Value, "Date") & " and datestarted<=" &
                                                            Database.ToSqLTextOLE(dtpLATo.Value, "Date") & ") OR (EndActualDate >= " & Database.ToSqLTextOLE(dtpLAFrom.Value, "Date") & " and EndActualDate<=" &
                                                            Database.ToSqLTextOLE(dtpLATo.Value, "Date") & ") OR (STATUS = '1'))", Database.dcSchool)


                    ' A leaver gets a HomeInformation element, holding only the postcode, only
                    ' when this learning-aim query found at least one aim.
                    If dtGetTable2.Rows.Count > 0 Then
                        MyStreamWriter.WriteLine("<HomeInformation>")
                        MyStreamWriter.WriteLine("<Address>")
                        MyStreamWriter.WriteLine("<PostCode>" & UCase(dtGetTable.Rows(iRow).Item("Postcode") & "") & "</PostCode>")
                        MyStreamWriter.WriteLine("</Address>")
                        MyStreamWriter.WriteLine("</HomeInformation>")
                    End If

                    ' As for current pupils, the date test alone is enough. Unlike that pass,
                    ' there is no test that sessions are above zero, so any leaver born on or
                    ' after the cutoff gets an Attendance element.
                    If ((dtGetTable.Rows(iRow).Item("DOB") >= DateValue("1/9/" & Year(Now) - 17)) And cmbTerm.Text = "AUT" _
                                  Or dtGetTable.Rows(iRow).Item("DOB") >= DateValue("1/9/" & Year(Now) - 17)) Then

                        MyStreamWriter.WriteLine("<Attendance>")
                        MyStreamWriter.WriteLine("<TermlyAttendance>")
                        ' A leaver with no attendance row for the term has NULL joined columns,
                        ' which are written as three zero counts.
                        If IsDBNull(dtGetTable.Rows(iRow).Item("SessionsPossible")) Then
                            MyStreamWriter.WriteLine("<SessionsPossible>0</SessionsPossible>")
                            MyStreamWriter.WriteLine("<SessionsAuthorised>0</SessionsAuthorised>")
                            MyStreamWriter.WriteLine("<SessionsUnauthorised>0</SessionsUnauthorised>")
                        Else
                            MyStreamWriter.WriteLine("<SessionsPossible>" & dtGetTable.Rows(iRow).Item("SessionsPossible") & "</SessionsPossible>")
                            MyStreamWriter.WriteLine("<SessionsAuthorised>" & dtGetTable.Rows(iRow).Item("SessionsAuthorised") & "</SessionsAuthorised>")
                            MyStreamWriter.WriteLine("<SessionsUnauthorised>" & dtGetTable.Rows(iRow).Item("SessionsUnauthorised") & "</SessionsUnauthorised>")
                        End If
                        MyStreamWriter.WriteLine("</TermlyAttendance>")

                        If cmbTerm.Text = "AUT" Then
                            dtGetTable2 = Database.GetDatabaseTable("Select * from Attendances where studcode ='" & Replace(dtGetTable.Rows(iRow).Item("Studcode") & "", "'", "''") & "' AND Year =" & Val(txtYear.Text) & " and Term='SUM2';", Database.dcSchool)

                            MyStreamWriter.WriteLine("<SummerHalfTerm2Attendance>")


                            If dtGetTable2.Rows.Count > 0 Then

                                MyStreamWriter.WriteLine("<SessionsPossible>" & Val(dtGetTable2.Rows(0).Item("SessionsPossible")) & "</SessionsPossible>")
                                MyStreamWriter.WriteLine("<SessionsAuthorised>" & Val(dtGetTable2.Rows(0).Item("SessionsAuthorised")) & "</SessionsAuthorised>")
                                MyStreamWriter.WriteLine("<SessionsUnauthorised>" & Val(dtGetTable2.Rows(0).Item("SessionsUnauthorised")) & "</SessionsUnauthorised>")
                            Else
                                MyStreamWriter.WriteLine("<SessionsPossible>0</SessionsPossible>")
                                MyStreamWriter.WriteLine("<SessionsAuthorised>0</SessionsAuthorised>")
                                MyStreamWriter.WriteLine("<SessionsUnauthorised>0</SessionsUnauthorised>")
                            End If

                            MyStreamWriter.WriteLine("</SummerHalfTerm2Attendance>")
                        End If

                        MyStreamWriter.WriteLine("</Attendance>")
                    End If

                    ' Leavers' aims are checked in the autumn term for registration groups of 12
                    ' or more. Otherwise the pupil must be born on or before 31 August of txtYear
                    ' minus 17, have entered on or before dtpLATo and have left on or after
                    ' dtpLAFrom.
                    If cmbTerm.Text = "AUT" And (Val(dtGetTable.Rows(iRow).Item("RegistrationGroup")) >= 12 Or _
                      (dtGetTable.Rows(iRow).Item("dob") <= Format(DateValue(txtYear.Text - 17 & "-08-31"), "yyyy-MM-dd") And _
                       dtGetTable.Rows(iRow).Item("EntryDate") <= Format(dtpLATo.Value, "yyyy-MM-dd") And _
                       dtGetTable.Rows(iRow).Item("LeavingDate") >= Format(dtpLAFrom.Value, "yyyy-MM-dd"))) Then
                        dtGetTable2 = Database.GetDatabaseTable("Select * from LearningAims where studcode ='" & Replace(dtGetTable.Rows(iRow).Item("studcode") & "", "'", "''") & "' AND ((DateStarted >= " & Database.ToSqLTextOLE(dtpLAFrom.Value, "Date") & " and datestarted<=" &
                                                            Database.ToSqLTextOLE(dtpLATo.Value, "Date") & ") OR (EndActualDate >= " & Database.ToSqLTextOLE(dtpLAFrom.Value, "Date") & " and EndActualDate<=" &
                                                            Database.ToSqLTextOLE(dtpLATo.Value, "Date") & ") OR (STATUS = '1'));", Database.dcSchool)
                        If dtGetTable2.Rows.Count > 0 Then

                            MyStreamWriter.WriteLine("<LearningAims>")
                            For iRows = 0 To dtGetTable2.Rows.Count - 1
                                MyStreamWriter.WriteLine("<LearningAim>")
                                MyStreamWriter.WriteLine("<QAN>" & dtGetTable2.Rows(iRows).Item("learningAims") & "</QAN>")
                                MyStreamWriter.WriteLine("<DiscCode>" & dtGetTable2.Rows(iRows).Item("DiscountCode") & "</DiscCode>")
                                MyStreamWriter.WriteLine("<LearningStartDate>" & Format(dtGetTable2.Rows(iRows).Item("DateStarted"), "yyyy-MM-dd") & "</LearningStartDate>")
                                MyStreamWriter.WriteLine("<LearningPlannedEndDate>" & Format(dtGetTable2.Rows(iRows).Item("EndPlannedDate"), "yyyy-MM-dd") & "</LearningPlannedEndDate>")
                                If IsDBNull(dtGetTable2.Rows(iRows).Item("EndActualDate")) Then
                                    MyStreamWriter.WriteLine("<LearningActualEndDate></LearningActualEndDate>")
                                Else
                                    MyStreamWriter.WriteLine("<LearningActualEndDate>" & Format(dtGetTable2.Rows(iRows).Item("EndActualDate"), "yyyy-MM-dd") & "</LearningActualEndDate>")
                                End If

                                MyStreamWriter.WriteLine("<LearningAimStatus>" & dtGetTable2.Rows(iRows).Item("Status") & "</LearningAimStatus>")
                                MyStreamWriter.WriteLine("<CoreAim>" & IIf(dtGetTable2.Rows(iRows).Item("CoreAim"), "true", "false") & "</CoreAim>")
                                MyStreamWriter.WriteLine("<PartnerUKPRN>" & dtGetTable2.Rows(iRows).Item("PartnerUKPRN") & "</PartnerUKPRN>")
                                MyStreamWriter.WriteLine("<LearningAimWithdrawalReason>" & IIf(dtGetTable2.Rows(iRows).Item("Status") = 3, dtGetTable2.Rows(iRows).Item("LearningAimWithdrawalReason"), "") & "</LearningAimWithdrawalReason>")
                                MyStreamWriter.WriteLine("</LearningAim>")
                            Next iRows
                            MyStreamWriter.WriteLine("</LearningAims>")
                        End If
                    End If
                    MyStreamWriter.WriteLine("</PupilNoLongerOnRoll>")
                End If
            Next iRow


            MyStreamWriter.WriteLine("</PupilsNoLongerOnRoll>")


        End If


        ' Pupils is closed whether or not either pass wrote any rows, so an empty return still has
        ' an empty Pupils element.
        MyStreamWriter.WriteLine("</Pupils>")

        MyStreamWriter.WriteLine("</Message>")

        Finally
        ' Close flushes the buffered text to disk and releases the file, even after an exception.
        MyStreamWriter.Close()
        End Try

        ' The status reset and the completion message run only when the export finished without an
        ' exception, because there is no Catch to stop an error from leaving the handler.
        lblProgress.Text = "Ready"
        pbrCollect.Value = 0
        MsgBox("COLLECT Return Complete")

    End Sub


End Class
