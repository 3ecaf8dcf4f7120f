' Supplies the main menu form's server-based time lookup, its startup folder, a shutdown check on
' activation and the exit handling. The time lookup asks a named server for its clock through the
' Windows NetRemoteTOD API and falls back by mode when that fails. Each activation looks for a
' close.xxx file beside the executable and, once per run, switches from the messages timer to the
' close timer. Closing the form cancels the background workers and asks first if emails are still
' sending.
Imports System.Data.OleDb
Imports System.Net.Mail
Imports System.ComponentModel
Imports System.IO
Imports System.Threading
Imports System.Net.Mime
Imports System.Web
Imports Microsoft.VisualBasic
Imports System.Data.SqlClient
Imports System.Runtime.InteropServices
Imports EvbeTo.WeeklyDataReaderDataSetTableAdapters
Imports EvbeTo.BWDataReaderDataSetTableAdapters
Imports EvbeTo.BWSetDataDataSetTableAdapters



Partial Public Class frmMenu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Mode "S" returns Nothing on failure; any other mode returns today's date at midnight.
    ''' </summary>
    Public Function GetNetRemoteTOD(ByVal strServerName As String, Optional ByVal m As Char = Nothing) As Date  'used to get time independent of users clock

        Try
            Dim lBuffPtr As IntPtr, lRetVal As Int32
            Dim strTime As String
            Dim tinfo As TIME_OF_DAY_INFO

            strServerName += vbNullChar 'terminate with a null character

            lRetVal = NetRemoteTOD(strServerName, lBuffPtr) 'API call requires a server name
            If lRetVal = 0 Then 'EQUALS SUCCESS 
                tinfo = Marshal.PtrToStructure(lBuffPtr, GetType(TIME_OF_DAY_INFO))
                ' The buffer is freed only after its structure has been copied out.
                Call NetApiBufferFree(lBuffPtr)
                ' The server reports UTC plus its offset in minutes; for example, hours 14, mins
                ' 30 and offset -60 give TimeSerial(14, 90, secs), which rolls over to 15:30.
                strTime = DateSerial(tinfo.tod_year, tinfo.tod_month, tinfo.tod_day) & " " & TimeSerial(tinfo.tod_hours, tinfo.tod_mins - tinfo.tod_timezone, tinfo.tod_secs)
                Dim currenttime As Date = CDate(strTime) 'create a new value for date format
                Return currenttime 'return time
            Else
                If m = "S" Then
                    Return Nothing
                Else
                    Return Now.Date
                End If
            End If
        Catch
            If m = "S" Then
                Return Nothing
            Else
                Return Now.Date
            End If
        End Try
    End Function

    Private Function AppPath() As String
        Return Application.StartupPath.TrimEnd("\"c)
    End Function


    Private Sub frmMenu_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' The separator replacement applies only to the "\close.xxx" literal.
        If File.Exists(Application.StartupPath + "\close.xxx".Replace("\", IO.Path.DirectorySeparatorChar)) And closingflag = False Then
            ' Setting the flag keeps later activations from repeating the shutdown setup.
            closingflag = True
            lblMessages.Text = "Application Closing. Please try again in 20 minutes"
            lblMessages.TextAlign = ContentAlignment.MiddleCenter
            lblMessages.BackColor = Color.Red
            tmrMessages.Enabled = False
            tmrClose.Enabled = True
            Exit Sub
        ElseIf closingflag = False Then
            tmrMessages.Enabled = True
        End If
    End Sub

    Private Sub frmMenu_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If bwEmail.IsBusy Then
            ' DefaultButton3 makes Cancel the default, and both No and Cancel keep the form open.
            If MsgBox("Emails are still being sent. Do you wish to cancel the remaining emails and exit?", MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Exclamation Or MsgBoxStyle.DefaultButton3) = MsgBoxResult.Yes Then
                ' CancelAsync throws unless cancellation support is enabled first.
                bwEmail.WorkerSupportsCancellation = True
                bwEmail.CancelAsync()
                BackgroundWorker1.WorkerSupportsCancellation = True
                BackgroundWorker1.CancelAsync()
            Else
                e.Cancel = True
            End If
        Else
            BackgroundWorker1.WorkerSupportsCancellation = True
            BackgroundWorker1.CancelAsync()
            End
        End If

    End Sub

End Class
