' Drives the status strip from the email background worker. When the failure message contains
' 5.7.1, it clears the stored password, asks for a new one and reruns the worker. One timer tries
' time servers in order until a date is returned, stores that date and stops; if none answers, it
' ends the application. Another timer ends the application on its second tick. A button opens the
' students form with start flag A.
Imports System.ServiceModel
Imports System.Net.Mime
Imports System.Runtime.InteropServices
Imports System.ComponentModel
Imports System.Net.NetworkInformation
Imports System.Security.Permissions
Imports System.Security.Principal

Partial Public Class frmMenu
    Inherits System.Windows.Forms.Form

    Private Sub bwEmail_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles bwEmail.ProgressChanged
        tsProgress.Maximum = emailcount

        ' ProgressPercentage is scaled back to a count of emails: with emailcount 40 at 25
        ' percent, Int(0.25 * 40) gives 10, which is shown only while it does not exceed the bar's
        ' maximum.
        If Int(e.ProgressPercentage / 100 * emailcount) <= tsProgress.Maximum Then
            tsProgress.Value = Int(e.ProgressPercentage / 100 * emailcount)
            tslblDayLesson.Text = "Emails being sent: " & Int(e.ProgressPercentage / 100 * emailcount) & " done"


        End If

    End Sub

    Private Sub bwEmail_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bwEmail.RunWorkerCompleted
        tsProgress.Value = 0
        tslblDayLesson.Text = emailcount & " email" & IIf(emailcount = 1, "", "s") & " sent"

        If ProblemMessage > "" Then
            ' Any other non-empty ProblemMessage is shown cut to its first 1024 characters, and an
            ' empty one leaves only the sent count on the label.
            If ProblemMessage.Contains("5.7.1") Then  'password is incorrect
                MsgBox("Your password may have been changed recently. Please re-enter your email password", MsgBoxStyle.Critical, "Problems with sending emails")
                'delete password
                ExecuteQuery("Update Staff set EmailPassword = " & ToSqLTextOLE("", "String") & " where stffcode= " & ToSqLTextOLE(stffcode, "String") & " and domain = " & ToSqLTextOLE(System.Environment.UserDomainName, "String"), dcSchool, False)
                'reset the password
                Dim dlgPassword As New dlgPasswordEntry
                dlgPassword.ShowDialog(Me)
                If dlgPassword.DialogResult = Windows.Forms.DialogResult.OK Then
                    emailpassword = dlgPassword.txtpassword.Text
                    ' The whole send is rerun with the new password, but only when the dialog
                    ' returns OK.
                    bwEmail.RunWorkerAsync()
                End If


            Else

                MsgBox(Mid(ProblemMessage, 1, 1024), MsgBoxStyle.Critical, "Problems with sending emails")
            End If

        End If

    End Sub


    Private Sub tmrClose_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrClose.Tick
        ' The first tick only sets closingflag2, so End runs on the following tick, one timer
        ' interval later.
        If closingflag2 Then End Else closingflag2 = True

    End Sub

    Private Sub Timer2_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer2.Tick

        Dim server As String
        Dim serverDate As Date

        For Each server In New String() {"0.uk.pool.ntp.org", "1.uk.pool.ntp.org", "2.uk.pool.ntp.org", "3.uk.pool.ntp.org"}
            serverDate = GetNetRemoteTOD(server, "S"c)
            ' The first server giving a date that is not Nothing wins, and the timer is disabled
            ' so the lookup is not repeated.
            If serverDate <> Nothing Then
                dServerDate = serverDate

                Timer2.Enabled = False
                Exit Sub
            End If
        Next

        'No servers at all available. So exit the application.

        MsgBox("No Network Access. Unable to Verify Licence. Exiting")
        End
    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim frm As New frmStudentsShow

        frm.StartFlag = "A"
        frm.Show()

    End Sub

   Structure TIME_OF_DAY_INFO

    Dim tod_elapsedt As Int32
    Dim tod_msecs As Int32
    Dim tod_hours As Int32
    Dim tod_mins As Int32
    Dim tod_secs As Int32
    Dim tod_hunds As Int32
    Dim tod_timezone As Int32
    Dim tod_tinterval As Int32
    Dim tod_day As Int32
    Dim tod_month As Int32
    Dim tod_year As Int32
    Dim tod_weekday As Int32

End Structure

End Class
