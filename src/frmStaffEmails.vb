''' <summary>
''' Shows a log of sent emails in a list and renders the selected message's HTML in an embedded
''' browser. RefreshList queries the emaillog table for either the current staff code's messages
''' (mode S) or every staff member's (mode A), optionally limited to the date picked on the
''' calendar, and fills lstEmails together with the ID list l. Selecting an entry writes its
''' messagecontent to a temporary HTML file, which the browser then opens. curfile tracks that one
''' file, so the next selection or the form closing deletes it. Toggling the date filter or changing
''' the calendar date rebuilds the list.
''' </summary>
Public Class frmStaffEmails
    ''' <summary>
    ''' Listing mode: S lists the current staff code's emails and A lists all of them; any other
    ''' value leaves the list unfilled.
    ''' </summary>
    Dim EmailType As String = "S"
    ''' <summary>
    ''' Email log IDs in the same order as the lstEmails items, so a list index maps directly to an
    ''' emaillogID.
    ''' </summary>
    Dim l As New List(Of Integer)
    Dim curfile As String
    Dim curID As Integer
    Private Sub frmStaffEmails_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If curfile > "" AndAlso IO.File.Exists(curfile) Then
            IO.File.Delete(curfile)
        End If
    End Sub
    Private Sub frmStaffEmails_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A non-empty StartFlag replaces the default S mode before the first listing.
        If StartFlag > "" Then EmailType = StartFlag
        RefreshList()
    End Sub

    Private Sub WebBrowser1_DocumentCompleted(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles WebBrowser1.DocumentCompleted

    End Sub

    Private Sub lstEmails_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstEmails.SelectedIndexChanged
        If lstEmails.SelectedIndex < 0 Then Exit Sub
        ' Relies on l staying aligned with the list items that RefreshList just loaded.
        curID = l(lstEmails.SelectedIndex)
        ' A failed delete of the previous file is swallowed, so the new selection still loads.
        If curfile > "" Then
            Try
                If IO.File.Exists(curfile) Then IO.File.Delete(curfile)
            Catch ex As Exception
            End Try

        End If

        Try
            If Not IO.Directory.Exists(My.Computer.FileSystem.CurrentDirectory & "\TempWebFolder") Then IO.Directory.CreateDirectory(My.Computer.FileSystem.CurrentDirectory & "\TempWebFolder")
            If IO.Directory.Exists(My.Computer.FileSystem.CurrentDirectory & "\TempWebFolder") Then
                ' The name combines the staff code with the current time to the minute, using the
                ' 12-hour hh. Two selections within the same minute therefore reuse one file name,
                ' and the StreamWriter overwrites it.
                curfile = My.Computer.FileSystem.CurrentDirectory & "\TempWebFolder\TempWeb" & stffcode & Format(Now, "ddMMMyyyy-hhmm") & ".html"
                Using sw As New IO.StreamWriter(curfile)
                    ' Appending an empty string means a Nothing lookup result is written as an
                    ' empty page.
                    sw.Write(LookUpInfo("Select messagecontent from emaillog where emaillogid= " & curID, 0, 0, dcSchool) & "")
                End Using
                WebBrowser1.Navigate(curfile)
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Staff Emails", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub RefreshList()
        Select Case EmailType
            Case "S"

                FillListControlwithID(lstEmails, "Select emaillogID,emaildate & ' ' & iif( subject Is null , '' , Subject  ) & ': ' & recipientname & ' (' & Result & ')' " &
                                    "from emaillog where stffcode = " & ToSqLTextOLE(stffcode, "String") & IIf(chkDates.Checked, " AND emaildate = " & ToSqLTextOLE(calDate.SelectionStart, "Date"), "") & " order by emaildate desc ,Subject&'',recipientname,emaildate desc", dcSchool, 1, l)
                Dim t As DataTable = GetDatabaseTable("Select distinct emaildate as d from emaillog where stffcode = " & ToSqLTextOLE(stffcode, "String") & " order by emaildate", dcSchool)
                ' Selecting the first item raises SelectedIndexChanged, which loads that email
                ' into the browser.
                If lstEmails.Items.Count > 0 Then lstEmails.SelectedIndex = 0

                ' Each distinct send date for this staff code is bolded on the calendar, and
                ' UpdateBoldedDates redraws it once after all of them are added.
                If Not t Is Nothing AndAlso t.Rows.Count > 0 Then
                    Dim dt(t.Rows.Count - 1) As Date
                    For j As Integer = 0 To t.Rows.Count - 1
                        dt(j) = t.Rows(j).Item("d")
                        calDate.AddBoldedDate(dt(j))
                    Next
                    calDate.UpdateBoldedDates()

                End If
            Case "A"
                ' All-staff mode prefixes each entry with its staff code and does not bold
                ' calendar dates.
                FillListControlwithID(lstEmails, "Select emaillogID,stffcode & ': ' & emaildate & ' ' & iif( subject Is null , '' , Subject ) & ': ' & recipientname & ' (' & Result & ')'  from emaillog  " &
                                    IIf(chkDates.Checked, " WHERE emaildate = " & ToSqLTextOLE(calDate.SelectionStart, "Date"), "") & " order by emaildate desc ,Subject&'',recipientname,emaildate desc", dcSchool, 1, l)
                If lstEmails.Items.Count > 0 Then lstEmails.SelectedIndex = 0
        End Select
    End Sub

    Private Sub chkDates_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDates.CheckedChanged
        RefreshList()
    End Sub

    Private Sub calDate_DateChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles calDate.DateChanged
        RefreshList()
    End Sub
End Class
