''' <summary>
''' The Access SQL the program writes, run through its own helpers on the database stand-in.
''' </summary>
Public Class AccessSqlTests
    Private Shared Sub Pupil(code As String, forename As String, middle As String, group As String)
        TestDatabase.Exec("Insert into Students (STUDCODE, Forename, MiddleNames, Surname, RegistrationGroup, CurrentStudent) values (" _
            & Database.ToSqLTextOLE(code, "String") & "," & Database.ToSqLTextOLE(forename, "String") & "," & If(middle Is Nothing, "Null", Database.ToSqLTextOLE(middle, "String")) _
            & ",'Smith'," & Database.ToSqLTextOLE(group, "String") & ", true)")
    End Sub

    <Fact>
    Public Sub DateLiteralsKeepEqualityAndRangesAndReadBackAsDates()
        TestDatabase.Fresh()
        For Each d As Date In {New Date(2026, 1, 5), New Date(2026, 1, 6), New Date(2026, 2, 1)}
            TestDatabase.Exec("Insert into TimetableDates (SchoolDate, DAYID) values (" & Database.ToSqLTextOLE(d, "Date") & ", 1)")
        Next
        Assert.Equal(1, Database.FindRecords("Select * from TimetableDates where SchoolDate = " & Database.ToSqLTextOLE(New Date(2026, 1, 6), "Date"), Database.dcSchool))
        Assert.Equal(2, Database.FindRecords("Select * from TimetableDates where SchoolDate >= #2026-01-05# and SchoolDate < #01/31/2026#", Database.dcSchool))
        Assert.Equal(New Date(2026, 2, 1), Database.LookUpInfo("Select max(SchoolDate) from TimetableDates", 0, 0, Database.dcSchool))
    End Sub

    <Fact>
    Public Sub ConcatenationFunctionsAndCrosstabsRunAsAccessRunsThem()
        TestDatabase.Fresh()
        Pupil("1001", "Ann", Nothing, "10A")
        Pupil("1002", "Bob", "Lee", "10B")
        Pupil("1003", "Cal", Nothing, "9A")
        TestDatabase.Exec("Insert into Reps (STUDCODE, CLSSCODE) values ('1001', '10Ma1')")
        TestDatabase.Exec("Insert into Reps (STUDCODE, CLSSCODE) values ('1002', '10Ma1')")
        TestDatabase.Exec("Insert into Reps (STUDCODE, CLSSCODE) values ('1002', '10En1')")
        Assert.Equal("Ann  Smith", Database.LookUpInfo("Select forename & ' ' & middlenames & ' ' & surname from students where studcode = '1001'", 0, 0, Database.dcSchool))
        Assert.Equal(2, Database.FindRecords("Select * from students where " & Database.SQLVal("registrationgroup", 2) & " = 10", Database.dcSchool))
        Dim t As DataTable = Database.GetDatabaseTable("TRANSFORM count(reps.clsscode) SELECT students.studcode FROM students INNER JOIN reps ON students.studcode = reps.studcode GROUP BY students.studcode PIVOT reps.clsscode", Database.dcSchool)
        Assert.Equal(New String() {"studcode", "10en1", "10ma1"}, t.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName.ToLower).ToArray())
        Assert.Equal(2, t.Rows.Count)
        Assert.Equal(1, CInt(t.Rows(1)("10En1")))
        Assert.Null(Database.GetDatabaseTable("Select nosuchcolumn from students", Database.dcSchool))
    End Sub
End Class
