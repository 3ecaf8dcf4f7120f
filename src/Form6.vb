''' <summary>
''' Declares a class with no fields, methods or event handlers of its own.
''' </summary>
Public Class Form6

End Class
