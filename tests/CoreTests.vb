''' <summary>
''' Checks shared helpers: creating a form from its name, which gives that form for a known name and
''' Nothing for an unknown one, and the query readers that fill a list control and read one column
''' of a chosen row.
''' </summary>
Public Class CoreTests
    <Fact>
    Public Sub CreateFormMakesTheNamedFormAndNothingForAnUnknownName()
        Dim f As Object = ObjectFinder.CreateForm("frmStaffEmails", "F")
        Assert.IsType(Of frmStaffEmails)(f)
        CType(f, Form).Dispose()
        Assert.Null(CreateForm("frmNoSuchScreen", "F"))
    End Sub

    <Fact>
    Public Sub FillListControlAndLookUpInfoReadAQuery()
        TestDatabase.Fresh()
        TestDatabase.Exec("Insert into Rooms (RoomCode, RoomDescription) values ('S1', 'Science 1')")
        TestDatabase.Exec("Insert into Rooms (RoomCode, RoomDescription) values ('S2', 'Science 2')")
        Dim cmb As New ComboBox
        Database.FillListControl(cmb, "Select RoomDescription, RoomCode from Rooms order by RoomCode", Database.dcSchool)
        ' The list shows the first selected column, the room descriptions, in query order.
        Assert.Equal(New Object() {"Science 1", "Science 2"}, cmb.Items.Cast(Of Object).ToArray())
        ' Row indexes start at 0: row 1 is the second room by code, S2, and row 2 is past the end,
        ' so Nothing comes back.
        Assert.Equal("S2", Database.LookUpInfo("Select RoomDescription, RoomCode from Rooms order by RoomCode", "RoomCode", 1, Database.dcSchool))
        Assert.Null(Database.LookUpInfo("Select RoomDescription, RoomCode from Rooms order by RoomCode", "RoomCode", 2, Database.dcSchool))
    End Sub
End Class
