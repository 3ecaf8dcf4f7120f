Public Module ObjectFinder
    ''' <summary>
    ''' Makes a new instance of the program's form whose class name is name (newMenus.FormName / newbuttons.formname).
    ''' kind is "D" for dialogs and "F" for forms. Nothing when no form of that name exists.
    ''' </summary>
    Public Function CreateForm(ByVal name As String, ByVal kind As String) As Object
        Dim t As Type = GetType(ObjectFinder).Assembly.GetType("EvbeTo." & Trim(name & ""), False, True)
        If t Is Nothing OrElse Not GetType(Form).IsAssignableFrom(t) OrElse t.IsAbstract Then Return Nothing
        Return Activator.CreateInstance(t)
    End Function
End Module
