' Shared helpers that mostly work through GetDatabaseTable, LookUpInfo and the dcSchool
' connection. They map an absence code to a one-letter register mark and send mail through
' EmailClass. They build a comma-joined column list from a query's first column and return an
' uppercase hex SHA-256 hash. The UI helpers paste tab-separated clipboard text into a grid, pick
' the next lesson period, and load a checked list of security levels from a slash-delimited
' string. One more checks whether a URL answers.
Imports System.Data.OleDb
Imports System.Net.Mail
Imports System.Text.RegularExpressions
Imports System.Data.Sql
Imports System.Data.SqlClient

Partial Module Database

#Region "Returning Strings"


    Public Function Absence(ByVal c As String) As String

        Dim dt As DataTable
        'populates all absencereasonlist data for these 
        dt = GetDatabaseTable("Select * from AbsenceReasonsList where code =" & ToSqLTextOLE(c, "String"), dcSchool)
        If dt Is Nothing OrElse dt.Rows.Count = 0 Then
            Return ""

        End If
        If Not dt.Rows(0)("Counted") Then
            Return ""
        End If
        ' Absent is tested before Lates, so a row with both flags gives "A" or "U", never "L".
        If dt.Rows(0)("Absent") Then
            If dt.Rows(0)("Authorised") Then
                Return "A"
            Else
                Return "U"
            End If

        End If
        If dt.Rows(0)("Lates") Then
            Return "L"
        End If
        Return ""

    End Function
#End Region

    Public Function SendEmail(addFrom As String, addTo As String, addBcc As String, addCc As String, addTitle As String, addMessage As String, Optional att As String = "", Optional p As String = "", Optional UseBulkMailServer As Boolean = True)


        Dim e As EmailClass
        If UseBulkMailServer Then
            e = New EmailClass("", 25)
        Else
            e = New EmailClass(MailServer, MailPort)
        End If
        ' The caller gets an empty string on success or the exception text on failure, so an empty
        ' result is the success test.
        Try
            e.SendMailMessage(addFrom, addTo, addBcc, addCc, addTitle, addMessage, att, p, True)
        Catch ex As Exception
            Return ex.Message
        End Try
        Return ""
    End Function
    ''' <summary>
    ''' Each first-column value is wrapped in so and sc and followed by a comma. For example, rows 1
    ''' and 2 with "[" and "]" give "[1],[2],", and the trailing comma is then cut off to give
    ''' "[1],[2]".
    ''' </summary>
    Public Function PivotHeaders(ByVal SQL As String, ByVal dc As Global.System.Data.SqlClient.SqlConnection, ByVal so As String, ByVal sc As String) As String
        Dim dt As DataTable
        dt = GetDatabaseTable(SQL, dc)
        PivotHeaders = ""
        If dt Is Nothing OrElse dt.Rows.Count = 0 Then
            Return ""
        End If
        For i As Integer = 0 To dt.Rows.Count - 1
            PivotHeaders = PivotHeaders & so & dt.Rows(i)(0) & sc & ","
        Next

        If PivotHeaders > "" Then
            PivotHeaders = Mid(PivotHeaders, 1, PivotHeaders.Length - 1)

            Return PivotHeaders
        End If
        Return ""
    End Function
    ''' <summary>
    ''' Same result as the SqlConnection overload, reading through an OleDb connection.
    ''' </summary>
    Public Function PivotHeaders(ByVal SQL As String, ByVal dc As Global.System.Data.OleDb.OleDbConnection, ByVal so As String, ByVal sc As String) As String
        Dim dt As DataTable
        dt = GetDatabaseTable(SQL, dc)
        PivotHeaders = ""
        If dt Is Nothing OrElse dt.Rows.Count = 0 Then
            Return ""
        End If
        For i As Integer = 0 To dt.Rows.Count - 1
            PivotHeaders = PivotHeaders & so & dt.Rows(i)(0) & sc & ","
        Next

        If PivotHeaders > "" Then
            PivotHeaders = Mid(PivotHeaders, 1, PivotHeaders.Length - 1)

            Return PivotHeaders
        End If
        Return ""
    End Function
    Public Function Encrypt256(ByVal t As String) As String
        Dim s As System.Security.Cryptography.SHA256 = New System.Security.Cryptography.SHA256Managed
        Dim input As Byte()
        Dim Output As Byte()
        ' The text is turned into bytes with the system default code page, so text outside that
        ' code page can hash differently on machines set up differently.
        input = System.Text.Encoding.Default.GetBytes(t)
        Output = s.ComputeHash(input)
        ' BitConverter writes pairs such as "A1-FF"; removing the dashes leaves 64 uppercase hex
        ' characters.
        Return Regex.Replace(BitConverter.ToString(Output), "-", "")
    End Function
    Public Function PasteIntoGrid(ByVal g As DataGridView)
        Dim iCol As Integer = g.CurrentCell.ColumnIndex
        Dim iRow As Integer = g.CurrentCell.RowIndex

        Dim ClipText As String = Clipboard.GetText()
        ' Rows split on CR and cells split on Tab are written starting at the current cell, moving
        ' right and down.
        Dim ClipRows() As String = ClipText.Split(New Char() {ControlChars.Cr})

        Try
            ' Text ending in CRLF leaves a lone LF as the last piece after the split, so that
            ' piece is dropped rather than pasted as an extra row.
            If ClipRows(ClipRows.Length - 1) = ControlChars.Lf Then
                ReDim Preserve ClipRows(ClipRows.Length - 2)
            End If

            For i As Integer = 0 To ClipRows.Length - 1
                ' The whole paste must fit below the current row. The check runs before the first
                ' row is written, so an oversized paste changes nothing.
                If g.Rows.Count - iRow < ClipRows.Length Then
                    MsgBox("Not enough rows to paste into")
                    Return False
                End If
                Dim s() As String = ClipRows(i).Split(ControlChars.Tab)
                For j As Integer = 0 To s.Length - 1
                    If s(j).ToString.Contains(ControlChars.Lf) Then
                        ' Every row after the first begins with the LF left over from CRLF, which
                        ' is removed here.
                        s(j) = s(j).ToString.Replace(ControlChars.Lf, "")
                    End If
                    g.Item(j + iCol, i + iRow).Value = s(j)

                    ' In the staff KA grid, each pasted cell goes through the same validation
                    ' handler as a typed edit.
                    Select Case g.Parent.GetType.Name
                        Case "frmStaffKAs"
                            Select Case g.Name
                                Case "dgvKA"
                                    Call frmStaffKAs.dgvKA_CellValidated(g, New DataGridViewCellEventArgs(j + iCol, i + iRow))
                                Case Else
                            End Select
                        Case Else

                    End Select

                Next
            Next

        Catch ex As Exception
            MessageBox.Show("Error pasting in data")

        End Try

        Return True


    End Function
    Public Function AdjustForBreaks(ByVal p As Integer, ByVal b As Boolean, ByVal d As Integer) As Integer

        If b = False Then
            Return p + 1
        Else
            ' The query lists teaching lessons for day d's pattern in lesson order. It is passed
            ' to LookUpInfo with column 0 and p to choose the returned period.
            Return CInt(LookUpInfo("Select lessons.lesson from  lessons inner join days on lessons.patternid=days.lessonpatternid where lessons.teachingperiod=true and  days.dayid=" & d & " order by lessons.lesson", 0, p, dcSchool))
        End If

    End Function

    'used to populate checkboxes
    Public Function FillSecurity(ByVal s As String, ByVal c As CheckedListBox) As Boolean

        ' For example, "/3/5/" is trimmed to "3/5". Then 3 and 5 are each moved to the top and
        ' checked, so the list starts 5, 3 and the unchecked levels follow in table order.
        Dim i As Integer
        c.Items.Clear()
        'used to store security level information
        Dim SecText As String
        SecText = s
        'populates the checkbox with an ordered list of security levels
        FillListControl(c, "select securitylevel from securitylevel order by securitylevel", dcSchool, 0)

        'Strips the slashes from beginning and end of string
        SecText = SecText.TrimStart("/").TrimEnd("/")

        'inserts numbers and removes slashes from the beginning of the text
        'finishes when no slashes remain
        Do While SecText.Contains("/")
            'tries to get number from items between slashes
            If Not Mid(SecText, 1, InStr(SecText, "/") - 1) = "" Then
                If IsNumeric(Mid(SecText, 1, InStr(SecText, "/") - 1)) Then
                    i = CInt(Val(Mid(SecText, 1, InStr(SecText, "/") - 1)))
                    ' A level already in the list is moved rather than added again. A level
                    ' missing from the table is still inserted and checked.
                    If c.Items.Contains(i) Then
                        c.Items.RemoveAt(c.Items.IndexOf(i))
                        c.Items.Insert(0, i)
                    Else
                        c.Items.Insert(0, i)
                    End If
                    c.SetItemChecked(c.Items.IndexOf(i), True)
                End If
            End If
            ' Drops the segment just handled together with its slash.
            SecText = Mid(SecText, InStr(SecText, "/") + 1)
        Loop
        ' The text after the last slash, or the whole string if it has no slash, is handled here
        ' because the loop stops once no slash remains.
        If IsNumeric(SecText) Then
            i = CInt(Val(SecText))
            If c.Items.Contains(i) Then
                c.Items.RemoveAt(c.Items.IndexOf(i))
                c.Items.Insert(0, i)
            Else
                c.Items.Insert(0, i)
            End If
            c.SetItemChecked(c.Items.IndexOf(i), True)
        End If
        Return True
    End Function

#Region "Test Function"
    Public Function UrlIsValid(ByVal url As String) As Boolean
        Dim lReturn As Boolean = False
        Dim strLongUrl = url
        If strLongUrl.ToLower.StartsWith("www.") Then strLongUrl = "http://" + strLongUrl
        Dim Response As System.Net.HttpWebResponse = Nothing
        Try
            Dim request As System.Net.HttpWebRequest
            request = DirectCast(System.Net.WebRequest.Create(strLongUrl), System.Net.HttpWebRequest)
            ' HttpWebRequest throws on error status codes and on network failures, so True means a
            ' successful response arrived.
            Response = DirectCast(request.GetResponse(), System.Net.HttpWebResponse)
            lReturn = True
        Catch
            lReturn = False
        Finally
            ' The response is closed to release the connection on both paths.
            If Response IsNot Nothing Then Response.Close()
        End Try

        Return lReturn
    End Function
#End Region


End Module
