' Builds a workforce return as an XML file in ISO-8859-1, written line by line from form fields
' and database tables. The click handler asks for a save path and writes a header block. If the
' staff box is ticked, it writes one member element per selected employee: details, contract, pay
' at post or role level, sickness absences, curriculum and qualifications. If the school box is
' ticked, it adds a school block of vacancies and staff counts. Every query goes through the
' Database helpers on dcFinance, and the three DataTables are reused from section to section.
Imports System.Text

Partial Public Class frmFinanceSWF
    Inherits SAForm

    ''' <summary>
    ''' Element order in the output follows the order of the WriteLine calls, so moving a block
    ''' moves it in the file. The staff section must stay before the school section, and each open
    ''' tag must keep its matching close inside the same branch.
    ''' </summary>
    Private Sub butCOLLECT_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' DSV holds the selected employees for the whole loop. DST is reused first for
        ' ExtraPayment rows and then for Roles rows. DSL is reused for role payments, absences,
        ' curriculum, qualifications, vacancies and support counts. Each reuse overwrites the
        ' table only after the previous loop over it has ended.
        Dim DSV As New DataTable
        Dim DST As New DataTable
        Dim DSL As New DataTable

        ' Default name example: LA "123", estab "4567" and message number "7" give
        ' "1234567_SWF_123LL05_007.XML". Val turns a blank or non-numeric message number into 0,
        ' which formats as "000".
        PlascCD.FileName = txtLA.Text & txtEstab.Text & "_SWF_" & txtLA.Text & "LL05_" & Format(Val(txtMessageNo.Text), "000") & ".XML"
        PlascCD.DefaultExt = ".XML"
        PlascCD.Filter = "XML Return|*.XML"
        Dim saveResult As System.Windows.Forms.DialogResult = PlascCD.ShowDialog()
        Beep()
        ' Cancelling the dialog or clearing the name returns before any file is opened, so nothing
        ' on disk is touched.
        If saveResult <> System.Windows.Forms.DialogResult.OK Or PlascCD.FileName = "" Then
            Exit Sub
        End If
        ' The False argument truncates an existing file of the same name. The encoding here must
        ' match the one named in the XML declaration written next.
        Dim File As New System.IO.StreamWriter(PlascCD.FileName, False, Encoding.GetEncoding("ISO-8859-1"))
        ' The Finally block closes the writer, flushing what was written, even when a query or a
        ' Format call throws. The exception still propagates, so the label and progress reset
        ' after End Try run only on success.
        Try

        lblProgress.Text = "Writing School Data"
        lblProgress.Refresh()

        'write start of file
        File.WriteLine("<?xml version='1.0' encoding='ISO-8859-1'?>")
        File.WriteLine("<Message>")

        'write out the header
        File.WriteLine("<Header>")
        File.WriteLine("<CollectionDetails>")
        File.WriteLine("<Collection>" & txtMessageName.Text & "</Collection>")
        File.WriteLine("<Year>" & txtYear.Text & "</Year>")
        ' Every date in the file is written as yyyy-MM-dd. The reference date also bounds the
        ' employee, absence and leaver windows below.
        File.WriteLine("<ReferenceDate>" & Format(dtpRefDate.Value, "yyyy-MM-dd") & "</ReferenceDate>")
        File.WriteLine("</CollectionDetails>")
        File.WriteLine("<Source>")
        File.WriteLine("<SourceLevel>S</SourceLevel>")
        File.WriteLine("<LEA>" & txtLA.Text & "</LEA>")
        File.WriteLine("<Estab>" & txtEstab.Text & "</Estab>")
        File.WriteLine("<SoftwareCode>SASoft</SoftwareCode>")
        File.WriteLine("<Release>" & Application.ProductVersion & "</Release>")
        File.WriteLine("<Xversion>1.0</Xversion>")
        File.WriteLine("<SerialNo>" & txtMessageNo.Text & "</SerialNo>")
        ' The T in the format string is not a .NET format specifier, so it is copied literally
        ' between the date and the time.
        File.WriteLine("<DateTime>" & Format(dtpMessageDateTime.Value, "yyyy-MM-ddTHH:mm:ss") & "</DateTime>")
        File.WriteLine("</Source>")
        ' The Content block appears only when at least one level is chosen, and each ticked box
        ' adds its own CBDSLevel.
        If chkSchool.Checked Or chkStaff.Checked Then
            File.WriteLine("<Content>")
            File.WriteLine("<CBDSLevels>")
            If chkSchool.Checked Then File.WriteLine("<CBDSLevel>School</CBDSLevel>")
            If chkStaff.Checked Then File.WriteLine("<CBDSLevel>Workforce</CBDSLevel>")
            File.WriteLine("</CBDSLevels>")
            File.WriteLine("</Content>")
        End If
        File.WriteLine("</Header>")

        ' All four module flags are written as true whatever the boxes say, so these modules are
        ' declared even when their sections are empty.
        File.WriteLine("<SchoolWorkforceModules>")
        File.WriteLine("<ContractOrServiceIncluded>true</ContractOrServiceIncluded>")
        File.WriteLine("<AbsencesIncluded>true</AbsencesIncluded>")
        File.WriteLine("<CurriculumsIncluded>true</CurriculumsIncluded>")
        File.WriteLine("<QualificationsIncluded>true</QualificationsIncluded>")
        File.WriteLine("</SchoolWorkforceModules>")

        If chkStaff.Checked Then
            ' Selects employees who started on or before the reference date and who either have no
            ' leaving date or left no more than one year before it. Someone who left thirteen
            ' months before the reference date is excluded. Sorting by surname and then Employee
            ' No keeps the output order repeatable.
            DSV = Database.GetDatabaseTable("Select * from [Personnel Table] where [employment type] ='Employees' and [Start Date] <= " & Database.ToSqLTextOLE(dtpRefDate.Value, "Date") & " AND ([Leaving Date] is null or [Leaving Date] >= " & Database.ToSqLTextOLE(dtpRefDate.Value.AddYears(-1), "Date") & ") order by surname,[Employee No]", dcFinance)
            ' With no matching employees, no SchoolWorkforceMembers element is written at all. The
            ' progress bar is hidden again after the If either way.
            If DSV.Rows.Count > 0 Then
                pbrCollect.Minimum = 0
                pbrCollect.Maximum = DSV.Rows.Count
                pbrCollect.Value = 0
                pbrCollect.Visible = True
                File.WriteLine("<SchoolWorkforceMembers>")
                For i = 0 To DSV.Rows.Count - 1
                    pbrCollect.Value = i
                    File.WriteLine("<SchoolWorkforceMember>")
                    File.WriteLine("<StaffDetails>")
                    File.WriteLine("<TeacherNumber>" & DSV.Rows(i).Item("Dfes Number") & "</TeacherNumber>")
                    File.WriteLine("<StaffMemberName>")
                    ' Name fields go through XmlText because they can hold characters such as & or
                    ' an apostrophe. Other columns are concatenated as they come.
                    File.WriteLine("<PersonFamilyName>" & XmlText(DSV.Rows(i).Item("Surname")) & "</PersonFamilyName>")
                    File.WriteLine("<GivenNames>")
                    File.WriteLine("<GivenName>")
                    File.WriteLine("<PersonGivenName>" & XmlText(DSV.Rows(i).Item("FORENAMES")) & "</PersonGivenName>")
                    File.WriteLine("</GivenName>")
                    File.WriteLine("<GivenName>")
                    ' A second GivenName is always written. When the middle name is null, XmlText
                    ' yields an empty string, so the element is present but empty.
                    File.WriteLine("<PersonGivenName>" & XmlText(DSV.Rows(i).Item("Middle name")) & "</PersonGivenName>")
                    File.WriteLine("</GivenName>")
                    File.WriteLine("</GivenNames>")
                    File.WriteLine("</StaffMemberName>")
                    File.WriteLine("<FormerFamilyNames>")
                    File.WriteLine("<PersonFamilyName>" & XmlText(DSV.Rows(i).Item("FormerSurname")) & "</PersonFamilyName>")
                    File.WriteLine("</FormerFamilyNames>")
                    File.WriteLine("<NINumber>" & DSV.Rows(i).Item("NI Number") & "</NINumber>")
                    File.WriteLine("<GenderCurrent>" & DSV.Rows(i).Item("Gender") & "</GenderCurrent>")
                    File.WriteLine("<PersonBirthDate>" & Format(DSV.Rows(i).Item("DOB"), "yyyy-MM-dd") & "</PersonBirthDate>")
                    File.WriteLine("<Ethnicity>" & DSV.Rows(i).Item("Ethnicity") & "</Ethnicity>")
                    File.WriteLine("<Disability>NOBT</Disability>")
                    ' Appending "" turns a null registration into "", which falls through to 0.
                    ' "full" in any letter case gives 1. Otherwise only the value "Yes" gives 1.
                    If StrConv(DSV.Rows(i).Item("GTC Registration") & "", VbStrConv.Uppercase) = "FULL" Then
                        File.WriteLine("<QTStatus>1</QTStatus>")
                    Else
                        File.WriteLine("<QTStatus>" & IIf(DSV.Rows(i).Item("GTC Registration") & "" = "Yes", 1, 0) & "</QTStatus>")
                    End If
                    ' AndAlso stops before the null value would be converted to Boolean.
                    If Not IsDBNull(DSV.Rows(i).Item("HLTAStatus")) AndAlso DSV.Rows(i).Item("HLTAStatus") Then
                        File.WriteLine("<HLTAStatus>1</HLTAStatus>")
                    Else
                        File.WriteLine("<HLTAStatus>0</HLTAStatus>")
                    End If

                    File.WriteLine("<QTSRoute>" & DSV.Rows(i).Item("QTSRoute") & "</QTSRoute>")
                    File.WriteLine("</StaffDetails>")

                    ' These flags record whether the post-level block wrote Payments and Hours.
                    ' Role blocks then omit their own versions so the same data is not emitted
                    ' twice.
                    Dim postLevel As Boolean = False
                    Dim Hours As Boolean = False
                    File.WriteLine("<ContractOrServiceGroup>")
                    File.WriteLine("<ContractOrService>")
                    File.WriteLine("<ContractType>" & DSV.Rows(i).Item("ContractType") & "</ContractType>")
                    ' Appending "" and comparing with "" tests for a non-empty start date. When
                    ' the date is empty, the element is written with no content.
                    File.WriteLine("<ContractStart>" & IIf(DSV.Rows(i).Item("Start Date") & "" > "", Format(DSV.Rows(i).Item("Start Date"), "yyyy-MM-dd"), "") & "</ContractStart>")
                    If Not IsDBNull(DSV.Rows(i).Item("Leaving Date")) Then
                        File.WriteLine("<ContractEnd>" & Format(DSV.Rows(i).Item("Leaving Date"), "yyyy-MM-dd") & "</ContractEnd>")
                    Else
                        File.WriteLine("<ContractEnd></ContractEnd>")
                    End If
                    File.WriteLine("<Post>" & DSV.Rows(i).Item("Post") & "</Post>")
                    File.WriteLine("<SchoolArrivalDate>" & IIf(DSV.Rows(i).Item("Start Date") & "" > "", Format(DSV.Rows(i).Item("Start Date"), "yyyy-MM-dd"), "") & "</SchoolArrivalDate>")
                    File.WriteLine("<DailyRate>" & DSV.Rows(i).Item("DailyRate") & "</DailyRate>")
                    File.WriteLine("<DestinationCode>" & DSV.Rows(i).Item("DestinationCode") & "</DestinationCode>")
                    File.WriteLine("<Origin>" & DSV.Rows(i).Item("origin") & "</Origin>")

                    ' The pay review date is always the first of January of the year typed on the
                    ' form.
                    File.WriteLine("<PayReviewDate>" & txtYear.Text & "-01-01</PayReviewDate>")
                    File.WriteLine("<LASchoolLevel>S</LASchoolLevel>")

                    'Post Level Details
                    If DSV.Rows(i).Item("Scale") & "" > "" Then
                        File.WriteLine("<PostLevelDetails>")
                        File.WriteLine("<Payments>")
                        Dim MAVal As Integer = 0
                        ' Looks up the annual value for the text in Other Allowances, doubling any
                        ' quote so it stays inside the SQL literal. When no row matches, Val of
                        ' the empty result gives 0, so no allowance is added.
                        MAVal = Val(Database.LookUpInfo("Select Annual from MA where [Management Allow] = '" & Replace(DSV.Rows(i).Item("Other Allowances") & "", "'", "''") & "'", 0, 0, dcFinance) & "")

                        'get range at top
                        Dim fte As Single
                        ' Val of a blank FTE gives 0, which makes BasePay 0 below.
                        fte = Val(DSV.Rows(i).Item("fte") & "")
                        File.WriteLine("<PayRange>" & IIf(DSV.Rows(i).Item("Scale") = "LD", DSV.Rows(i).Item("Scale"), DSV.Rows(i).Item("Scale")) & "</PayRange>")
                        File.WriteLine("<RegionPayRange>" & IIf(DSV.Rows(i).Item("Scale") = "LD", DSV.Rows(i).Item("RegionSpine"), DSV.Rows(i).Item("RegionSpine")) & "</RegionPayRange>")
                        ' The framework is chosen by comparing the start date with the cutoff in
                        ' the DateValue call; a start on or after it gives 2014.
                        If DSV.Rows(i).Item("Start Date") >= DateValue("2014-09-01") Then
                            File.WriteLine("<PayFramework>2014</PayFramework>")
                        Else
                            File.WriteLine("<PayFramework>Pre 2014</PayFramework>")
                        End If
                        ' Only the LD scale writes explicit range minimum and maximum values.
                        If DSV.Rows(i).Item("Scale") = "LD" Then
                            File.WriteLine("<PayRangeMinimum>" & DSV.Rows(i).Item("PayRangeMinimum") & "" & "</PayRangeMinimum>")
                            File.WriteLine("<PayRangeMaximum>" & DSV.Rows(i).Item("PayRangeMaximum") & "" & "</PayRangeMaximum>")
                        End If
                        ' BasePay is fte × (scale annual + allowance), rounded to a whole number.
                        ' For example, fte 0.5 with a scale of 30000 and an allowance of 2000
                        ' gives 16000. An unmatched pay scale counts as 0, leaving fte ×
                        ' allowance.
                        File.WriteLine("<BasePay>" & Math.Round(fte * (Val(Database.LookUpInfo("Select annual from [Pay Scales] where [Pay Scale] = '" & Replace(DSV.Rows(i).Item("Pay Scale") & "", "'", "''") & "'", 0, 0, dcFinance) & "") + MAVal), 0) & "</BasePay>")

                        File.WriteLine("<SafeguardedSalary>" & DSV.Rows(i).Item("Safeguarded") & "</SafeguardedSalary>")
                        File.WriteLine("</Payments>")
                        postLevel = True

                        ' Counting first means an employee with no extra payments gets no empty
                        ' AdditionalPayments wrapper. The same query then runs again to fetch the
                        ' rows.
                        If Database.FindRecords("Select * from ExtraPayment where staffnumber=" & DSV.Rows(i).Item("Employee No"), dcFinance) > 0 Then
                            DST = Database.GetDatabaseTable("Select * from ExtraPayment where staffnumber=" & DSV.Rows(i).Item("Employee No"), dcFinance)
                            File.WriteLine("<AdditionalPayments>")
                            For k As Integer = 0 To DST.Rows.Count - 1
                                File.WriteLine("<AdditionalPayment>")
                                File.WriteLine("<PaymentType>" & DST.Rows(k).Item("PaymentType") & "</PaymentType>")
                                File.WriteLine("<PaymentAmount>" & DST.Rows(k).Item("PaymentAmount") & "</PaymentAmount>")
                                File.WriteLine("<PayStartDate>" & DST.Rows(k).Item("StartDate") & "</PayStartDate>")
                                File.WriteLine("<PayEndDate>" & DST.Rows(k).Item("EndDate") & "</PayEndDate>")
                                File.WriteLine("</AdditionalPayment>")
                            Next

                            File.WriteLine("</AdditionalPayments>")
                        End If

                        File.WriteLine("<Hours>")
                        ' A stored HoursPerWeek wins. Otherwise it is FTE × FTEhours when both are
                        ' present; for example, 0.8 × 32.5 gives 26. Otherwise the element is
                        ' written empty.
                        If Trim(DSV.Rows(i).Item("HoursPerWeek") & "") > "" Then
                            File.WriteLine("<HoursPerWeek>" & DSV.Rows(i).Item("HoursPerWeek") & "</HoursPerWeek>")
                        Else
                            If Trim(DSV.Rows(i).Item("FTE") & "") > "" And Trim(DSV.Rows(i).Item("FTEhours") & "") > "" Then
                                File.WriteLine("<HoursPerWeek>" & DSV.Rows(i).Item("FTE") * DSV.Rows(i).Item("FTEhours") & "</HoursPerWeek>")
                            Else
                                File.WriteLine("<HoursPerWeek></HoursPerWeek>")
                            End If
                        End If
                        File.WriteLine("<FTEHours>" & DSV.Rows(i).Item("FTEHours") & "</FTEHours>")
                        File.WriteLine("<WeeksPerYear>" & DSV.Rows(i).Item("WeeksPerYear") & "</WeeksPerYear>")
                        File.WriteLine("</Hours>")
                        ' Hours counts as supplied if any one of the three hour fields is
                        ' non-empty. That suppresses the per-role Hours blocks written further
                        ' down.
                        If DSV.Rows(i).Item("HoursPerWeek") & "" > "" Or DSV.Rows(i).Item("FTEHours") & "" > "" Or DSV.Rows(i).Item("WeeksPerYear") & "" > "" Then
                            Hours = True
                        End If
                        File.WriteLine("</PostLevelDetails>")

                    End If

                    ' Each Roles row becomes one Role. Its Payments are written only when no
                    ' post-level block was written for this employee.
                    If Database.FindRecords("Select * from Roles where staffnumber=" & DSV.Rows(i).Item("Employee No"), dcFinance) > 0 Then
                        DST = Database.GetDatabaseTable("Select * from Roles where staffnumber=" & DSV.Rows(i).Item("Employee No"), dcFinance)
                        File.WriteLine("<Roles>")
                        For k As Integer = 0 To DST.Rows.Count - 1
                            File.WriteLine("<Role>")
                            File.WriteLine("<RoleIdentifier>" & DST.Rows(k).Item("RoleIdentifier") & "</RoleIdentifier>")
                            File.WriteLine("<RoleLevelDetails>")
                            If Not postLevel Then
                                File.WriteLine("<Payments>")
                                File.WriteLine("<PayRange>" & IIf(DSV.Rows(i).Item("Scale") & "" = "LD", DSV.Rows(i).Item("Scale") & "", DSV.Rows(i).Item("Scale")) & "</PayRange>")
                                File.WriteLine("<RegionPayRange>" & IIf(DSV.Rows(i).Item("Scale") & "" = "LD", DSV.Rows(i).Item("RegionSpine") & "", DSV.Rows(i).Item("RegionSpine")) & "</RegionPayRange>")
                                If DSV.Rows(i).Item("Start Date") >= DateValue("2014-09-01") Then
                                    File.WriteLine("<PayFramework>2014</PayFramework>")
                                Else
                                    File.WriteLine("<PayFramework>Pre 2014</PayFramework>")
                                End If
                                ' When Teaching/Support is False, BasePay comes from Support
                                ' Annual Salary. When it is True, no BasePay element is written at
                                ' role level.
                                If DSV.Rows(i).Item("Teaching/Support") Then
                                Else
                                    File.WriteLine("<BasePay>" & DSV.Rows(i).Item("Support Annual Salary") & "</BasePay>")
                                End If

                                File.WriteLine("<SafeguardedSalary>" & DSV.Rows(i).Item("Safeguarded") & "</SafeguardedSalary>")
                                File.WriteLine("</Payments>")
                            End If

                            ' Role payments are matched on the role's roleID and carry only type
                            ' and amount, with no start or end dates.
                            If Database.FindRecords("Select * from ExtraRolePayment where RoleID = " & DST.Rows(k).Item("roleID"), dcFinance) > 0 Then
                                DSL = Database.GetDatabaseTable("Select * from ExtraRolePayment where RoleID = " & DST.Rows(k).Item("roleID"), dcFinance)
                                File.WriteLine("<AdditionalPayments>")
                                For n As Integer = 0 To DSL.Rows.Count - 1
                                    File.WriteLine("<AdditionalPayment>")
                                    File.WriteLine("<PaymentType>" & DSL.Rows(n).Item("PaymentType") & "</PaymentType>")
                                    File.WriteLine("<PaymentAmount>" & DSL.Rows(n).Item("PaymentAmount") & "</PaymentAmount>")
                                    File.WriteLine("</AdditionalPayment>")
                                Next
                                File.WriteLine("</AdditionalPayments>")
                            End If

                            ' Role-level hours take HoursPerWeek from the role row but FTEHours
                            ' and WeeksPerYear from the employee row. The block is repeated for
                            ' each role when the employee had no post-level hours.
                            If Not Hours Then
                                File.WriteLine("<Hours>")
                                File.WriteLine("<HoursPerWeek>" & DST.Rows(k).Item("HoursPerWeek") & "</HoursPerWeek>")
                                File.WriteLine("<FTEHours>" & DSV.Rows(i).Item("FTEHours") & "</FTEHours>")
                                File.WriteLine("<WeeksPerYear>" & DSV.Rows(i).Item("WeeksPerYear") & "</WeeksPerYear>")
                                File.WriteLine("</Hours>")
                            End If


                            File.WriteLine("</RoleLevelDetails>")

                            File.WriteLine("</Role>")
                        Next
                        File.WriteLine("</Roles>")
                    End If
                    File.WriteLine("</ContractOrService>")
                    File.WriteLine("</ContractOrServiceGroup>")

                    'Absences

                    DSL = Database.GetDatabaseTable("Select [Absence Record].*,absenceLink.* from [Absence Record] inner join absenceLink on [Absence Record].reason=absencelink.reason  where absencelink.absencecategory ='SIC' and [Date] >= " & Database.ToSqLTextOLE(dtpRefDate.Value.AddYears(-1), "Date") & " AND [Date] <= " & Database.ToSqLTextOLE(dtpRefDate.Value, "Date") & " AND [absence Record].[employee no]=" & DSV.Rows(i).Item("Employee No"), dcFinance)
                    If DSL.Rows.Count > 0 Then
                        File.WriteLine("<Absences>")
                        For k As Integer = 0 To DSL.Rows.Count - 1
                            File.WriteLine("<Absence>")
                            File.WriteLine("<FirstDayOfAbsence>" & Format(DSL.Rows(k).Item("Date"), "yyyy-MM-dd") & "</FirstDayOfAbsence>")
                            File.WriteLine("<LastDayOfAbsence>" & Format(DSL.Rows(k).Item("End Date"), "yyyy-MM-dd") & "</LastDayOfAbsence>")
                            File.WriteLine("<WorkingDaysLost>" & DSL.Rows(k).Item("No of days") & "</WorkingDaysLost>")
                            File.WriteLine("<AbsenceCategory>" & DSL.Rows(k).Item("AbsenceCategory") & "</AbsenceCategory>")
                            File.WriteLine("</Absence>")
                        Next
                        File.WriteLine("</Absences>")
                    End If

                    'Curriculum
                    If Database.FindRecords("Select * from curriculum where employeeno=" & DSV.Rows(i).Item("Employee No") & " order by subject, yeargroup", dcFinance) > 0 Then
                        File.WriteLine("<Curriculums>")
                        DSL = Database.GetDatabaseTable("Select * from curriculum where employeeno=" & DSV.Rows(i).Item("Employee No") & " order by subject, yeargroup", dcFinance)
                        For k As Integer = 0 To DSL.Rows.Count - 1
                            File.WriteLine("<Curriculum>")
                            File.WriteLine("<Subject>" & DSL.Rows(k).Item("Subject") & "</Subject>")
                            File.WriteLine("<SubjectHours>" & DSL.Rows(k).Item("Hours") & "</SubjectHours>")
                            File.WriteLine("<YearGroup>" & DSL.Rows(k).Item("YearGroup") & "</YearGroup>")
                            File.WriteLine("</Curriculum>")
                        Next
                        File.WriteLine("</Curriculums>")
                    End If

                    If Database.FindRecords("Select * from Qualifications where Staffnumber=" & DSV.Rows(i).Item("Employee No") & "", dcFinance) > 0 Then
                        File.WriteLine("<Qualifications>")
                        DSL = Database.GetDatabaseTable("Select * from Qualifications where Staffnumber=" & DSV.Rows(i).Item("Employee No") & "", dcFinance)
                        For k As Integer = 0 To DSL.Rows.Count - 1
                            File.WriteLine("<Qualification>")
                            File.WriteLine("<QualificationCode>" & DSL.Rows(k).Item("Qualcode") & "</QualificationCode>")
                            ' A non-empty class of degree is reduced to its leading number by Val,
                            ' so "02" becomes 2. An empty value is written as an empty element.
                            File.WriteLine("<ClassOfDegree>" & IIf(DSL.Rows(k).Item("ClassofDegree") & "" > "", Val(DSL.Rows(k).Item("ClassofDegree") & ""), "") & "</ClassOfDegree>")
                            File.WriteLine("<Subjects>")
                            File.WriteLine("<QualificationSubject>" & DSL.Rows(k).Item("Subject1") & "</QualificationSubject>")
                            ' The second subject is written only when it has a value, so a
                            ' qualification can carry one or two subjects.
                            If DSL.Rows(k).Item("Subject2") & "" <> "" And Not IsDBNull(DSL.Rows(k).Item("Subject2")) Then
                                File.WriteLine("<QualificationSubject>" & DSL.Rows(k).Item("Subject2") & "</QualificationSubject>")
                            End If
                            File.WriteLine("</Subjects>")
                            File.WriteLine("</Qualification>")
                        Next
                        File.WriteLine("</Qualifications>")
                    End If
                    File.WriteLine("</SchoolWorkforceMember>")
                Next
                File.WriteLine("</SchoolWorkforceMembers>")
            End If
            pbrCollect.Visible = False
        End If
        ' The school block is independent of the staff section and uses the same reference date
        ' and estab as the header.
        If chkSchool.Checked Then
            File.WriteLine("<School>")
            File.WriteLine("<ReferenceDate>" & Format(dtpRefDate.Value, "yyyy-MM-dd") & "</ReferenceDate>")
            File.WriteLine("<Estab>" & txtEstab.Text & "</Estab>")

            ' Every Vacancies row is written with no filter, and the wrapper is omitted when the
            ' table is empty.
            If Database.FindRecords("Select * from Vacancies", dcFinance) > 0 Then
                DSL = Database.GetDatabaseTable("Select * from Vacancies", dcFinance)
                File.WriteLine("<Vacancies>")
                For k As Integer = 0 To DSL.Rows.Count - 1
                    File.WriteLine("<Vacancy>")
                    File.WriteLine("<VacancyPost>" & DSL.Rows(k).Item("Post") & "</VacancyPost>")
                    File.WriteLine("<Subject>" & DSL.Rows(k).Item("Subject") & "</Subject>")
                    File.WriteLine("<Tenure>" & DSL.Rows(k).Item("Tenure") & "</Tenure>")
                    ' The Boolean columns are turned into the lowercase words true and false
                    ' rather than the platform's True/False text.
                    If DSL.Rows(k).Item("TemporarilyFilled") Then
                        File.WriteLine("<VacancyTemporarilyFilled>true</VacancyTemporarilyFilled>")
                    Else
                        File.WriteLine("<VacancyTemporarilyFilled>false</VacancyTemporarilyFilled>")
                    End If
                    If DSL.Rows(k).Item("Advertised") Then
                        File.WriteLine("<VacancyAdvertised>true</VacancyAdvertised>")
                    Else
                        File.WriteLine("<VacancyAdvertised>false</VacancyAdvertised>")
                    End If
                    File.WriteLine("</Vacancy>")
                Next
                File.WriteLine("</Vacancies>")
            End If
            File.WriteLine("<StaffInformation>")
            File.WriteLine("<Occasionals>")
            ' Val makes an empty or non-numeric box count as 0, so these three counts are always
            ' numbers.
            File.WriteLine("<OccasionalsQTS>" & Val(txtOccQTS.Text) & "</OccasionalsQTS>")
            File.WriteLine("<OccasionalsNOTQTS>" & Val(txtOccUnq.Text) & "</OccasionalsNOTQTS>")
            File.WriteLine("<OccasionalsNOTKNWN>" & Val(txtOccUnk.Text) & "</OccasionalsNOTKNWN>")
            File.WriteLine("</Occasionals>")

            ' Every Support row becomes one category with its head count, and the wrapper is
            ' omitted when there are no rows.
            If Database.FindRecords("Select * from Support", dcFinance) > 0 Then
                DSL = Database.GetDatabaseTable("Select * from Support", dcFinance)
                File.WriteLine("<AgencyTPsupport>")
                For k As Integer = 0 To DSL.Rows.Count - 1
                    File.WriteLine("<AgencyTPsupportCount>")
                    File.WriteLine("<AgencyTPsupportCategory>" & DSL.Rows(k).Item("Category") & "</AgencyTPsupportCategory>")
                    File.WriteLine("<SupHeadCount>" & DSL.Rows(k).Item("HeadCount") & "</SupHeadCount>")
                    File.WriteLine("</AgencyTPsupportCount>")
                Next
                File.WriteLine("</AgencyTPsupport>")
            End If


            File.WriteLine("</StaffInformation>")
            File.WriteLine("</School>")

        End If

        ' Closing the root element is the last write inside the Try, after both optional sections.
        File.WriteLine("</Message>")
        Finally
            File.Close()
        End Try
        ' This reset runs only after the file was written without an exception.
        lblProgress.Text = "Ready"
        pbrCollect.Value = 0

    End Sub

    ''' <summary>
    ''' Convert.ToString turns DBNull or Nothing into an empty string. SecurityElement.Escape then
    ''' replaces &lt;, &gt;, &amp;, " and ' with their XML entities, so "Smith &amp; Jones" becomes
    ''' "Smith &amp;amp; Jones".
    ''' </summary>
    Private Shared Function XmlText(ByVal value As Object) As String
        Return System.Security.SecurityElement.Escape(Convert.ToString(value))
    End Function
End Class
