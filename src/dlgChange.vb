''' <summary>
''' Builds a dialog of input sections stacked top to bottom, one per question descriptor, where each
''' descriptor's type code picks which controls of an InputSection are shown and filled from its
''' label and initial value. CreateSections must run before the dialog is shown. It fills q, stores
''' the first question's type in st so the Activated handler can focus the right control, and
''' enlarges the form to fit. OK and Cancel only set the result and hide the form, so callers can
''' still read q and days afterwards.
''' </summary>
Public Class dlgChange
    ''' <summary>
    ''' Type code of the first question, assigned at the end of CreateSections; until then no case
    ''' in the Activated handler matches.
    ''' </summary>
    Dim st As String
    Public Sections As Integer
    ''' <summary>
    ''' One section per question, in the same order as the list given to CreateSections; stays
    ''' Nothing until that method gets a non-empty list.
    ''' </summary>
    Public q() As InputSection

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        ' Hiding instead of closing keeps the form and its sections alive for the caller to read
        ' once the dialog returns.
        Me.Hide()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Hide()
    End Sub

    Private Sub dlgChange_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Only the first section gets focus; types L, D and F have no case here, so nothing is
        ' focused for them.
        Select Case st
            Case "T", "P"
                q(0).TextBox1.Focus()
            Case "O"
                q(0).RadioButton0.Focus()
            Case "B"
                q(0).CheckBox1.Focus()
        End Select

    End Sub

    Private Sub dlgChange_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

    Public Sub CreateSections(ByRef t As List(Of QuestionStructure))
        ' create sections and populate them
        Dim i, j, crap As Integer

        ' A null or empty list leaves q and st unchanged and the form at its designed size.
        If t Is Nothing Then Exit Sub
        If t.Count = 0 Then Exit Sub

        ReDim q(t.Count - 1)

        For i = 0 To t.Count - 1
            q(i) = New InputSection()
            With q(i)
                .FinalValue = t(i).FinalValue
                Select Case t(i).Type
                    Case "T", "P"
                        q(i).TextBox1.Visible = True
                        q(i).TextBox1.Text = t(i).InitialValue
                        .Label1.Text = t(i).QuestionLabel
                        .Label1.Visible = True
                        If t(i).Type = "P" Then q(i).TextBox1.PasswordChar = "*"
                    Case "O" ' options
                        ' An option question with more than five entries gets no visible controls.
                        If t(i).OptionList.Count <= 5 Then
                            For j = 0 To t(i).OptionList.Count - 1
                                ' Buttons are looked up by name, so option j goes to the control
                                ' named RadioButton followed by j, and InitialValue is used as
                                ' that name suffix too: "2" checks RadioButton2.
                                q(i).GroupBox1.Controls("RadioButton" & CStr(j)).Visible = True
                                q(i).GroupBox1.Controls("RadioButton" & CStr(j)).Text = t(i).OptionList(j).ToString
                                q(i).GroupBox1.Text = t(i).QuestionLabel
                                CType(q(i).GroupBox1.Controls("RadioButton" & t(i).InitialValue), RadioButton).Checked = True
                                q(i).GroupBox1.Visible = True
                            Next
                            ' Hides the remaining buttons from the option count up to index 3; two
                            ' options hide RadioButton2 and RadioButton3.
                            For crap = t(i).OptionList.Count To 3
                                q(i).GroupBox1.Controls("RadioButton" & CStr(crap)).Visible = False
                            Next
                        End If
                    Case "B" ' yes/no
                        q(i).CheckBox1.Visible = True
                        q(i).CheckBox1.Checked = CBool(t(i).InitialValue)
                        q(i).CheckBox1.Text = t(i).QuestionLabel
                    Case "L" ' list
                        q(i).ComboBox1.Visible = True
                        For j = 0 To t(i).OptionList.Count - 1
                            q(i).ComboBox1.Items.Add(t(i).OptionList(j))
                        Next
                        ' Appending "" turns a Nothing initial value into an empty string; IndexOf
                        ' gives -1 for a value not in the list, which leaves nothing selected.
                        q(i).ComboBox1.SelectedIndex = t(i).OptionList.IndexOf(t(i).InitialValue & "")
                        .Label1.Text = t(i).QuestionLabel
                        .Label1.Visible = True
                    Case "D" ' date
                        q(i).DateTimePicker1.Visible = True
                        ' An initial value that isn't a date leaves the picker at its default
                        ' value.
                        If IsDate(t(i).InitialValue) Then q(i).DateTimePicker1.Value = CDate(t(i).InitialValue)
                        .Label1.Text = t(i).QuestionLabel
                        .Label1.Visible = True
                    Case "F" ' file
                        q(i).TextBox1.Visible = True
                        q(i).TextBox1.Text = t(i).InitialValue & ""
                        q(i).butBrowse.Visible = True
                        .Label1.Text = t(i).QuestionLabel
                        .Label1.Visible = True

                End Select
                .Parent = Me
                ' Stacks sections below a 40-pixel top margin; with a section height of 50,
                ' section 2 sits at 140.
                .Top = i * q(i).Height + 40
                .Left = 10
            End With
        Next
        ' Grows the form only when the sections, 80 pixels and the button panel don't fit; 3
        ' sections of 50 with a 30-pixel panel need 260. The panel then moves to 40 pixels above
        ' the new bottom.
        If Me.Height < (t.Count * q(t.Count - 1).Height + 80 + Me.TableLayoutPanel1.Height) Then
            Me.Height = t.Count * q(t.Count - 1).Height + 80 + Me.TableLayoutPanel1.Height
            Me.TableLayoutPanel1.Top = Me.Height - Me.TableLayoutPanel1.Height - 40
        End If
        st = t(0).Type

    End Sub

    Public Structure DayChoice
        Public StartDay As String
        Public EndDay As String
    End Structure

    ''' <summary>
    ''' The first and last school day chosen in the sections labelled "First Day of Week" and "Last Day of Week".
    ''' </summary>
    Public ReadOnly Property days() As DayChoice
        Get
            Dim d As New DayChoice
            If q Is Nothing Then Return d
            For Each s As InputSection In q
                ' Matching is by exact label text, a later match overwrites an earlier one, and a
                ' field stays Nothing if no label matches.
                If s.Label1.Text = "First Day of Week" Then d.StartDay = s.FinalValue & ""
                If s.Label1.Text = "Last Day of Week" Then d.EndDay = s.FinalValue & ""
            Next
            Return d
        End Get
    End Property

End Class
