''' <summary>
''' Builds, at load time, a column of period-boundary scroll bars with time labels, plus a
''' lesson-name text box and a "Teaching?" check box per lesson, then shows only as many as
''' nuPeriods asks for. Each bar's Value is minutes since midnight (0 to 1440), and its paired label
''' shows that value as a short time. ChangeTime finds a bar's label by name, using the bar's Tag as
''' the index. Load must create every control before nuPeriods_ValueChanged touches the arrays, so
''' that handler is called directly and attached only at the end of Load.
''' </summary>
Public Class ucDayConstructor
    Public dayid As Integer
    Public vsTimes(20) As VScrollBar
    Public lblTimes(20) As Label
    Public Descriptors(20) As TextBox
    Public Teaching(20) As CheckBox
    Private Sub DayConstructor_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Makes 19 boundary bars, one more than the 18 lesson rows, so n periods have n + 1
        ' boundaries.
        For n = 0 To 18
            vsTimes(n) = New VScrollBar
            lblTimes(n) = New Label
            With vsTimes(n)
                .Parent = Me
                .Name = "vsTimes" & n
                .Location = New Point(6, 60 + 32 * n)
                .Size = New Size(22, 31)
                .Maximum = 1440
                .Minimum = 0
                .SmallChange = 1
                .LargeChange = 60
                .Visible = True
                ' Spreads the boundaries evenly from 08:00 to 16:00. With 6 periods, bar 3 is 480
                ' + Int(3 * 480 / 6) = 720, which shows as 12:00.
                .Value = 480 + Int(n * 480 / nuPeriods.Value)
                AddHandler .ValueChanged, AddressOf Me.ChangeTime
                .Tag = n

            End With
            With lblTimes(n)
                .Parent = Me
                .AutoSize = False
                .Name = "lblTimes" & n
                .Location = New Point(31, 68 + 32 * n)
                .Size = New Size(60, 23)
                .Visible = True
                ' Value / 1440 is a fraction of a day, and FromOADate turns that fraction into a
                ' time of day.
                .Text = FormatDateTime(Date.FromOADate(vsTimes(n).Value / 1440), DateFormat.ShortTime)
            End With
        Next
        For n = 0 To 17
            Descriptors(n) = New TextBox
            With Descriptors(n)
                .Name = "txtTimes" & n
                .Parent = Me
                .Top = n * 32 + 80
                .Left = 95
                .Width = 80
                .Height = 25
                .Text = "Lesson" & n + 1
                .Visible = True
            End With
        Next
        For n = 0 To 17
            Teaching(n) = New CheckBox
            With Teaching(n)
                .Parent = Me
                .Name = "chkTimes" & n
                .Top = n * 32 + 80
                .Left = 180
                .Width = 80
                .Height = 25
                .Text = "Teaching?"
                .Visible = True
            End With
        Next
        nuPeriods_ValueChanged(nuPeriods, EventArgs.Empty)
        Visible = True
        AddHandler nuPeriods.ValueChanged, AddressOf Me.nuPeriods_ValueChanged
    End Sub

    Private Sub nuPeriods_Scroll(sender As Object, e As ScrollEventArgs) Handles nuPeriods.Scroll

    End Sub

    Private Sub nuPeriods_Validated(sender As Object, e As EventArgs) Handles nuPeriods.Validated

    End Sub
    Private Sub nuPeriods_ValueChanged(sender As Object, e As EventArgs)
        ' Hiding the control while many children change hides the intermediate states.
        Me.Visible = False
        For n = 0 To 18
            ' Shows nuPeriods + 1 boundary bars, while the lesson loop below shows nuPeriods rows.
            If n <= nuPeriods.Value Then
                With vsTimes(n)
                    .Visible = True
                    .Value = 480 + Int(n * 480 / nuPeriods.Value)
                End With
                With lblTimes(n)
                    .Visible = True
                    .Text = FormatDateTime(Date.FromOADate(vsTimes(n).Value / 1440), DateFormat.ShortTime)
                End With
            Else
                vsTimes(n).Visible = False
                lblTimes(n).Visible = False
            End If
        Next
        For n = 0 To 17
            If n <= nuPeriods.Value - 1 Then
                With Descriptors(n)
                    .Text = "Lesson" & n + 1
                    .Visible = True
                End With
                With Teaching(n)
                    .Text = "Teaching?"
                    .Visible = True
                End With
            Else
                Descriptors(n).Visible = False
                Teaching(n).Visible = False
            End If
        Next
        Me.Visible = True
    End Sub

    Private Sub butDelete_Click(sender As Object, e As EventArgs)

    End Sub
    Private Sub ChangeTime(s As VScrollBar, e As EventArgs)
        ' Finds the label by the name given in Load, so a bar's Tag must keep matching its label's
        ' index.
        Dim f = Me.Controls("lblTimes" & s.Tag)
        f.Text = FormatDateTime(Date.FromOADate(s.Value / 1440), DateFormat.ShortTime)

    End Sub
    Public Function SaveDayPattern() As Boolean
        Return True
    End Function
End Class
