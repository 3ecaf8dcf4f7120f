' Declares the controls and shared state of a form derived from EvbeTo.SAForm, laid out on four
' tab pages for staff, rooms, special blocks and part-time staff, each holding grids, lists, check
' boxes and buttons. The constructor builds the designer controls through InitializeComponent, and
' Dispose releases the component container before passing control to the base form. The remaining
' private fields hold row and column pairs, mouse coordinates, flags, a string dictionary and
' integer lists that are shared across the form's methods.
Imports System.Data.SqlClient
Imports SharedCode.TimetablingHelper
Imports System.Drawing

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmTimetablingStaffGrid
    Inherits EvbeTo.SAForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declared WithEvents so that any handler bound with a Handles clause follows the control when
    ''' the field is assigned, as happens when InitializeComponent creates these controls.
    ''' </summary>
    Friend WithEvents tabStaff As System.Windows.Forms.TabControl
    Friend WithEvents tbStaff As System.Windows.Forms.TabPage
    Friend WithEvents tbRoom As System.Windows.Forms.TabPage
    Friend WithEvents tbSpecialBlocks As System.Windows.Forms.TabPage
    Friend WithEvents tbPTStaff As System.Windows.Forms.TabPage
    Friend WithEvents pbrLoad As System.Windows.Forms.ProgressBar
    Friend WithEvents cmbBlockFilter As System.Windows.Forms.ComboBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkEmptyRooms As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkConfirm As System.Windows.Forms.CheckBox
    Friend WithEvents chkNonTeachingPeriods As System.Windows.Forms.CheckBox
    Friend WithEvents chkSubjectRooms As System.Windows.Forms.CheckBox
    Friend WithEvents dgvSpecial As System.Windows.Forms.DataGridView
    Friend WithEvents lstPartTimeStaff As System.Windows.Forms.CheckedListBox
    Friend WithEvents grdPTStaff As System.Windows.Forms.DataGridView
    Friend WithEvents gbDetails As System.Windows.Forms.GroupBox
    Friend WithEvents lstBlocks As System.Windows.Forms.ListBox
    Friend WithEvents butDelete As System.Windows.Forms.Button
    Friend WithEvents lstSwap As System.Windows.Forms.ListBox
    Friend WithEvents butMoveLesson As System.Windows.Forms.Button
    Friend WithEvents butSwapClass As System.Windows.Forms.Button
    Friend WithEvents lstFreeSlots As System.Windows.Forms.ListBox
    Friend WithEvents chkSplitSuperblock As System.Windows.Forms.CheckBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents grdRooms As System.Windows.Forms.DataGridView
    Friend WithEvents chkEmptyRows As System.Windows.Forms.CheckBox
    Friend WithEvents gbRooms As System.Windows.Forms.GroupBox
    Friend WithEvents butRoomSwap As System.Windows.Forms.Button
    Friend WithEvents butClassRoomClear As System.Windows.Forms.Button
    Friend WithEvents lstFilledRooms As System.Windows.Forms.ListBox
    Friend WithEvents lstRoomClasses As System.Windows.Forms.ListBox
    Friend WithEvents mnuPopup As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MarkAsInToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MarkAsOutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RemoveSelectedStaffFromPartTimeListToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lsVertical As System.Windows.Forms.Panel
    Friend WithEvents lsHorizontal As System.Windows.Forms.Panel
    Friend WithEvents mnuSpecial As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuAssignAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuClearAll As System.Windows.Forms.ToolStripMenuItem

    Private loading As Boolean = True
    Private TTOLDNUMBER As Long
    ''' <summary>
    ''' Two grid cell coordinates, old and new, each starting at 0 until assigned.
    ''' </summary>
    Private oldrow As Integer
    Private oldcol As Integer
    Private newrow As Integer
    Private newcol As Integer
    Private ConfirmFlag As Boolean
    Private FillingFlag As Boolean

    Private mousemoving As Boolean = False
    ''' <summary>
    ''' Declared Long, so the Integer mouse coordinates supplied by Windows Forms widen into them
    ''' without a cast.
    ''' </summary>
    Private mousemovingx As Long
    Private mousemovingy As Long

    ''' <summary>
    ''' Built with the default string comparer, so keys match case-sensitively and adding a key that
    ''' is already present throws.
    ''' </summary>
    Private scDictionary As New Dictionary(Of String, String)

#Region "Arrays and lists"

    ''' <summary>
    ''' Created together with the form and starting empty, so these lists are never Nothing unless
    ''' they are reassigned.
    ''' </summary>
    Private lTT As New List(Of Integer)
    Private lTTR As New List(Of Integer)
    Private lStaff As New List(Of Integer)
    Private lRooms As New List(Of Integer)

#End Region

#Region "New definitiions of grids so that they can be cleared on closing"

    ' Created invisible with the TabPage as parent, so that two components of the same name
    ' are never on the form at the same time
    Private WithEvents grdStaff As New DataGridView With {.Visible = False, .Parent = Me.tbStaff}
#End Region

    ''' <summary>
    ''' Both start at 0, which is the first row and column index of a DataGridView.
    ''' </summary>
    Private previousrow As Integer = 0
    Private previouscolumn As Integer = 0
    ''' <summary>
    ''' Point is a structure, so assigning Nothing gives its default value with X and Y both 0
    ''' rather than a null reference; a later test cannot tell this unset state apart from a real
    ''' position at 0,0.
    ''' </summary>
    Private TopLeftPosition As Point = Nothing
    Private MaxTopLeftPosition As Point = Nothing

    ''' <summary>
    ''' Initialise components and DataGridViews so that they can be cleared on closing
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base form's Dispose run even if disposing the component
        ' container throws.
        Try
            ' Managed components are released only on an explicit Dispose call; when disposing is
            ' False, as on the finalizer path, they are left alone because they may already have
            ' been finalized.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
