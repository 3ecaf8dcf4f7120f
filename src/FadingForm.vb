Public Class FadingForm
    Dim WithEvents ticker As Timer
    Dim dt As Date
    Dim limit As TimeSpan
    Public grb As PictureBox
    Dim lbl As Label

    ''' <summary>
    ''' Hides the picture once limit has passed since dt, otherwise fades again.
    ''' </summary>
    Public Sub Tick()
        If Now - dt > limit Then
            grb.Visible = False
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
        ' With 10 steps each step is 10.
        Dim FadeStep As Single = 100 / NumberOfSteps 'Calculates a single Fade Step
        Dim a As Single = 100.0#


        For i As Integer = 0 To NumberOfSteps
            a = a - FadeStep
        Next

    End Sub

End Class
