' Designer-marked partial form class that only declares state: control references for pupil,
' school, exclusion and attendance entry, counters, DataTables and lists. WithEvents on the
' control fields lets Handles clauses in other parts of this partial class bind to whatever
' control is currently assigned. Every non-control field starts at its type default, so whichever
' code assigns these values must do so before they are read.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmAdminCOLLECT
    Inherits EvbeTo.SAForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend makes these controls reachable from any code in the same assembly. Under WithEvents,
    ''' assigning a new control to a field detaches Handles-bound handlers from the old control and
    ''' attaches them to the new one.
    ''' </summary>
    Friend WithEvents txtExSEN As System.Windows.Forms.TextBox
    Friend WithEvents txtExSessions As System.Windows.Forms.TextBox
    Friend WithEvents dtpExStart As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label98 As System.Windows.Forms.Label
    Friend WithEvents Label93 As System.Windows.Forms.Label
    Friend WithEvents Label97 As System.Windows.Forms.Label
    Friend WithEvents Label96 As System.Windows.Forms.Label
    Friend WithEvents Label95 As System.Windows.Forms.Label
    Friend WithEvents Label92 As System.Windows.Forms.Label
    Friend WithEvents Label94 As System.Windows.Forms.Label
    Friend WithEvents Label91 As System.Windows.Forms.Label
    Friend WithEvents cmbExForename As System.Windows.Forms.ComboBox
    Friend WithEvents cmbExclusionReason As System.Windows.Forms.ComboBox
    Friend WithEvents cmbExclusionCategory As System.Windows.Forms.ComboBox
    Friend WithEvents cmbExSurname As System.Windows.Forms.ComboBox
    Friend WithEvents cmbExForm As System.Windows.Forms.ComboBox
    Friend WithEvents Label109 As System.Windows.Forms.Label
    Friend WithEvents Label108 As System.Windows.Forms.Label
    Friend WithEvents Label107 As System.Windows.Forms.Label
    Friend WithEvents Label106 As System.Windows.Forms.Label
    Friend WithEvents Label105 As System.Windows.Forms.Label
    Friend WithEvents Label104 As System.Windows.Forms.Label
    Friend WithEvents Label103 As System.Windows.Forms.Label
    Friend WithEvents Label102 As System.Windows.Forms.Label
    Friend WithEvents Label101 As System.Windows.Forms.Label
    Friend WithEvents Label100 As System.Windows.Forms.Label
    Friend WithEvents Label99 As System.Windows.Forms.Label
    Friend WithEvents TextBox64 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox63 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox62 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox61 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox60 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox59 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox58 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox57 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox56 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox55 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox54 As System.Windows.Forms.TextBox
    Friend WithEvents RadioButton6 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton5 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents CheckBox7 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox6 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Declared like the other controls, so the dialog is a field of this form rather than a local.
    ''' </summary>
    Friend WithEvents PlascCD As System.Windows.Forms.SaveFileDialog
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Friend WithEvents chkSchool As System.Windows.Forms.CheckBox
    Friend WithEvents chkPupil As System.Windows.Forms.CheckBox
    Friend WithEvents chkClassLock As System.Windows.Forms.CheckBox
    Friend WithEvents chkExclusionLock As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowAll As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' The two pickers are declared as a separate From/To pair. Nothing in these declarations makes
    ''' From fall on or before To.
    ''' </summary>
    Friend WithEvents dtpAtt2To As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpAtt2From As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents Label69 As System.Windows.Forms.Label
    ''' <summary>
    ''' Unless its Minimum and Maximum are set elsewhere, a WinForms ProgressBar uses the range 0 to
    ''' 100. Any Value outside the range set throws ArgumentOutOfRangeException.
    ''' </summary>
    Friend WithEvents pbrCollect As System.Windows.Forms.ProgressBar
    Friend WithEvents lblProgress As System.Windows.Forms.Label

    ''' <summary>
    ''' Int32 fields start at 0 with every new form instance. Any count kept here must therefore be
    ''' reset if the form is reused for a second run.
    ''' </summary>
    Private schoolx As Int32
    Private schooly As Int32
    Private pupilx As Int32
    Private pupily As Int32
    Private exclusionscount As Int32
    Private classescount As Int32
    Private teachercount As Int32
    Private nonteachcount As Int32
    ''' <summary>
    ''' A String field starts as Nothing, not as an empty string. Calling a member on it before
    ''' assignment throws NullReferenceException.
    ''' </summary>
    Private ExclusionCode As String
    ''' <summary>
    ''' Typed as Object, so member access through it is late-bound under Option Strict Off and is
    ''' checked only at run time.
    ''' </summary>
    Private plascstore As Object

    ''' <summary>
    ''' These totals are plain Int32 values. Adding beyond Int32.MaxValue overflows: VB raises
    ''' OverflowException when integer overflow checks are on, which is the default.
    ''' </summary>
    Private PupilsOnRoll As Int32
    Private PupilsInClass As Int32
    Private GuestPupilsInClass As Int32
    Private TeachingStaff As Int32
    Private FulltimeTeachers As Int32
    Private ParttimeTeachers As Int32
    Private TeachersinClass As Int32
    Private SupportStaffInClass As Int32

    ''' <summary>
    ''' The three DataTables are declared without New, so each one is Nothing until assigned.
    ''' </summary>
    Private rsPlasc As DataTable
    Private rsschool As DataTable
    Private rsValidation As DataTable

    ''' <summary>
    ''' Both values default to 0 until set.
    ''' </summary>
    Private LAorder As Int32
    Private LAChosen As Int32
    ''' <summary>
    ''' Dim at class level in a class means Private.
    ''' </summary>
    Dim lexclusion As New List(Of String)
    ''' <summary>
    ''' Unlike the DataTables above, these lists are created together with the form and start empty.
    ''' List(Of T) keeps duplicate entries and insertion order.
    ''' </summary>
    Dim lday As New List(Of Int32)
    Dim llesson As New List(Of Int32)

End Class
