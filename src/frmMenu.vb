' Declares the controls, components and fields of the main menu form, plus the two netapi32 entry
' points it can call. The controls are declared Friend WithEvents so handlers elsewhere in the
' partial class can attach with Handles clauses. The constructor runs InitializeComponent before
' anything else. Dispose releases the designer's component container before the base form tears
' itself down. Several fields are set where they are declared, so they are not Nothing when the
' form is first constructed.
Imports EvbeTo.clsADO
Imports EvbeTo.GlobalProcedures
Imports EvbeTo.GlobalVariables
Imports System.Threading
Imports Microsoft.VisualBasic.CallType
Imports System.Windows.Forms
Imports System.Security.Cryptography
Imports System.Runtime.InteropServices
Imports Microsoft.Win32
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMenu
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents ToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents PrefectMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SeeTodaysDetentionListToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GiveADetentionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' BackgroundWorker raises DoWork on a thread-pool thread, so that handler must not touch these
    ''' controls directly. RunWorkerCompleted and ProgressChanged come back on the UI thread when
    ''' the worker was started from it; the same applies to bwEmail.
    ''' </summary>
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents mnuSetupold As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSetupSystemold As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsButtons As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRoomTimetables As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pnlStandard As System.Windows.Forms.Panel
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SaveAsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents toolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UndoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RedoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PasteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SelectAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CustomizeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OptionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContentsToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IndexToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SearchToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AboutToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WindowsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSetupBasic As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsID As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tslblWeek As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsProgress As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents tslblDayLesson As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents hpMenu As System.Windows.Forms.HelpProvider
    ''' <summary>
    ''' A Windows Forms Timer ticks on the UI thread, so its Tick handler can update controls
    ''' directly but blocks the form for as long as it runs; the same holds for tmrMessages,
    ''' tmrClose and Timer2.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents imlButtons As System.Windows.Forms.ImageList
    Friend WithEvents gbOpen As System.Windows.Forms.Panel
    Friend WithEvents tsPeriod As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents calDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents gbStandard As System.Windows.Forms.Panel
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents lblMessage As System.Windows.Forms.Label
    Friend WithEvents tmrMessages As System.Windows.Forms.Timer
    Friend WithEvents lblMessages As System.Windows.Forms.Label
    Friend WithEvents bwEmail As System.ComponentModel.BackgroundWorker
    Friend WithEvents tmrClose As System.Windows.Forms.Timer
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton

    ''' <summary>
    ''' Starts as a one-element array holding an empty string rather than Nothing, so Length is 1
    ''' and index 0 can be read before any real data is loaded.
    ''' </summary>
    Public strDictArray() As String = {""}
    Public PrivilegeList As New List(Of String)
    Public Privilege As Integer
    ''' <summary>
    ''' Defaults to True when the form is created and stays True until some code clears it.
    ''' </summary>
    Public firstmenu As Boolean = True
    Public BookingOveride As Boolean
#Region "Properties"

    ''' <summary>
    ''' Created together with frmMenu, so the registration form exists, and its events can be
    ''' handled here, before it is ever shown.
    ''' </summary>
    Private WithEvents f2 As New frmStaffFormRegistration
#End Region

    Private tabselect As String
    ''' <summary>
    ''' Created empty at construction, as is DiaryEvents, so Rows.Count reads 0 without a Nothing
    ''' check.
    ''' </summary>
    Private dtStaff As New DataTable
    Public SendingPrintingProcess As String
    Private validlicence As Boolean
#Region "Import from windows"
    ''' <summary>
    ''' NetRemoteTOD fills BufferPtr with a system-allocated time-of-day structure for ServerName,
    ''' where Nothing means the local machine. Only a zero return means success, and only then is
    ''' the pointer valid to read.
    ''' </summary>
    <DllImport("netapi32", EntryPoint:="NetRemoteTOD", ExactSpelling:=True, CharSet:=CharSet.Unicode, SetLastError:=True)> _
    Private Shared Function NetRemoteTOD(<MarshalAs(UnmanagedType.LPWStr)> ByVal ServerName As String, ByRef BufferPtr As IntPtr) As Integer       'Returns 0 if success, or an error code if failed.
    End Function

    ''' <summary>
    ''' Each buffer returned by NetRemoteTOD must be passed here once its contents have been copied
    ''' out, or the unmanaged memory leaks. The pointer must not be read after this call.
    ''' </summary>
    <DllImport("netapi32", EntryPoint:="NetApiBufferFree", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
    Private Shared Function NetApiBufferFree(ByVal Buffer As IntPtr) As Integer       'Returns 0 if success, or an error code if failed.
    End Function
#End Region
    Private DiaryEvents As New DataTable
    Private DiaryEventsCount As Integer
    Private closingflag As Boolean
    Private closingflag2 As Boolean
    Dim stafftype As String
    Dim emailcount As Integer
    ''' <summary>
    ''' connectioncount starts at 0 and ProblemMessage at an empty string, so incrementing and
    ''' concatenation work before any other assignment.
    ''' </summary>
    Dim connectioncount As Integer = 0
    Dim ProblemMessage As String = ""

    ''' <summary>
    ''' InitializeComponent has to run first so that every WithEvents control exists before any
    ''' handler or later setup touches it.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes MyBase.Dispose run even if disposing a component throws. When
        ' disposing is False, which is the finalizer path, the managed container is left alone.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
