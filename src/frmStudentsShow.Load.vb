Partial Public Class frmStudentsShow
    Inherits SAForm

    ''' <summary>Boxes edited by the user since they were filled; saved when the box is left.</summary>
    Private edited As New List(Of Object)

    ''' <summary>The id lists exist before InitializeComponent, whose designer ticks already refill the sibling list.</summary>
    Public Sub New()
        lSiblings = New List(Of String)
        lHPSubs = New List(Of String)
        lSEN = New List(Of Integer)
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Joins what the designer leaves unjoined: the tagged detail and contact boxes to their
    ''' savers, one ContactExtraN box per ExtraContactInfo row, the timetable menu and the search
    ''' control's check boxes; "Add New Student" is offered while the records are unlocked.
    ''' </summary>
    Private Sub frmStudentsShow_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ImageStartHeight = imgStudent.Height
        Dim extra As DataTable = GetDatabaseTable("Select * from ExtraContactInfo order by FieldOrder", dcSchool)
        Dim ct As DataTable = GetDatabaseTable("Select * from contacts where 1 = 0", dcSchool)
        ReDim ContactExtra(extra.Rows.Count - 1), ContactExtraLabels(extra.Rows.Count - 1)
        For i As Integer = 0 To extra.Rows.Count - 1
            Dim col As String = extra.Rows(i)("FieldName") & ""
            Dim c As Control
            If ct.Columns.Contains(col) AndAlso ct.Columns(col).DataType Is GetType(Boolean) Then c = New CheckBox Else c = New TextBox
            c.Name = "ContactExtra" & (i + 1)
            c.Tag = col
            c.SetBounds(110, 20 + 25 * i, 130, 21)
            ContactExtraLabels(i) = New Label With {.Text = col, .Location = New Point(6, 23 + 25 * i), .AutoSize = True}
            gbContactExtra.Controls.Add(ContactExtraLabels(i))
            gbContactExtra.Controls.Add(c)
            ContactExtra(i) = c
        Next
        For Each pg As TabPage In tabStudents.TabPages
            If pg Is tabSENEvents Then Continue For
            For Each c As Control In TaggedControls(pg)
                If pg Is tabContacts Then
                    If TypeOf c Is CheckBox Then
                        AddHandler c.Click, AddressOf UpdateContacts
                    ElseIf TypeOf c Is TextBox Then
                        AddHandler c.TextChanged, AddressOf LastContact
                        AddHandler c.Validated, AddressOf UpdateContacts
                    End If
                ElseIf TypeOf c Is CheckBox Then
                    AddHandler c.Click, AddressOf UpdateStudents
                Else
                    AddHandler c.TextChanged, AddressOf DetailEdited
                    AddHandler c.Validated, AddressOf DetailLeft
                End If
            Next
        Next
        mnuBook = New ContextMenu(New MenuItem() {New MenuItem("Class Details", AddressOf ProcessCommands), New MenuItem("Staff Timetable", AddressOf ProcessCommands), New MenuItem("Room Timetable", AddressOf ProcessCommands)})
        AddHandler UcStudents.chkCurrent.CheckedChanged, AddressOf chkCurrent_CheckedChanged
        AddHandler UcStudents.chkNonCurrent.CheckedChanged, AddressOf chkCurrent_CheckedChanged
        AddHandler UcStudents.cmbSurname.SelectedIndexChanged, AddressOf cmbSurname_SelectedIndexChanged
        AddHandler UcStudents.LockStateChanged, Sub(locked As Boolean) butStudentAdd.Visible = Not locked
    End Sub

    Private Sub DetailEdited(ByVal sender As Object, ByVal e As System.EventArgs)
        If Not flgDontUpdate AndAlso Not edited.Contains(sender) Then edited.Add(sender)
    End Sub

    Private Sub DetailLeft(ByVal sender As Object, ByVal e As System.EventArgs)
        If edited.Remove(sender) Then UpdateStudents(sender, e)
    End Sub
End Class
