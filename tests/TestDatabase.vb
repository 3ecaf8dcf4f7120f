Imports System.IO

''' <summary>
''' Gives each test a fresh database made from the shipped scripts, loaded the way the program loads it:
''' DatabaseLocation.txt from the current folder and SAData.accdb beside the program (Application.StartupPath).
''' </summary>
Public Module TestDatabase
    Public Sub Fresh()
        Dim dir As String = System.Windows.Forms.Application.StartupPath
        Directory.SetCurrentDirectory(dir)
        Directory.CreateDirectory(Path.Combine(dir, "pictures", "letters"))
        Directory.CreateDirectory(Path.Combine(dir, "pictures", "maps"))
        For Each script As String In Directory.GetFiles(dir, "*.sql")
            Dim db As String = Path.Combine(dir, Path.GetFileNameWithoutExtension(script) & ".accdb")
            If File.Exists(db) Then File.Delete(db)
            Using c As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & db)
                c.Open()
                Using cmd As Mono.Data.Sqlite.SqliteCommand = c.CreateCommand()
                    cmd.CommandText = File.ReadAllText(script)
                    cmd.ExecuteNonQuery()
                End Using
            End Using
        Next
        Assert.True(Database.LoadDatabase())
    End Sub

    ''' <summary>Runs SQL on the loaded school database, failing the test when it can't.</summary>
    Public Sub Exec(ByVal sql As String)
        Assert.True(Database.ExecuteQuery(sql, Database.dcSchool, False).Success, sql)
    End Sub

    ''' <summary>The control and every control inside it, depth first.</summary>
    Public Function All(ByVal c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control).SelectMany(Function(x) {x}.Concat(All(x)))
    End Function

    ''' <summary>Raises a control's event as the user's action would, through its protected On... method.</summary>
    Public Sub Raise(ByVal c As Object, ByVal name As String, Optional ByVal e As EventArgs = Nothing)
        e = If(e, EventArgs.Empty)
        c.GetType.GetMethod(name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic, Nothing, {e.GetType}, Nothing).Invoke(c, {e})
    End Sub
End Module
