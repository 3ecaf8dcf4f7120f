' Holds the designer side of a Windows Forms form that derives from SAForm. The control fields are
' declared WithEvents, so handler methods in other parts of this partial class can attach to them
' through Handles clauses. A group of private and public fields keeps form state: lists, a string
' dictionary, a change flag and position values that every method of the class shares. The
' constructor calls InitializeComponent, and Dispose releases the designer's component container
' before passing the call to the base form.
Imports System.Data.SqlClient
Imports System.Web
Imports System.Windows.Forms.DataVisualization.Charting

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmTimetablingSummary
    Inherits SAForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base Dispose still runs even if disposing the component
        ' container throws.
        Try
            ' The container is released only on an explicit Dispose (disposing True), not during
            ' finalization; the Nothing check covers a form whose container was never created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The same flag is passed on so SAForm and Form can release their own resources in the
            ' same mode.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' With WithEvents, assigning a new control to one of these fields moves any Handles-bound
    ''' handlers to that new control.
    ''' </summary>
    Friend WithEvents tabSummary As System.Windows.Forms.TabControl
    Friend WithEvents tbStaff As System.Windows.Forms.TabPage
    Friend WithEvents dgvTimetableStaff As System.Windows.Forms.DataGridView
    Friend WithEvents lstStaff As System.Windows.Forms.ListBox
    Friend WithEvents tbStaffSummary As System.Windows.Forms.TabPage
    Friend WithEvents tbRooms As System.Windows.Forms.TabPage
    Friend WithEvents dgvTimetableRooms As System.Windows.Forms.DataGridView
    Friend WithEvents lstRooms As System.Windows.Forms.ListBox
    Friend WithEvents chkBreak As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents dgvResponsibilities As System.Windows.Forms.DataGridView
    Friend WithEvents dgvSpread As System.Windows.Forms.DataGridView
    Friend WithEvents mnuResponsibilities As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuAddResponsibility As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRemoveResponsibility As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents chkOption As System.Windows.Forms.CheckBox
    Friend WithEvents scStaff As System.Windows.Forms.SplitContainer
    Friend WithEvents lblPeriods As System.Windows.Forms.Label
    Friend WithEvents tbClassSummary As System.Windows.Forms.TabPage
    Friend WithEvents chkRed As System.Windows.Forms.CheckBox
    Friend WithEvents chkAmber As System.Windows.Forms.CheckBox
    Friend WithEvents chkGreen As System.Windows.Forms.CheckBox
    Friend WithEvents mnuRooms As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tbStudents As System.Windows.Forms.TabPage
    Friend WithEvents dgvStudents As System.Windows.Forms.DataGridView
    Friend WithEvents UcStudentSearch1 As EvbeTo.ucStudentSearch
    Friend WithEvents pbrClassSummary As System.Windows.Forms.ProgressBar
    Friend WithEvents tbProblems As System.Windows.Forms.TabPage
    Friend WithEvents scProblems As System.Windows.Forms.SplitContainer
    Friend WithEvents sc1 As System.Windows.Forms.SplitContainer
    Friend WithEvents dgvSplit As System.Windows.Forms.DataGridView
    Friend WithEvents dgvNoRoom As System.Windows.Forms.DataGridView
    Friend WithEvents sc2 As System.Windows.Forms.SplitContainer
    Friend WithEvents dgvStaffClash As System.Windows.Forms.DataGridView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents chkRoomless As System.Windows.Forms.CheckBox
    Friend WithEvents chkRoomClashes As System.Windows.Forms.CheckBox
    Friend WithEvents gbRooms As System.Windows.Forms.GroupBox
    Friend WithEvents butRoomSwap As System.Windows.Forms.Button
    Friend WithEvents butClassRoomClear As System.Windows.Forms.Button
    Friend WithEvents lstFilledRooms As System.Windows.Forms.ListBox
    Friend WithEvents lstRoomClasses As System.Windows.Forms.ListBox
    Friend WithEvents chkSubjectRooms As System.Windows.Forms.CheckBox
    Friend WithEvents tbMeetings As System.Windows.Forms.TabPage
    Friend WithEvents lstFree As System.Windows.Forms.ListBox
    Friend WithEvents lstFacs As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ListBox2 As System.Windows.Forms.ListBox
    Friend WithEvents lstDeps As System.Windows.Forms.ListBox
    Friend WithEvents chkStaffClashes As System.Windows.Forms.CheckBox

    Private currentResponsibility As DataGridViewCell
    ''' <summary>
    ''' These lists are created with the instance, so they start empty and are never Nothing when
    ''' first read.
    ''' </summary>
    Dim lRes As New List(Of Integer)
    Dim lTTR As New List(Of Integer)
    Dim lRooms As New List(Of Integer)
    'DataGridViews for Staff Accreditation Summary Map and Spreadsheet 
    Private dgvStaffSummary As DataGridView
    ''' <summary>
    ''' Not declared WithEvents, so handlers for this grid must be attached with AddHandler; the
    ''' field stays Nothing until code assigns it.
    ''' </summary>
    Private dgvClassSummary As DataGridView
    ''' <summary>
    ''' It starts empty and uses the default case-sensitive string comparer, so Add with a key that
    ''' is already present throws, while the indexer overwrites it.
    ''' </summary>
    Dim scDictionary As New Dictionary(Of String, String)
    ''' <summary>
    ''' Because it starts True, the first check of this flag treats the data as changed.
    ''' </summary>
    Private datachanged As Boolean = True
    ''' <summary>
    ''' Public and created up front, so outside code can add to it straight away without a Nothing
    ''' check.
    ''' </summary>
    Public updatestaff As New List(Of String)
    Private st As String = ""
    Private rm As String = ""
    ''' <summary>
    ''' dy and pd stay 0 until assigned.
    ''' </summary>
    Private dy As Integer
    Private pd As Integer

    ''' <summary>
    ''' InitializeComponent must run here before any caller touches the control fields.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
End Class
