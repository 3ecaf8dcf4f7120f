' Lets the user choose a destination local authority and, optionally, a school, tick students, and
' write their records to an XML Common Transfer File. Loading the form fills the authority list.
' Selecting an authority refills the school list, choosing a student fills two detail grids, and
' the export button builds the file. The authority and school combo texts are shared state in the
' form "code: name". The export and the school filter both take the code as the text before the
' first colon, so an authority with such text must be selected before exporting.
Imports System.Data.OleDb
Imports System.IO
Public Class frmSetupCTFExport

  Private Sub frmSetupCTFExport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    ' Standard chages to list control
    With UcStudents
      ' Swaps the single-select list for the checked list, because the export reads
      ' clbStudents.CheckedItems and needs several students ticked at once.
      .lstStudents.Visible = False
      .clbStudents.Visible = True
      For Each b As Button In New Button() {.butAll, .butInvert, .butNone}
        b.Visible = True
      Next
    End With


    ' Make sure Key stage check boxes are checked
    For intCount As Integer = 0 To clbKS.Items.Count - 1
      ' Every key stage item starts ticked, so the user only unticks the ones to leave out.
      clbKS.SetItemCheckState(intCount, CheckState.Checked)
    Next

    ' Fill all the appropriate List box controls
    Database.FillListControl(cmbLA, "Select distinct  lea + ': ' + [LEANAME],[leaname] as d from schoollist order by [leaname],lea + ': ' + [LEANAME]", dcSchool, 0)
    ' Setting SelectedIndex raises cmbLA_SelectedIndexChanged, which fills the school combo for
    ' the first authority; with no authorities nothing is selected and the school list stays
    ' unfilled.
    If cmbLA.Items.Count > 0 Then cmbLA.SelectedIndex = 0

  End Sub


  ''' <summary>
  ''' Shows the chosen student's fields as name/value rows in two grids: general details in
  ''' dgvStudent and meal, care and SEN fields in dgvSEN.
  ''' </summary>
  Private Sub ucStudents_StudentChanged(ByVal s As String, ByVal sender As Object) Handles UcStudents.StudentChanged
    ' Display current student details in grid view

    ' Get the record of recently changed student
    Dim dt As DataTable = GetDatabaseTable("Select * from students where studcode =" & ToSqLTextOLE(s, "String"), dcSchool)
    With dgvStudent
      ' The columns are rebuilt on every change, which also empties the grid, so it only ever
      ' holds the current student's rows.
      .Columns.Clear()
      .Columns.Add("Labels", "Field Name")
      .Columns.Add("Data", "Data")
      For Each strFieldName As String In New String() {"Forename", "Middlenames", "Surname", "DOB", "Gender", "PreferredForename", _
                                                    "PreferredSurname", "FormerSurname", "UPN", "FormerUPN", "ULN", "NCYearActual", "House", _
                                                    "StreetNo", "Road", "Town", "County", "Postcode", "Ethnicity", "EthnicitySource", "FirstLanguage"}
        ' DOB is the only formatted value, so a birth date of 3 February 2010 shows as "03 Feb
        ' 2010"; other fields show the raw column value.
        If strFieldName = "DOB" Then
          .Rows.Add(strFieldName, Format(dt.Rows(0)(strFieldName), "dd MMM yyyy"))
        Else
          .Rows.Add(strFieldName, dt.Rows(0)(strFieldName))
        End If
      Next
    End With

    With dgvSEN
      .Columns.Clear()
      .Columns.Add("Labels", "Field Name")
      .Columns.Add("Data", "Data")

      ' These fields go in the second grid, so they stay apart from the general details shown in
      ' the first grid.
      For Each strFieldName As String In New String() {"FSMEligible", "FSMReviewDate", "MedicalFlag", "EnrolStatus", _
                                  "InCare", "CareAuthority", "SENStage", "SENStartDate", _
                                  "Provision1", "Provision2"}
        If strFieldName = "DOB" Then
          .Rows.Add(strFieldName, Format(dt.Rows(0)(strFieldName), "dd MMM yyyy"))
        Else
          .Rows.Add(strFieldName, dt.Rows(0)(strFieldName))
        End If
      Next
    End With
  End Sub

  ''' <summary>
  ''' Writes one XML file: a fixed header with the source and destination schools, then one Pupil
  ''' block per ticked student, each assembled from the students, FSM and Contacts tables.
  ''' </summary>
  Private Sub butCTF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butCTF.Click
    ' Create a CTF file from selected list of exporting students  from current school


    ' Get list leaestab number of destination school/LA
    Dim strTo As String = Mid(cmbLA.Text, 1, InStr(cmbLA.Text, ":") - 1)
    Dim strToEstab As String = ""
    ' The school is optional. When it has no code, strToEstab stays empty and "LLLL" is written in
    ' its place in both the filename and DestSchool.
    If InStr(cmbSchool.Text, ":") > 0 Then
      strToEstab = Mid(cmbSchool.Text, 1, InStr(cmbSchool.Text, ":") - 1)
    End If

    ' Get Source school infomratioon
    Dim dt As DataTable = GetDatabaseTable("Select * from currentschool", dcSchool)
    ' The file name and SourceSchool both need the school's row, so the export stops before any
    ' file is created if it is missing.
    If dt.Rows.Count = 0 Then
      MsgBox("Unable to find your school information. Check CurrentSchool table exists and has a record")
      Exit Sub
    End If
    ' Create a new file for the export
    Dim strFilename As String = dt.Rows(0)("lea") & dt.Rows(0)("Schoolnumber") & "_CTF_" & strTo & IIf(strToEstab = "", "LLLL", strToEstab) & "_001.XML"
    Dim sw As New StreamWriter(strFilename)

    ' Output CTF File Header
    sw.WriteLine("<?xml version = '1.0' encoding = 'UTF-8'?>")
    sw.WriteLine("<CTfile>")
    sw.WriteLine("<Header>")
    sw.WriteLine("<DocumentName>Common Transfer File</DocumentName>")
    sw.WriteLine("<CTFversion>12.0</CTFversion>")
    sw.WriteLine("<DateTime>" & Format(Now, "yyyy-MM-ddTHH:mm:ss") & "</DateTime>")
    sw.WriteLine("<DocumentQualifier>Full</DocumentQualifier>")
    sw.WriteLine("<DataQualifier>CTF</DataQualifier>")
    sw.WriteLine("<DataDescriptor>CTF Transfer</DataDescriptor>")
    sw.WriteLine("<SupplierID>TelbeVex</SupplierID>")
    sw.WriteLine("<SourceSchool>")
    sw.WriteLine("<LEA>" & dt.Rows(0)("lea") & "</LEA>")
    sw.WriteLine("<Estab>" & dt.Rows(0)("Schoolnumber") & "</Estab>")
    ' SecurityElement.Escape turns the characters &, <, >, " and ' into XML entities. Appending ""
    ' turns a DBNull value into an empty string first.
    sw.WriteLine("<SchoolName>" & System.Security.SecurityElement.Escape(dt.Rows(0)("SchoolName") & "") & "</SchoolName>")
    ' The academic year starts in September, so in October the current year is written, while in
    ' March the previous year is written.
    sw.WriteLine("<AcademicYear>" & IIf(Now.Month >= 9, Now.Year, Now.Year - 1) & "</AcademicYear>")
    sw.WriteLine("</SourceSchool>")
    sw.WriteLine("<DestSchool>")
    sw.WriteLine("<LEA>" & strTo & "</LEA>")
    sw.WriteLine("<Estab>" & IIf(strToEstab = "", "LLLL", strToEstab) & "</Estab>")
    sw.WriteLine("</DestSchool>")
    ' This SuppInfo block is constant sample text and contains no data from the database; it is
    ' written into every file.
    sw.WriteLine("<SuppInfo>")
    sw.WriteLine("<SuppID>NAW (for example files)</SuppID>")
    sw.WriteLine("<annotation>")
    sw.WriteLine("<documentation>All SuppInfo Sections are similar</documentation>")
    sw.WriteLine("<documentation>use and or &amp; not ampersand</documentation>")
    sw.WriteLine("</annotation>")
    sw.WriteLine("<foo>Any tags &amp; data can be used in these sections</foo>")
    sw.WriteLine("<foo fooatr=""attributes as well if you like"">36</foo>")
    sw.WriteLine("<morefoo>Baker Street</morefoo>")
    sw.WriteLine("<nestedfoo>")
    sw.WriteLine("<lastName>Holmes</lastName>")
    sw.WriteLine("<firstName>Sherlock</firstName>")
    sw.WriteLine("<street>77 Sunset Strip</street>")
    sw.WriteLine("</nestedfoo>")
    sw.WriteLine("</SuppInfo>")
    sw.WriteLine("</Header>")

    ' With no ticked students the file holds only the header and the closing CTfile tag.
    If UcStudents.clbStudents.CheckedItems.Count > 0 Then
      sw.WriteLine("<CTFpupilData>")
      Dim oStudCode As Object
      Dim dtStudent As DataTable
      For Each s As String In UcStudents.clbStudents.CheckedItems
        ' Takes the text after the last "(" and then drops everything from the last ")". So
        ' "Smith, John (A123)" gives "A123", and brackets earlier in the name do no harm.
        oStudCode = Mid(s, InStrRev(s, "(") + 1)
        oStudCode = Mid(oStudCode, 1, InStrRev(oStudCode, ")") - 1)
        ' Only current students match, so a ticked leaver counts as "no record found". Missing and
        ' duplicate codes show a message and are skipped, and no Pupil element is written for
        ' them.
        dtStudent = GetDatabaseTable("Select * from students where currentstudent=true and studcode=" & ToSqLTextOLE(oStudCode, "String"), dcSchool)
        ' A few sanity checks
        Select Case dtStudent.Rows.Count
          Case 0
            MsgBox("No record found for " & s)
            Continue For
          Case Is > 1
            MsgBox("Duplicate records found for " & s)
            Continue For
        End Select
        sw.WriteLine("<Pupil>")
        sw.WriteLine("<UPN>" & System.Security.SecurityElement.Escape(dtStudent.Rows(0)("UPN") & "") & "</UPN>")
        sw.WriteLine("<UniqueLearnerNumber>" & System.Security.SecurityElement.Escape(dtStudent.Rows(0)("ULN") & "") & "</UniqueLearnerNumber>")
        sw.WriteLine("<UCI>" & System.Security.SecurityElement.Escape(dtStudent.Rows(0)("UCI") & "") & "</UCI>")
        sw.WriteLine("<Surname>" & System.Security.SecurityElement.Escape(dtStudent.Rows(0)("Surname") & "") & "</Surname>")
        sw.WriteLine("<Forename>" & System.Security.SecurityElement.Escape(dtStudent.Rows(0)("Forename") & "") & "</Forename>")
        ' Dates are written as yyyy-MM-dd, unlike the grid's display format.
        sw.WriteLine("<DOB>" & Format(dtStudent.Rows(0)("DOB"), "yyyy-MM-dd") & "</DOB>")
        sw.WriteLine("<Gender>" & System.Security.SecurityElement.Escape(dtStudent.Rows(0)("Gender") & "") & "</Gender>")

        sw.WriteLine("<BasicDetails>")
        sw.WriteLine("<FormerUPN>" & System.Security.SecurityElement.Escape(dtStudent.Rows(0)("FormerUPN") & "") & "</FormerUPN>")
        sw.WriteLine("<PreferredSurname>" & System.Security.SecurityElement.Escape(dtStudent.Rows(0)("PreferredSurname") & "") & "</PreferredSurname>")
        sw.WriteLine("<FormerSurname>" & System.Security.SecurityElement.Escape(dtStudent.Rows(0)("FormerSurname") & "") & "</FormerSurname>")
        sw.WriteLine("<PreferredForename>" & System.Security.SecurityElement.Escape(dtStudent.Rows(0)("PreferredForename") & "") & "</PreferredForename>")
        sw.WriteLine("<MiddleNames>" & System.Security.SecurityElement.Escape(dtStudent.Rows(0)("MiddleNames") & "") & "</MiddleNames>")

        sw.WriteLine("<NCyearActual>" & System.Security.SecurityElement.Escape(dtStudent.Rows(0)("NCyearActual") & "") & "</NCyearActual>")
        sw.WriteLine("<Ethnicity>" & System.Security.SecurityElement.Escape(dtStudent.Rows(0)("Ethnicity") & "") & "</Ethnicity>")
        sw.WriteLine("<EthnicitySource>" & System.Security.SecurityElement.Escape(dtStudent.Rows(0)("EthnicitySource") & "") & "</EthnicitySource>")

        sw.WriteLine("<Languages>")
        sw.WriteLine("<Type>")
        sw.WriteLine("<LanguageType>First Language</LanguageType>")
        sw.WriteLine("<Language>" & System.Security.SecurityElement.Escape(dtStudent.Rows(0)("FirstLanguage") & "") & "</Language>")
        sw.WriteLine("</Type>")
        sw.WriteLine("</Languages>")

        ' MedicalFlag is written as its raw value without escaping, as are InCare and the contact
        ' Priority and Parental values below.
        sw.WriteLine("<MedicalFlag>" & dtStudent.Rows(0)("MedicalFlag") & "</MedicalFlag>")
        sw.WriteLine("<Disabilities>")
        ' Every pupil gets the same fixed disability code; it is not read from the database.
        sw.WriteLine("<Disability>NCOL</Disability>")
        sw.WriteLine("</Disabilities>")

        sw.WriteLine("<EnrolStatus>" & System.Security.SecurityElement.Escape(dtStudent.Rows(0)("EnrolStatus") & "") & "</EnrolStatus>")

        sw.WriteLine("</BasicDetails>")

        ' Free School Meals History
        dt = GetDatabaseTable("Select * from FSM where STUDCODE =" & ToSqLTextOLE(oStudCode, "String") & " ORDER BY StartDate ", dcSchool)
        If dt.Rows.Count > 0 Then
          sw.WriteLine("<FSMhistory>")
          ' The review date comes from the student row, not from the FSM rows, and is written once
          ' per history.
          sw.WriteLine("<FSMreviewDate>" & String.Format("{0:yyyy-MM-dd}", dtStudent.Rows(0)("FSMreviewDate")) & "</FSMreviewDate>")

          For n As Integer = 0 To dt.Rows.Count - 1
            sw.WriteLine("<FSMinstance>")
            sw.WriteLine("<FSMstartDate>" & String.Format("{0:yyyy-MM-dd}", dt.Rows(n)("StartDate")) & "</FSMstartDate>")
            ' An open period with a null FinishDate becomes "" and gets no end date element.
            If dt.Rows(n)("FinishDate") & "" > "" Then
              sw.WriteLine("<FSMendDate>" & String.Format("{0:yyyy-MM-dd}", dt.Rows(n)("FinishDate")) & "</FSMendDate>")
            End If
            sw.WriteLine("<UKcountry>ENG</UKcountry>")
            sw.WriteLine("</FSMinstance>")
          Next
          sw.WriteLine("</FSMhistory>")
        End If

        sw.WriteLine("<LookedAfter>")
        sw.WriteLine("<InCare>" & dtStudent.Rows(0)("InCare") & "</InCare>")
        sw.WriteLine("<CareAuthority>" & System.Security.SecurityElement.Escape(dtStudent.Rows(0)("CareAuthority") & "") & "</CareAuthority>")
        sw.WriteLine("</LookedAfter>")

        ' SEN history is written only for stages S, A or P; any other stage, including empty,
        ' leaves the element out entirely.
        If dtStudent.Rows(0)("SENStage") & "" = "S" Or dtStudent.Rows(0)("SENStage") & "" = "A" Or dtStudent.Rows(0)("SENStage") & "" = "P" Then
          sw.WriteLine("<SENhistory>")
          sw.WriteLine("<SEN>")
          sw.WriteLine("<StartDate>" & String.Format("{0:yyyy-MM-dd}", dtStudent.Rows(0)("SENStartDate")) & "</StartDate>")
          sw.WriteLine("<SENprovision>" & System.Security.SecurityElement.Escape(dtStudent.Rows(0)("SENStage") & "") & "</SENprovision>")
          sw.WriteLine("</SEN>")
          sw.WriteLine("<SENneeds>")
          sw.WriteLine("<SENneed>")
          sw.WriteLine("<SENtypeRank>1</SENtypeRank>")
          ' Provision1 is always ranked 1, even when empty; Provision2 is added as rank 2 only
          ' when it has text.
          sw.WriteLine("<SENtype>" & System.Security.SecurityElement.Escape(dtStudent.Rows(0)("Provision1") & "") & "</SENtype>")
          sw.WriteLine("</SENneed>")
          If dtStudent.Rows(0)("Provision2") & "" > "" Then
            sw.WriteLine("<SENneed>")
            sw.WriteLine("<SENtypeRank>2</SENtypeRank>")
            sw.WriteLine("<SENtype>" & System.Security.SecurityElement.Escape(dtStudent.Rows(0)("Provision2") & "") & "</SENtype>")

            sw.WriteLine("</SENneed>")
          End If
          sw.WriteLine("</SENneeds>")
          sw.WriteLine("</SENhistory>")
        End If

        sw.WriteLine("<Address>")
        sw.WriteLine("<BS7666Address>")
        ' House maps to SAON and Streetno to PAON, while County and Postcode sit outside
        ' BS7666Address.
        sw.WriteLine("<SAON>" & System.Security.SecurityElement.Escape(dtStudent.Rows(0)("House") & "") & "</SAON>")
        sw.WriteLine("<PAON>" & System.Security.SecurityElement.Escape(dtStudent.Rows(0)("Streetno") & "") & "</PAON>")
        sw.WriteLine("<Street>" & System.Security.SecurityElement.Escape(dtStudent.Rows(0)("Road") & "") & "</Street>")
        sw.WriteLine("<PostTown>" & System.Security.SecurityElement.Escape(dtStudent.Rows(0)("Town") & "") & "</PostTown>")
        sw.WriteLine("</BS7666Address>")
        sw.WriteLine("<County>" & System.Security.SecurityElement.Escape(dtStudent.Rows(0)("County") & "") & "</County>")
        sw.WriteLine("<PostCode>" & System.Security.SecurityElement.Escape(dtStudent.Rows(0)("Postcode") & "") & "</PostCode>")
        sw.WriteLine("</Address>")

        ' The Phones wrapper is written only when at least one number exists, so an empty Phones
        ' element never appears. Home, fax and mobile are typed H, F and M.
        If dtStudent.Rows(0)("PhoneNo") & "" > "" Or dtStudent.Rows(0)("Fax") & "" > "" Or dtStudent.Rows(0)("Mobile") & "" > "" Then
          sw.WriteLine("<Phones>")
          If dtStudent.Rows(0)("phoneno") & "" > "" Then
            sw.WriteLine("<Phone>")
            sw.WriteLine("<TelephoneType>H</TelephoneType>")
            sw.WriteLine("<PhoneNo>" & System.Security.SecurityElement.Escape(dtStudent.Rows(0)("PhoneNo") & "") & "</PhoneNo>")
            sw.WriteLine("</Phone>")
          End If
          If dtStudent.Rows(0)("Fax") & "" > "" Then
            sw.WriteLine("<Phone>")
            sw.WriteLine("<TelephoneType>F</TelephoneType>")
            sw.WriteLine("<PhoneNo>" & System.Security.SecurityElement.Escape(dtStudent.Rows(0)("Fax") & "") & "</PhoneNo>")
            sw.WriteLine("</Phone>")
          End If
          If dtStudent.Rows(0)("Mobile") & "" > "" Then
            sw.WriteLine("<Phone>")
            sw.WriteLine("<TelephoneType>M</TelephoneType>")
            sw.WriteLine("<PhoneNo>" & System.Security.SecurityElement.Escape(dtStudent.Rows(0)("Mobile") & "") & "</PhoneNo>")
            sw.WriteLine("</Phone>")
          End If
          sw.WriteLine("</Phones>")
        End If

        ' Email is always written, as an empty element when the column is null.
        sw.WriteLine("<Email>" & System.Security.SecurityElement.Escape(dtStudent.Rows(0)("Email") & "") & "</Email>")

        ' Now contact information
        dt = GetDatabaseTable("Select * from Contacts where STUDCODE =" & ToSqLTextOLE(oStudCode, "String") & " ORDER BY Priority ", dcSchool)
        If dt.Rows.Count > 0 Then
          sw.WriteLine("<Contacts>")
          For n As Integer = 0 To dt.Rows.Count - 1
            sw.WriteLine("<Contact>")
            sw.WriteLine("<Order>" & dt.Rows(n)("Priority") & "</Order>")
            sw.WriteLine("<Title>" & System.Security.SecurityElement.Escape(dt.Rows(n)("Title") & "") & "</Title>")
            sw.WriteLine("<Surname>" & System.Security.SecurityElement.Escape(dt.Rows(n)("Surname") & "") & "</Surname>")
            sw.WriteLine("<Forename>" & System.Security.SecurityElement.Escape(dt.Rows(n)("Forename") & "") & "</Forename>")
            sw.WriteLine("<MiddleNames>" & System.Security.SecurityElement.Escape(dt.Rows(n)("MiddleNames") & "") & "</MiddleNames>")
            sw.WriteLine("<Gender>" & System.Security.SecurityElement.Escape(dt.Rows(n)("Gender") & "") & "</Gender>")
            sw.WriteLine("<Relationship>" & System.Security.SecurityElement.Escape(dt.Rows(n)("Relationship") & "") & "</Relationship>")
            sw.WriteLine("<Responsibility>" & dt.Rows(n)("Parental") & "</Responsibility>")
            sw.WriteLine("<Address>")
            ' All six address parts are joined and trimmed. If every part is null or blank the
            ' result is "", and the contact is marked as living at the pupil's address instead of
            ' having its own address written.
            If Trim(dt.Rows(n)("Address1") & dt.Rows(n)("Address2") & dt.Rows(n)("Address3") & dt.Rows(n)("Town") & dt.Rows(n)("County") & dt.Rows(n)("Postcode") & "") = "" Then
              sw.WriteLine("<AddressAsPupil>true</AddressAsPupil>")
            Else
              sw.WriteLine("<BS7666Address>")

              ' Contact columns Address1, Address2 and Address3 fill SAON, PAON and Street in that
              ' order.
              sw.WriteLine("<SAON>" & System.Security.SecurityElement.Escape(dt.Rows(n)("Address1") & "") & "</SAON>")
              sw.WriteLine("<PAON>" & System.Security.SecurityElement.Escape(dt.Rows(n)("Address2") & "") & "</PAON>")
              sw.WriteLine("<Street>" & System.Security.SecurityElement.Escape(dt.Rows(n)("Address3") & "") & "</Street>")
              sw.WriteLine("<PostTown>" & System.Security.SecurityElement.Escape(dt.Rows(n)("Town") & "") & "</PostTown>")
              sw.WriteLine("<County>" & System.Security.SecurityElement.Escape(dt.Rows(n)("County") & "") & "</County>")
              sw.WriteLine("<PostCode>" & System.Security.SecurityElement.Escape(dt.Rows(n)("Postcode") & "") & "</PostCode>")
              sw.WriteLine("</BS7666Address>")
            End If
            sw.WriteLine("</Address>")
            ' Contacts carry only home and mobile numbers, with the same rule that Phones appears
            ' only when one exists.
            If dt.Rows(n)("Phone") & "" > "" Or dt.Rows(n)("Mobile") & "" > "" Then
              sw.WriteLine("<Phones>")
              If dt.Rows(n)("Phone") & "" > "" Then
                sw.WriteLine("<Phone>")
                sw.WriteLine("<TelephoneType>H</TelephoneType>")
                sw.WriteLine("<PhoneNo>" & System.Security.SecurityElement.Escape(dt.Rows(n)("Phone") & "") & "</PhoneNo>")
                sw.WriteLine("</Phone>")
              End If
              If dt.Rows(n)("Mobile") & "" > "" Then
                sw.WriteLine("<Phone>")
                sw.WriteLine("<TelephoneType>M</TelephoneType>")
                sw.WriteLine("<PhoneNo>" & System.Security.SecurityElement.Escape(dt.Rows(n)("Mobile") & "") & "</PhoneNo>")
                sw.WriteLine("</Phone>")
              End If
              sw.WriteLine("</Phones>")
            End If
            sw.WriteLine("<Email>" & System.Security.SecurityElement.Escape(dt.Rows(n)("Email") & "") & "</Email>")
            sw.WriteLine("</Contact>")
          Next
          sw.WriteLine("</Contacts>")
        End If
        sw.WriteLine("</Pupil>")
      Next
      sw.WriteLine("</CTFpupilData>")
    End If
    ' The root is closed whether or not any pupil data was written.
    sw.WriteLine("</CTfile>")

    ' Close flushes the buffered text to disk and releases the file.
    sw.Close()
  End Sub


  ''' <summary>
  ''' The school list holds only schools whose lea equals the code before the colon in the authority
  ''' text, passed to ToSQlTextOLE as an integer.
  ''' </summary>
  Private Sub cmbLA_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbLA.SelectedIndexChanged
    'Update school list based on selected LA
    FillListControl(cmbSchool, _
                    "Select distinct  estab + ': ' + [schoolname], [schoolname] from schoollist where lea = " & ToSQlTextOLE(Mid(cmbLA.Text, 1, InStr(cmbLA.Text, ":") - 1), "integer") & " order by [schoolname] ", _
                    dcSchool, _
                    0, _
                    "[Local Authority]")

    ' With no schools the combo is disabled; the export then falls back to "LLLL" whenever the
    ' school text has no colon.
    If cmbSchool.Items.Count > 0 Then
      cmbSchool.Enabled = True
      cmbSchool.SelectedIndex = 0
    Else
      cmbSchool.Enabled = False
    End If

  End Sub
End Class
