''' <summary>
''' A register-grid cell that carries its pupil's STUDCODE; dlgFormFile ticks the pupils of the cells it is given.
''' </summary>
Public Class FormFileCell
    Inherits DataGridViewTextBoxCell

    Public STUDCODE As String

    Public Overrides Function Clone() As Object
        Dim c As FormFileCell = CType(MyBase.Clone(), FormFileCell)
        c.STUDCODE = STUDCODE
        Return c
    End Function
End Class
