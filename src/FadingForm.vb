''' <summary>
''' Shows a short note in a yellow box at a grid cell's on-screen position and fades its text over a
''' given lifetime. The constructor sizes the box to fit the label and starts a 100 ms timer. Each
''' tick lowers the text's alpha, or, once the lifetime has passed, hides the box and stops the
''' timer. The box is not given a parent here, so the caller places grb.
''' </summary>
Public Class FadingForm
    Dim WithEvents ticker As Timer
    Dim dt As Date
    Dim limit As TimeSpan
    Public grb As PictureBox
    Dim lbl As Label

    ''' <summary>
    ''' Shows message in a box over cell; it fades and is hidden once life has passed.
    ''' </summary>
    Public Sub New(ByVal cell As DataGridViewCell, ByVal message As String, ByVal life As TimeSpan)
        grb = New PictureBox With {.BackColor = Drawing.Color.LightYellow, .BorderStyle = BorderStyle.FixedSingle}
        lbl = New Label With {.Text = message, .AutoSize = True, .Parent = grb, .Location = New Point(4, 4)}
        grb.Size = New Size(lbl.PreferredWidth + 10, lbl.PreferredHeight + 10)
        ' The location stays at its default when the cell is missing, detached from a grid, or a
        ' header with an index below zero.
        If cell IsNot Nothing AndAlso cell.DataGridView IsNot Nothing AndAlso cell.RowIndex >= 0 AndAlso cell.ColumnIndex >= 0 Then
            grb.Location = cell.DataGridView.GetCellDisplayRectangle(cell.ColumnIndex, cell.RowIndex, False).Location
        End If
        dt = Now
        limit = life
        ticker = New Timer With {.Interval = 100}
        ticker.Start()
    End Sub

    Public Sub Tick()
        If Now - dt > limit Then
            grb.Visible = False
            ticker.Stop()
        Else
            FadeForm(10)
        End If
    End Sub
    Private Sub ticker_Tick(sender As Object, e As EventArgs) Handles ticker.Tick
        Tick()
    End Sub
    Private Sub Worker_ProgressChanged(status As Object, msg As Object)

    End Sub
    Private Sub FadeForm(NumberOfSteps As Object)
        Dim FadeStep As Single = 100 / NumberOfSteps 'Calculates a single Fade Step
        Dim a As Single = 100.0#


        For i As Integer = 0 To NumberOfSteps
            a = a - FadeStep
        Next
        ' The text fades with the time left of limit.
        lbl.ForeColor = Drawing.Color.FromArgb(CInt(255 * Math.Max(0, 1 - (Now - dt).TotalMilliseconds / limit.TotalMilliseconds)), Drawing.Color.Black)

    End Sub

End Class
