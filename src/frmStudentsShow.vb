' Declares the controls and the shared state of a form that shows student records, built on SAForm
' and marked with the designer-generated attribute. The controls include grids, tab controls and
' pages, list boxes, text boxes, combo boxes and buttons. Their WithEvents declarations let event
' handlers attach to them through Handles clauses. Below the controls are plain fields for the
' form's methods to share: the student code, day and lesson tables, lists, and file details.
' SetWindowTheme is a Unicode P/Invoke into uxtheme.dll that takes a window handle and two
' strings.
Imports System.Data.SqlClient
Imports System.Drawing.Image
Imports System.IO
Imports System.Runtime.InteropServices

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmStudentsShow
    Inherits SAForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declared Private rather than Friend, so other classes in the assembly cannot reach this grid
    ''' column, while they can reach the Friend controls below.
    ''' </summary>
    Private WithEvents Subjects As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents txtComment As System.Windows.Forms.TextBox
    Friend WithEvents Label78 As System.Windows.Forms.Label
    Friend WithEvents lblHP As System.Windows.Forms.Label
    Friend WithEvents dgvHPs As System.Windows.Forms.DataGridView
    Friend WithEvents butHPsRemove As System.Windows.Forms.Button
    Friend WithEvents cmbHPSubjects As System.Windows.Forms.ComboBox
    Friend WithEvents Label79 As System.Windows.Forms.Label
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents TabControl2 As System.Windows.Forms.TabControl
    Friend WithEvents tabHPGraph As System.Windows.Forms.TabPage
    Friend WithEvents tabHPDetails As System.Windows.Forms.TabPage
    Friend WithEvents dgvHPDetails As System.Windows.Forms.DataGridView
    Friend WithEvents tabDisGroups As System.Windows.Forms.TabControl
    Friend WithEvents tabFF As System.Windows.Forms.TabPage
    Friend WithEvents dgvDisFF As System.Windows.Forms.DataGridView
    Friend WithEvents tabHTR As System.Windows.Forms.TabPage
    Friend WithEvents dgvDisHTR As System.Windows.Forms.DataGridView
    Friend WithEvents tabAttend As System.Windows.Forms.TabPage
    Friend WithEvents dgvDisAtt As System.Windows.Forms.DataGridView
    Friend WithEvents tabLD As System.Windows.Forms.TabPage
    Friend WithEvents dgvDisLD As System.Windows.Forms.DataGridView
    Friend WithEvents tabSENEvents As System.Windows.Forms.TabPage
    Friend WithEvents scSEN As System.Windows.Forms.SplitContainer
    Friend WithEvents Label80 As System.Windows.Forms.Label
    Friend WithEvents lstRecords As System.Windows.Forms.ListBox
    Friend WithEvents butSRAdd As System.Windows.Forms.Button
    Friend WithEvents butSRRemove As System.Windows.Forms.Button
    Friend WithEvents Label81 As System.Windows.Forms.Label
    Friend WithEvents cmbSR As System.Windows.Forms.ComboBox
    Friend WithEvents butSRStaffAdd As System.Windows.Forms.Button
    Friend WithEvents lstFiles As System.Windows.Forms.ListBox
    Friend WithEvents Label82 As System.Windows.Forms.Label
    Friend WithEvents lstSR As System.Windows.Forms.ListBox
    Friend WithEvents txtSR1 As System.Windows.Forms.TextBox
    Friend WithEvents txtSR2 As System.Windows.Forms.TextBox
    Friend WithEvents txtSR As System.Windows.Forms.TextBox
    Friend WithEvents dpSR As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label83 As System.Windows.Forms.Label
    Friend WithEvents Label84 As System.Windows.Forms.Label
    Friend WithEvents Label85 As System.Windows.Forms.Label
    Friend WithEvents Label86 As System.Windows.Forms.Label
    Friend WithEvents lvFlags As System.Windows.Forms.ListView
    Friend WithEvents imlFlags As System.Windows.Forms.ImageList
    Friend WithEvents gbPassport As System.Windows.Forms.GroupBox
    Friend WithEvents txtPassportExpiryDate As System.Windows.Forms.TextBox
    Friend WithEvents txtPassportNo As System.Windows.Forms.TextBox
    Friend WithEvents Label88 As System.Windows.Forms.Label
    Friend WithEvents Label87 As System.Windows.Forms.Label
    Friend WithEvents txtPassportNationality As System.Windows.Forms.TextBox
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents chkSLTLock As System.Windows.Forms.CheckBox
    Friend WithEvents butStudentAdd As System.Windows.Forms.Button
    Friend WithEvents Label89 As System.Windows.Forms.Label
    Friend WithEvents txtSEN6 As System.Windows.Forms.TextBox
    Friend WithEvents txtSEN7 As System.Windows.Forms.TextBox
    Friend WithEvents Label90 As System.Windows.Forms.Label
    Friend WithEvents optNone As System.Windows.Forms.RadioButton
    Friend WithEvents pbBack As System.Windows.Forms.PictureBox

    ''' <summary>
    ''' Public, so code outside the form can set or read the student code; like any String field it
    ''' starts as Nothing.
    ''' </summary>
    Public Studcode As String
    Private ImageStartHeight As Integer

    ''' <summary>
    ''' Holds a Visual Basic Collection; like every reference field here, it stays Nothing until
    ''' assigned.
    ''' </summary>
    Private WithEvents StuColl As Collection
    Private contactrow As Integer
    ''' <summary>
    ''' With no As clause, this field is typed Object and can hold a value of any kind.
    ''' </summary>
    Private lastcontacttag
    ''' <summary>
    ''' A two-dimensional Object array with no bounds given, so it is Nothing until it is created or
    ''' ReDim'd with sizes.
    ''' </summary>
    Private Daydates(,) As Object
    ''' <summary>
    ''' Despite its name, this array holds Integer values, and it is Nothing until sized.
    ''' </summary>
    Private LessonNames() As Integer
    Private staffcode As String
    Private DaysInYear As DataTable
    ''' <summary>
    ''' Public, unlike DaysInYear above it, so code outside the form can read or replace this table.
    ''' </summary>
    Public LessonsInDay As DataTable
    Private flgDontUpdate As Boolean
    Private ContactExtraLabels() As Label
    Private currentstudent As Student
    ''' <summary>
    ''' Public, so other code can read or set it; as a Boolean field it starts as False.
    ''' </summary>
    Public NowOpened As Boolean
    ''' <summary>
    ''' Uses the older Windows Forms ContextMenu class rather than ContextMenuStrip.
    ''' </summary>
    Private mnuBook As System.Windows.Forms.ContextMenu
    ''' <summary>
    ''' These generic lists are Nothing until they are created, so they must be assigned with New
    ''' before any Add or Count.
    ''' </summary>
    Private lSiblings As List(Of String)
    Private lHPSubs As List(Of String)
    Private lSEN As List(Of Integer)
    ''' <summary>
    ''' Dim at class level declares a Private field; this one holds a single FileInfo, and the field
    ''' below holds an array of them.
    ''' </summary>
    Dim fsoFiles As IO.FileInfo
    Dim fsoInfo() As IO.FileInfo
    Private FileRoot As String

    ' Changes theme so the treeview has the arrows without lines like Windows XP
    Public Declare Unicode Function SetWindowTheme Lib "uxtheme.dll" (ByVal hWnd As IntPtr, _
        ByVal pszSubAppName As String, _
        ByVal pszSubIdList As String) As Integer

End Class
