' Declares a setup form derived from SAForm, holding the controls for editing lessons, day
' patterns, terms, weeks, timetable dates, a pre-test list and a pre-test password. Every control
' field is declared WithEvents, so handlers can bind to it with Handles clauses. The constructor
' does nothing but call InitializeComponent. Private state tracks the day pattern being edited, a
' loaded flag, a cell's earlier value and a list of integers. Disposal releases the component
' container and then always hands off to the base form's Dispose.
Option Explicit On

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmSetupBasics
    Inherits SAForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents fields stay Nothing until assigned; Handles-bound handlers attach or detach
    ''' automatically whenever a new control is assigned to the field.
    ''' </summary>
    Friend WithEvents tbStaff As TabPage
    Friend WithEvents mnuLessons As ContextMenuStrip
    Friend WithEvents mnuAddLessonAbove As ToolStripMenuItem
    Friend WithEvents mnuAddLessonBelow As ToolStripMenuItem
    Friend WithEvents mnuRemoveLesson As ToolStripMenuItem
    Friend WithEvents mnuAddBreak As ToolStripMenuItem
    Friend WithEvents mnuAddLunch As ToolStripMenuItem
    Friend WithEvents txtWeek As TextBox
    Friend WithEvents txtDay As TextBox
    Friend WithEvents txtDayID As TextBox
    Friend WithEvents Label15 As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents mnuDays As ContextMenuStrip
    Friend WithEvents ToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As ToolStripMenuItem
    Friend WithEvents mnuAddBeforeSchool As ToolStripMenuItem
    Friend WithEvents mnuAddAfterSchool As ToolStripMenuItem
    Friend WithEvents chkContinuous As CheckBox
    Friend WithEvents butSync As Button
    Friend WithEvents butEqual As Button
    Friend WithEvents txtDayNumber As TextBox
    Friend WithEvents Label16 As Label
    Friend WithEvents butDayRemove As Button
    Friend WithEvents butDayAdd As Button
    Friend WithEvents dgvTimetableDates As DataGridView
    Friend WithEvents gbTerms As GroupBox
    Friend WithEvents cmbStartWeek As ComboBox
    Friend WithEvents Label19 As Label
    Friend WithEvents Label18 As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents dtpTo As DateTimePicker
    Friend WithEvents dtpFrom As DateTimePicker
    Friend WithEvents butAddTermDays As Button
    Friend WithEvents cmbTerm As ComboBox
    Friend WithEvents Label20 As Label
    Friend WithEvents dgvTerms As DataGridView
    Friend WithEvents butWeekAdd As Button
    Friend WithEvents butWeekTypeRemove As Button
    Friend WithEvents butWeekTypeAdd As Button
    Friend WithEvents butTermRemove As Button
    Friend WithEvents butTermAdd As Button
    Friend WithEvents dgvWeeks As DataGridView
    Friend WithEvents butDateRemove As Button
    Friend WithEvents pbTimetableDates As ProgressBar
    Friend WithEvents txtSchool9 As TextBox
    Friend WithEvents gbSchoolDates As GroupBox
    Friend WithEvents butTimetableDatesDelete As Button
    Friend WithEvents butPreTestRemove As Button
    Friend WithEvents butPreTestAdd As Button
    Friend WithEvents Label21 As Label
    Friend WithEvents lstPreTest As ListBox
    Friend WithEvents butSetPrePassword As Button
    Friend WithEvents chkReveal As CheckBox
    Friend WithEvents Label23 As Label
    Friend WithEvents Label22 As Label
    Friend WithEvents txtPrePassword2 As TextBox
    Friend WithEvents txtPrePassword As TextBox

    Private CurrentPattern As Integer 'Stores the number of the day pattern currently being edited - it relates to the actual number not the row in the data grid view
    ''' <summary>
    ''' Set to False in its declaration, and field initialisers like this one run before the rest of
    ''' the constructor body.
    ''' </summary>
    Private LoadedFlag As Boolean = False

    ''' <summary>
    ''' Holds text rather than a typed value, so any comparison with a new cell value is a string
    ''' comparison.
    ''' </summary>
    Private CurrentCellvalue As String 'Used to record the current value of a cell so that it can be compared to the new one

    ''' <summary>
    ''' Created along with the form, so it starts empty rather than Nothing.
    ''' </summary>
    Private plist As New List(Of Integer)

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block means the base Dispose still runs even if releasing the components
        ' throws.
        Try
            ' Components are released only on an explicit Dispose, when disposing is True, and the
            ' Nothing check skips a container that was never created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base form gets the same disposing flag, so it can tell an explicit Dispose from
            ' finalisation.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
