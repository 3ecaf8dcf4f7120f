' Declares the designer-side half of the frmFinanceSWF form: the Windows Forms controls it holds,
' the form-level fields its other code keeps between events, a constructor and the disposal
' override. Every WithEvents control field starts as Nothing, so the constructor calls
' InitializeComponent before any other code can reach a control. The control names group into
' header, school, staff and curriculum tab pages, with a second tab control for staff extras.
' Disposal releases the designer's component container first and then always passes on to SAForm's
' own Dispose.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports Microsoft.Win32.Registry
Imports System
Imports Microsoft.Win32
Imports System.Drawing.Printing
Imports System.Math
Imports System.Resources
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.ServiceModel
Imports System.Security

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmFinanceSWF
    Inherits SAForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes MyBase.Dispose run even if disposing the container throws, so the
        ' base class cleanup up the chain is never skipped.
        Try
            ' disposing is False when the call comes from the finalizer, where other managed
            ' objects may already be finalised, so the container is touched only on an explicit
            ' Dispose; components is also checked because it can be Nothing.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Runs last so the base form tears itself down only after this class has released what
            ' it owns.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers elsewhere in the class attach with Handles clauses; assigning a
    ''' different control to one of these fields moves those handlers to the new instance
    ''' automatically.
    ''' </summary>
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tbHeader As System.Windows.Forms.TabPage
    Friend WithEvents tbSchool As System.Windows.Forms.TabPage
    Friend WithEvents tbStaff As System.Windows.Forms.TabPage
    Friend WithEvents tbCurriculum As System.Windows.Forms.TabPage
    Friend WithEvents lblProgress As System.Windows.Forms.Label
    Friend WithEvents pbrCollect As System.Windows.Forms.ProgressBar
    Friend WithEvents butSummary As System.Windows.Forms.Button
    Friend WithEvents butCOLLECT As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Friend WithEvents chkSchool As System.Windows.Forms.CheckBox
    Friend WithEvents chkStaff As System.Windows.Forms.CheckBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dtpRefDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpMessageDateTime As System.Windows.Forms.DateTimePicker
    ''' <summary>
    ''' Each TextBox value arrives as a String, so code reading txtYear or txtMessageNo has to
    ''' convert and check it itself.
    ''' </summary>
    Friend WithEvents txtMessageNo As System.Windows.Forms.TextBox
    Friend WithEvents txtYear As System.Windows.Forms.TextBox
    Friend WithEvents txtEstab As System.Windows.Forms.TextBox
    Friend WithEvents txtMessageName As System.Windows.Forms.TextBox
    Friend WithEvents txtLA As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents txtOccUnk As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtOccUnq As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtOccQTS As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' dgvSupport and dgvVacancies each have a matching add button, remove button and lock checkbox
    ''' declared further down: butAddSupport, butRemoveSupport and chkLockSupport, and the Vacancy
    ''' trio.
    ''' </summary>
    Friend WithEvents dgvSupport As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents dgvVacancies As System.Windows.Forms.DataGridView
    ''' <summary>
    ''' tabExtras is a separate TabControl from TabControl1, with four pages whose grids are
    ''' declared below.
    ''' </summary>
    Friend WithEvents tabExtras As System.Windows.Forms.TabControl
    Friend WithEvents tbQualifications As System.Windows.Forms.TabPage
    Friend WithEvents tbExtraPayments As System.Windows.Forms.TabPage
    Friend WithEvents tbAbsence As System.Windows.Forms.TabPage
    Friend WithEvents tbRoles As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    ''' <summary>
    ''' Contract, birth, start, leaving and pay-review dates are TextBoxes rather than
    ''' DateTimePickers, so they hold free text with no date type; parsing and format checks fall to
    ''' the code that reads them.
    ''' </summary>
    Friend WithEvents txtContractEndDate As System.Windows.Forms.TextBox
    Friend WithEvents txtContractStartDate As System.Windows.Forms.TextBox
    Friend WithEvents txtContract As System.Windows.Forms.TextBox
    Friend WithEvents txtAbsencesOnDay As System.Windows.Forms.TextBox
    Friend WithEvents txtSafeguardSalary As System.Windows.Forms.TextBox
    Friend WithEvents txtQTSRoute As System.Windows.Forms.TextBox
    Friend WithEvents txtTotalPay As System.Windows.Forms.TextBox
    Friend WithEvents txtHLTAStatus As System.Windows.Forms.TextBox
    Friend WithEvents txtSpinePoint As System.Windows.Forms.TextBox
    Friend WithEvents txtQTStatus As System.Windows.Forms.TextBox
    Friend WithEvents txtRegionSpine As System.Windows.Forms.TextBox
    Friend WithEvents txtDisability As System.Windows.Forms.TextBox
    Friend WithEvents txtScale As System.Windows.Forms.TextBox
    Friend WithEvents txtEthnicity As System.Windows.Forms.TextBox
    Friend WithEvents txtWeeksPerYear As System.Windows.Forms.TextBox
    Friend WithEvents txtDOB As System.Windows.Forms.TextBox
    Friend WithEvents txtFTEHours As System.Windows.Forms.TextBox
    Friend WithEvents txtGender As System.Windows.Forms.TextBox
    Friend WithEvents txtHoursPerWeek As System.Windows.Forms.TextBox
    Friend WithEvents txtPsurname As System.Windows.Forms.TextBox
    Friend WithEvents txtStaffEstab As System.Windows.Forms.TextBox
    Friend WithEvents txtFsurname As System.Windows.Forms.TextBox
    Friend WithEvents txtLASchoolLevel As System.Windows.Forms.TextBox
    Friend WithEvents txtMiddlenames As System.Windows.Forms.TextBox
    Friend WithEvents txtOrigin As System.Windows.Forms.TextBox
    Friend WithEvents txtForename As System.Windows.Forms.TextBox
    Friend WithEvents txtDestination As System.Windows.Forms.TextBox
    Friend WithEvents txtSurname As System.Windows.Forms.TextBox
    Friend WithEvents txtDailyRate As System.Windows.Forms.TextBox
    Friend WithEvents txtNINumber As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents txtPost As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtTeacherNo As System.Windows.Forms.TextBox
    Friend WithEvents gbStaffType As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' These are independent CheckBoxes, not RadioButtons, so any combination of staff types,
    ''' including none at all, can be ticked at once.
    ''' </summary>
    Friend WithEvents chkSupport As System.Windows.Forms.CheckBox
    Friend WithEvents chkTeachers As System.Windows.Forms.CheckBox
    Friend WithEvents chkEmployees As System.Windows.Forms.CheckBox
    Friend WithEvents lstStaff As System.Windows.Forms.ListBox
    Friend WithEvents dgvQualifications As System.Windows.Forms.DataGridView
    Friend WithEvents dgvExtraPayments As System.Windows.Forms.DataGridView
    Friend WithEvents dgvAbsence As System.Windows.Forms.DataGridView
    Friend WithEvents dgvRoles As System.Windows.Forms.DataGridView
    ''' <summary>
    ''' A SaveFileDialog only returns the path the user picks; writing the file is left to the
    ''' caller, and a cancelled dialog yields no path.
    ''' </summary>
    Friend WithEvents PlascCD As System.Windows.Forms.SaveFileDialog
    ''' <summary>
    ''' Each extras grid gets the same trio of lock checkbox, remove button and add button, declared
    ''' here in sets of three.
    ''' </summary>
    Friend WithEvents chkAbsenceLock As System.Windows.Forms.CheckBox
    Friend WithEvents butAbsenceRemove As System.Windows.Forms.Button
    Friend WithEvents butAbsenceAdd As System.Windows.Forms.Button
    Friend WithEvents chkRoleLock As System.Windows.Forms.CheckBox
    Friend WithEvents butRoleRemove As System.Windows.Forms.Button
    Friend WithEvents butRoleAdd As System.Windows.Forms.Button
    Friend WithEvents chkQualificationLock As System.Windows.Forms.CheckBox
    Friend WithEvents butQualificationRemove As System.Windows.Forms.Button
    Friend WithEvents butQualificationAdd As System.Windows.Forms.Button
    Friend WithEvents chkExtraPaymentLock As System.Windows.Forms.CheckBox
    Friend WithEvents butExtraPaymentRemove As System.Windows.Forms.Button
    Friend WithEvents butExtraPaymentAdd As System.Windows.Forms.Button
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents txtFTE As System.Windows.Forms.TextBox
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents chkLockSupport As System.Windows.Forms.CheckBox
    Friend WithEvents butRemoveSupport As System.Windows.Forms.Button
    Friend WithEvents butAddSupport As System.Windows.Forms.Button
    Friend WithEvents chkLockVacancy As System.Windows.Forms.CheckBox
    Friend WithEvents butRemoveVacancy As System.Windows.Forms.Button
    Friend WithEvents butAddVacancy As System.Windows.Forms.Button
    Friend WithEvents dgvCurriculum As System.Windows.Forms.DataGridView
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents txtPayRangeMaximum As System.Windows.Forms.TextBox
    Friend WithEvents txtPayRangeMinimum As System.Windows.Forms.TextBox
    Friend WithEvents txtPayFramework As System.Windows.Forms.TextBox
    Friend WithEvents txtPayReviewDate As System.Windows.Forms.TextBox
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents txtLeavingDate As System.Windows.Forms.TextBox
    Friend WithEvents txtStartDate As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Class-level Dim fields are Private in Visual Basic and start at 0, Nothing or False; these
    ''' integers keep their values between event handlers for the life of the form.
    ''' </summary>
    Dim schoolx As Integer
    Dim schooly As Integer
    Dim pupilx As Integer
    Dim pupily As Integer
    Dim exclusionscount As Integer

    Dim classescount As Integer
    Dim teachercount As Integer
    Dim nonteachcount As Integer
    ''' <summary>
    ''' ExclusionCode starts as Nothing rather than holding any text, so comparisons or string calls
    ''' on it need to allow for that before it is assigned.
    ''' </summary>
    Dim ExclusionCode As String

    ''' <summary>
    ''' Declared As Object, so member calls on plascstore are late-bound and type errors surface
    ''' only at run time, which also requires Option Strict to be Off.
    ''' </summary>
    Dim plascstore As Object

    ''' <summary>
    ''' These counters also start at 0 and are plain Integer, so very large sums would overflow with
    ''' an exception rather than wrap.
    ''' </summary>
    Dim PupilsOnRoll As Integer
    Dim PupilsInClass As Integer
    Dim GuestPupilsInClass As Integer
    Dim TeachingStaff As Integer
    Dim FulltimeTeachers As Integer
    Dim ParttimeTeachers As Integer
    Dim TeachersinClass As Integer
    Dim SupportStaffInClass As Integer
    ''' <summary>
    ''' The three DataTables are built with New when the form is constructed, so they are never
    ''' Nothing, but they have no columns or rows until something fills them.
    ''' </summary>
    Dim rsPlasc As New DataTable

    Dim rsschool As New DataTable
    Dim rsValidation As New DataTable

    Dim LAorder As Integer
    Dim LAChosen As Integer

    ''' <summary>
    ''' These current-record IDs start at 0 and keep their last value across grid and button events
    ''' until reassigned.
    ''' </summary>
    Dim CurrentVacancyID As Integer
    Dim CurrentSupportID As Integer
    Dim CurrentRoleID As Integer
    Dim CurrentQualID As Integer
    Dim CurrentExtraID As Integer
    Dim CurrentRoleExtraID As Integer

    ''' <summary>
    ''' dcFinance is declared without New, so it is Nothing until assigned, and it has to be created
    ''' and opened before any OleDbCommand can use it.
    ''' </summary>
    Private dcFinance As OleDbConnection
    Private TextBoxSelected As Integer
    ''' <summary>
    ''' lStaff is created empty and is a separate collection from lstStaff.Items; adding to one does
    ''' not change the other.
    ''' </summary>
    Private lStaff As New List(Of Integer)

    ''' <summary>
    ''' EditNew starts False until some handler sets it.
    ''' </summary>
    Private EditNew As Boolean

    ''' <summary>
    ''' InitializeComponent must run before any statement that touches a control, since until then
    ''' every control field is Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
End Class
