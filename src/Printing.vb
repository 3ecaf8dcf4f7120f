''' <summary>
''' Printing of the active screen, as the Print side-bar icon and menu item do it.
''' </summary>
Public Module Printing
    Public Sub GeneratePrintout()
        frmMenu.ExportPrint(New System.Windows.Forms.ToolStripButton With {.Text = "Print"}, EventArgs.Empty)
    End Sub
End Module
