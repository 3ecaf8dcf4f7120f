Option Strict On
Imports System.Security.AccessControl
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Drawing.Printing

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmAdmissionsAdminister
    Inherits EvbeTo.SAForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Controls declared WithEvents have their Handles-clause handlers attached when the field is
    ''' assigned. Assigning another control to the field moves those handlers to the new control, so
    ''' a control replaced at run time keeps its event wiring.
    ''' </summary>
    Friend WithEvents lstApplicants As System.Windows.Forms.ListBox
    ''' <summary>
    ''' Like every control field in this list, this one is declared Friend, so any code in the same
    ''' assembly can read or set it directly, while code outside the assembly cannot. Each field is
    ''' typed as its concrete control class, so under Option Strict On members such as Checked or
    ''' Text are reached without casts.
    ''' </summary>
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' A CheckBox keeps its state in Checked. Through WithEvents, a CheckedChanged handler runs
    ''' both when the user clicks and when code assigns Checked a different value, so code that sets
    ''' these boxes while filling the form raises the same handlers as user input.
    ''' </summary>
    Friend WithEvents chkActive As System.Windows.Forms.CheckBox
    Friend WithEvents chkNonActive As System.Windows.Forms.CheckBox
    Friend WithEvents chkParentFirstName As System.Windows.Forms.CheckBox
    Friend WithEvents chkParentLastName As System.Windows.Forms.CheckBox
    Friend WithEvents chkPostcode As System.Windows.Forms.CheckBox
    Friend WithEvents chkDOB As System.Windows.Forms.CheckBox
    Friend WithEvents chkChildFirstName As System.Windows.Forms.CheckBox
    Friend WithEvents chkChildLastName As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' A ComboBox has SelectedIndex -1 and SelectedItem Nothing while no entry is chosen.
    ''' SelectedIndexChanged fires on changes made by code as well as by the user.
    ''' </summary>
    Friend WithEvents cmbDisplay As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    ''' <summary>
    ''' Click handlers for a Button run on a mouse click, on PerformClick, and on Enter or Space
    ''' while the button has focus, so an action wired here can start from the keyboard too.
    ''' </summary>
    Friend WithEvents butArchive As System.Windows.Forms.Button
    Friend WithEvents chkEmail As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    ''' <summary>
    ''' TextChanged fires whenever Text is assigned a different value, including assignments made by
    ''' code that loads a record into these boxes. A handler on it therefore cannot tell a user's
    ''' edit from a load without extra state.
    ''' </summary>
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents txtPLastname As System.Windows.Forms.TextBox
    Friend WithEvents txtPTitle As System.Windows.Forms.TextBox
    Friend WithEvents txtMobile As System.Windows.Forms.TextBox
    Friend WithEvents txtWork As System.Windows.Forms.TextBox
    Friend WithEvents txtHome As System.Windows.Forms.TextBox
    Friend WithEvents txtPFirstname As System.Windows.Forms.TextBox
    Friend WithEvents gbDetails As System.Windows.Forms.GroupBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cmbSeating As System.Windows.Forms.ComboBox
    Friend WithEvents chkReserve As System.Windows.Forms.CheckBox
    Friend WithEvents chkSEN As System.Windows.Forms.CheckBox
    Friend WithEvents cmbActualCentre As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Radio buttons with the same parent container uncheck one another automatically while
    ''' AutoCheck is True, so this pair is exclusive only if both share one parent. Code can still
    ''' leave both unchecked at once.
    ''' </summary>
    Friend WithEvents rbMale As System.Windows.Forms.RadioButton
    Friend WithEvents rbFemale As System.Windows.Forms.RadioButton
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtAgeReason As System.Windows.Forms.TextBox
    Friend WithEvents txtAdditionalInfo As System.Windows.Forms.TextBox
    Friend WithEvents txtChosenCentre As System.Windows.Forms.TextBox
    Friend WithEvents txtDOB As System.Windows.Forms.TextBox
    Friend WithEvents txtALastname As System.Windows.Forms.TextBox
    Friend WithEvents txtAMiddlenames As System.Windows.Forms.TextBox
    Friend WithEvents txtAFirstname As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Assigning a new Image to a PictureBox does not dispose the Image it held before, so each
    ''' replaced picture stays in memory until it is disposed or collected.
    ''' </summary>
    Friend WithEvents pbApplicant As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' A ListBox shows each item through ToString unless DisplayMember is set. SelectedIndex is -1
    ''' while the list is empty or nothing is selected, and SelectedItem is Nothing then.
    ''' </summary>
    Friend WithEvents lstSiblings As System.Windows.Forms.ListBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtPostcode As System.Windows.Forms.TextBox
    Friend WithEvents chkAppActive As System.Windows.Forms.CheckBox
    Friend WithEvents lblCount As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents txtActivityDate As System.Windows.Forms.TextBox
    Friend WithEvents txtUsername As System.Windows.Forms.TextBox
    Friend WithEvents txtExamDayNumber As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents txtCandidateID As System.Windows.Forms.TextBox
    Friend WithEvents butArchiveIncomplete As System.Windows.Forms.Button
    Friend WithEvents butLoadPicture As System.Windows.Forms.Button
    ''' <summary>
    ''' An OpenFileDialog is a component rather than a control and appears only while ShowDialog
    ''' runs. ShowDialog returns DialogResult.OK only when the user confirms a file, and FileName
    ''' should be read only after that result.
    ''' </summary>
    Friend WithEvents ofdPictures As System.Windows.Forms.OpenFileDialog
    Friend WithEvents chkNoPicture As System.Windows.Forms.CheckBox
    Friend WithEvents gbFilter As System.Windows.Forms.GroupBox
    Friend WithEvents butArchiveAll As System.Windows.Forms.Button
    Friend WithEvents chkMale As System.Windows.Forms.CheckBox
    Friend WithEvents chkFemale As System.Windows.Forms.CheckBox
    Friend WithEvents chkReserveFilter As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents txtSecondExamDayNumber As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Text on a TextBox is always a String. Under Option Strict On, any numeric value shown in
    ''' these boxes must be converted with explicit calls such as Integer.TryParse, since implicit
    ''' String-to-number conversion does not compile.
    ''' </summary>
    Friend WithEvents txtTotalScore As System.Windows.Forms.TextBox
    Friend WithEvents txtEnglish As System.Windows.Forms.TextBox
    Friend WithEvents txtReasoning As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents chkGHSPass As System.Windows.Forms.CheckBox
    Friend WithEvents chkSGSPass As System.Windows.Forms.CheckBox
    Friend WithEvents chkSecondStage As System.Windows.Forms.CheckBox
    Friend WithEvents chkSGSPassFilter2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkSGSPassFilter1 As System.Windows.Forms.CheckBox
    Friend WithEvents chkPELSARAPass As System.Windows.Forms.CheckBox
    Friend WithEvents chkTALBEVIOPass As System.Windows.Forms.CheckBox
    Friend WithEvents chkPELSARAPassFilter1 As System.Windows.Forms.CheckBox
    Friend WithEvents chkPELSARAPassFilter2 As System.Windows.Forms.CheckBox
    Friend WithEvents txtRank1 As System.Windows.Forms.TextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents butAddApplicant As System.Windows.Forms.Button
    Friend WithEvents lblLastNumber As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents txtRank2 As System.Windows.Forms.TextBox
    Friend WithEvents txtTotalScore2 As System.Windows.Forms.TextBox
    Friend WithEvents txtMathsScore As System.Windows.Forms.TextBox
    Friend WithEvents txtEssayScore As System.Windows.Forms.TextBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents txtCUSID As System.Windows.Forms.TextBox
    Friend WithEvents txtOffer As System.Windows.Forms.TextBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents txtAgeAdjustment As System.Windows.Forms.TextBox
    Friend WithEvents txtFirstRoundScore As System.Windows.Forms.TextBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txtCounty As System.Windows.Forms.TextBox
    Friend WithEvents txtLA As System.Windows.Forms.TextBox
    Friend WithEvents txtPrimaryHead As System.Windows.Forms.TextBox
    Friend WithEvents txtPrimaryPhone As System.Windows.Forms.TextBox
    Friend WithEvents txtPrimaryPostcode As System.Windows.Forms.TextBox
    Friend WithEvents txtPrimaryAddress As System.Windows.Forms.TextBox
    Friend WithEvents txtPrimary As System.Windows.Forms.TextBox
    Friend WithEvents txtTown As System.Windows.Forms.TextBox
    Friend WithEvents txtAddress As System.Windows.Forms.TextBox
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txtSecondContactNumber As System.Windows.Forms.TextBox
    Friend WithEvents txtSecondContactName As System.Windows.Forms.TextBox
    Friend WithEvents txtHouseGroup As System.Windows.Forms.TextBox
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents txtAuditTrail As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Controls on a TabPage exist and keep their values whether or not that page has been
    ''' selected. Reading or setting a field on an unselected tab works the same as on the visible
    ''' one.
    ''' </summary>
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tbSchool As System.Windows.Forms.TabPage
    Friend WithEvents gbSchool As System.Windows.Forms.GroupBox
    Friend WithEvents tbExamDays As System.Windows.Forms.TabPage
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtRankedScore As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents gbGender As System.Windows.Forms.GroupBox
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents gbAddress As System.Windows.Forms.GroupBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents txtFormGroup As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label

    ''' <summary>
    ''' As a class-level Dim this field is private to the form, and it holds 0 until an applicant
    ''' has been shown.
    ''' </summary>
    Dim currentapp As Integer 'applicant index whose info is shown - to check if data needs saving...
    ''' <summary>
    ''' Holds Nothing until first assigned, so code that reads it before any filter has been set
    ''' gets Nothing rather than a filter string.
    ''' </summary>
    Dim lstfilter As String 'applicant list filter

    ''' <summary>
    ''' InitializeComponent must run first. Every control field above is Nothing until it does, so
    ''' any setup added to this constructor belongs after the call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block ensures the base form is always disposed, even if disposing the
        ' components throws.
        Try
            ' disposing is False when this runs from the finalizer, and other managed objects must
            ' not be touched then, so components are released only on explicit disposal. The field
            ' stays Nothing when the designer created no components, which is why it is checked
            ' first.
            If disposing AndAlso components IsNot Nothing Then
                ' Container.Dispose disposes every component that was added to this container.
                ' Controls placed on the form are not released here; they go through the form's
                ' own disposal of its Controls collection.
                components.Dispose()
            End If
        Finally
            ' The same disposing flag is passed on, so the inherited form runs its own cleanup in
            ' the same mode. On explicit disposal, the Control base disposes the child controls in
            ' its Controls collection, which releases the controls these WithEvents fields refer
            ' to.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
