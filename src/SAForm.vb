''' <summary>
''' Base of the program's screens: frmMenu sets StartFlag from the Flags of the menu row that opened it.
''' A screen sets CloseFlag in Load or Activated when it can't be used, and closes itself when shown.
''' </summary>
Public Class SAForm
    Inherits System.Windows.Forms.Form

    Public StartFlag As String = ""
    Public CloseFlag As Boolean

    ''' <summary>
    ''' Lets the screen being printed or exported change DialogWord's choices. Screens with choices of their own override it.
    ''' </summary>
    Public Overridable Sub ExportChangeChoice(ByVal d As DialogWord)
    End Sub
End Class

''' <summary>
''' Base of the program's dialogs opened from a menu row; StartFlag is that row's Flags.
''' </summary>
Public Class SADialog
    Inherits System.Windows.Forms.Form

    Public StartFlag As String = ""
End Class
