' Declares the fields of a Windows Forms form derived from EvbeTo.SAForm. They hold WithEvents
' references to its group boxes, buttons, labels, review grid and context menus, along with
' private working state: id lists, a table of field controls, an OLE DB connection and a loaded
' flag. The constructor runs InitializeComponent, and Dispose releases the component container
' before handing off to the base form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmSetupWizard
    Inherits EvbeTo.SAForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods bind to these controls' events with Handles clauses, and assigning a
    ''' different control to one of these fields moves those handlers to the new control.
    ''' </summary>
    Friend WithEvents gbSort As System.Windows.Forms.GroupBox
    Friend WithEvents rbName As System.Windows.Forms.RadioButton
    Friend WithEvents rbPriority As System.Windows.Forms.RadioButton
    Friend WithEvents chkTeachingSubjects As System.Windows.Forms.CheckBox
    Friend WithEvents mnuLessons As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuAddLessonAbove As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAddLessonBelow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRemoveLesson As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAddBreak As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAddLunch As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAddBeforeSchool As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAddAfterSchool As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents gbSixthFormMatrix As System.Windows.Forms.GroupBox
    Friend WithEvents gbBlocks As System.Windows.Forms.GroupBox
    Friend WithEvents gbStaffSubjects As System.Windows.Forms.GroupBox
    Friend WithEvents lblStaffSubjects As System.Windows.Forms.Label
    Friend WithEvents butStaffSubjectChange As System.Windows.Forms.Button
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents lblBlocks As System.Windows.Forms.Label
    Friend WithEvents butBlocksChange As System.Windows.Forms.Button
    Friend WithEvents lblVIMatrix As System.Windows.Forms.Label
    Friend WithEvents butVIMatrix As System.Windows.Forms.Button
    Friend WithEvents lblOverview As System.Windows.Forms.Label
    Friend WithEvents butOverview As System.Windows.Forms.Button
    Friend WithEvents lblAdmin As System.Windows.Forms.Label
    Friend WithEvents butAdmin As System.Windows.Forms.Button
    Friend WithEvents lblSummary As System.Windows.Forms.Label
    Friend WithEvents butSummary As System.Windows.Forms.Button
    Friend WithEvents lblPopulate As System.Windows.Forms.Label
    Friend WithEvents butPopulate As System.Windows.Forms.Button
    Friend WithEvents lblFitBlocks As System.Windows.Forms.Label
    Friend WithEvents butFitBlocks As System.Windows.Forms.Button
    Friend WithEvents lblAssign As System.Windows.Forms.Label
    Friend WithEvents butAssign As System.Windows.Forms.Button
    Friend WithEvents lblReviews As System.Windows.Forms.Label
    Friend WithEvents dgvReviews As System.Windows.Forms.DataGridView
    Friend WithEvents mnuSubjects2 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuSubjectAdd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSubjectRemove As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents butReviewRemove As System.Windows.Forms.Button
    Friend WithEvents butReviewAdd As System.Windows.Forms.Button
    Friend WithEvents butHouseRemove As System.Windows.Forms.Button
    Friend WithEvents butHouseAdd As System.Windows.Forms.Button

    ''' <summary>
    ''' This list and the others below declared with New are created along with the form, so they
    ''' start empty rather than Nothing.
    ''' </summary>
    Dim lMaps As New List(Of Integer)
    Dim picChoice As String = ""
    Dim fn As Integer = 0
    Dim TableName As String = ""
    ''' <summary>
    ''' It is declared without a type, so each element is Object. Bounds of 0 to 200 and 0 to 1 give
    ''' 201 rows of 2 slots each.
    ''' </summary>
    Dim fieldbox(200, 1)
    ''' <summary>
    ''' It has the same 201-by-2 shape as fieldbox, and every slot holds Nothing until a Label is
    ''' stored in it.
    ''' </summary>
    Dim fieldlabel(200, 1) As Label
    ''' <summary>
    ''' Being Public, the connection can be set or read from outside the form, and it holds Nothing
    ''' until assigned.
    ''' </summary>
    Public dc As OleDb.OleDbConnection
    Dim lStaff As New List(Of Integer)
    Dim lStudents As New List(Of Integer)
    Private DisplayField As String
    Private OrderField As String
    Private tbl As DataTable
    Private ImportFile As String
    Private CurrentTable As String
    Dim PrimaryKeys As New List(Of String)
    Dim plist As New List(Of Integer)
    Dim CurrentPattern As Integer

    ''' <summary>
    ''' It starts as False in each new form instance.
    ''' </summary>
    Dim LoadedFlag As Boolean = False
    Private CurrentCellvalue As String

    ''' <summary>
    ''' Running InitializeComponent is the constructor's only step.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes MyBase.Dispose run even if disposing the container throws.
        Try
            ' The container is touched only on an explicit dispose (disposing True), not during
            ' finalization. components is checked for Nothing because it is a declared field with
            ' no initializer here.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base form releases its own resources last, receiving the same disposing flag.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
