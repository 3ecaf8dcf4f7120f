' Declares the designer half of a registration form built on SAForm: its grid, list, label,
' button, radio button, context menu, split container and check box controls, plus form-level
' state for two DataTables, a current date, a current student string and display codes. The
' constructor runs InitializeComponent to build the controls, and Dispose releases the designer's
' component container before handing off to the base form. The WithEvents declarations let event
' handlers in the form's other partial code attach to these controls by name.
Imports System.Windows.Forms

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmStaffFormRegistration
    Inherits SAForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents dgvAttend As System.Windows.Forms.DataGridView
    Friend WithEvents lstRegGroups As System.Windows.Forms.ListBox
    Friend WithEvents lblDate As System.Windows.Forms.Label
    Friend WithEvents butFillAll As System.Windows.Forms.Button
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AMComment As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PMComment As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents STUDCODE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cmsAbsences As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuLAs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents butRegReturn As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rbYear As System.Windows.Forms.RadioButton
    Friend WithEvents rbHalfTerm As System.Windows.Forms.RadioButton
    Friend WithEvents rbWeek As System.Windows.Forms.RadioButton
    Friend WithEvents rbDay As System.Windows.Forms.RadioButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuCodes As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents scAttend As System.Windows.Forms.SplitContainer
    Friend WithEvents butCodesClose As System.Windows.Forms.Button
    Friend WithEvents dgvCodes As System.Windows.Forms.DataGridView
    Friend WithEvents chkLock As System.Windows.Forms.CheckBox
    Friend WithEvents butHome As System.Windows.Forms.Button

    ''' <summary>
    ''' The two DataTables, CurDate and CurStud have no initialiser, so they hold Nothing or the
    ''' default date until other code assigns them.
    ''' </summary>
    Dim Regcodes As DataTable
    Dim Regclass As DataTable
    Dim CurDate As Date
    Dim CurStud As String
    ''' <summary>
    ''' displaycode starts as "d", while olddisplaycode has no initial value and holds Nothing until
    ''' it is first assigned.
    ''' </summary>
    Dim displaycode As String = "d"
    Dim olddisplaycode As String
    ''' <summary>
    ''' The tick count is read from the clock once per form instance, when field initialisers run
    ''' during construction.
    ''' </summary>
    Dim z As Long = Now.Ticks

    ''' <summary>
    ''' The WithEvents control fields are declared without instances, so they stay Nothing until
    ''' InitializeComponent assigns them here; code that touches a control must not run before this
    ''' call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form's Dispose still runs if disposing the
        ' component container throws.
        Try
            ' Managed components are released only when disposing is True; on the finaliser path
            ' (False) they are left alone, and a form with no designer components skips this step
            ' because components is Nothing.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
