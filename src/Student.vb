' Loads one student's records from the school database into six public DataTables when the object
' is built, each filtered by the student code passed to the constructor. AttendanceStats then
' tallies the preloaded attendance rows within a date range, so it runs no query of its own and
' sees only what the constructor fetched. WhereisHe instead queries the timetable each time it is
' called. It reads the student code back from the first row of maintable, so it depends on the
' constructor having found the student.
Imports System.Data
Imports System.Globalization
Public Class Student
    Private istudcode As String
    Public classestable As DataTable
    Public contactstable As DataTable
    Public maintable As DataTable
    Public attendancetable As DataTable
    Public fsmtable As DataTable
    Public siblingtable As DataTable
 
    ''' <summary>
    ''' Every query quotes the code through ToSqLTextOLE with "String" and runs against dcSchool.
    ''' All tables are filled here, once, so later changes in the database are not seen by
    ''' AttendanceStats.
    ''' </summary>
    Public Sub New(ByVal s As String)
        classestable = GetDatabaseTable("Select classes.*, subjects.department,subjects.faculty,subjects.fontcolour,subjects.backcolour from (reps inner join classes on reps.clsscode = classes.clsscode) inner join subjects on classes.subject=subjects.subject  where studcode = " & ToSqLTextOLE(s, "String") & _
" order by classes.subject, classes.stffcode ", dcSchool)
        contactstable = GetDatabaseTable("Select * from contacts where studcode = " & ToSqLTextOLE(s, "String") & "  order by priority,surname,forename,contactsID", dcSchool)
        fsmtable = GetDatabaseTable("Select * from FSM where studcode = " & ToSqLTextOLE(s, "String") & "  order by Startdate ", dcSchool)
        maintable = GetDatabaseTable("Select * from students where studcode = " & ToSqLTextOLE(s, "String"), dcSchool)
        ' The join to AbsenceReasonsList supplies the Authorised and Absent flags per mark. The
        ' join to TimetableDates keeps only marks whose date and session match a timetable entry.
        ' Only reasons flagged Counted are loaded, so uncounted codes never reach AttendanceStats.
        attendancetable = GetDatabaseTable("SELECT Attendance.*, AbsenceReasonsList.Authorised, AbsenceReasonsList.Absent, AbsenceReasonsList.Counted FROM (AbsenceReasonsList INNER JOIN Attendance ON AbsenceReasonsList.Code = Attendance.Attendance) INNER JOIN TimetableDates ON (Attendance.Sessionname = TimetableDates.Sessions) AND (Attendance.AttDate = TimetableDates.SchoolDate)  WHERE (((AbsenceReasonsList.Counted)=true) AND " & " studcode = " & ToSqLTextOLE(s, "String") & ")", dcSchool)
        ' A sibling link may record the student in either column, so both columns are matched.
        siblingtable = GetDatabaseTable("Select * from siblings where studcode1 = " & ToSqLTextOLE(s, "String") & " or  studcode2 = " & ToSqLTextOLE(s, "String") & "  ", dcSchool)
    End Sub

    ''' <summary>
    ''' Result of AttendanceStats; each counter starts at zero in a new instance.
    ''' </summary>
    Public Structure AttendanceStructure
        Dim Present As Integer
        Dim Lates As Integer
        Dim AuthorisedAbsences As Integer
        Dim UnauthorisedAbsences As Integer

    End Structure

    ''' <summary>
    ''' Both bounds are inclusive. Example: three rows in range, one absent and authorised, one not
    ''' absent with code "Q", one not absent with another code, give AuthorisedAbsences 1, Lates 1,
    ''' Present 1 and UnauthorisedAbsences 0.
    ''' </summary>
    Public Function AttendanceStats(ByVal s As Date, ByVal f As Date) As AttendanceStructure
        AttendanceStats = New AttendanceStructure
        Dim i As DataRow
        For Each i In attendancetable.Rows
            If i("AttDate") >= s And i("AttDate") <= f Then
                ' Absent rows are split by their Authorised flag. Rows that are not absent count
                ' as late only when the attendance code is exactly "Q", and as present otherwise.
                Select Case i("Absent")

                    Case True
                        Select Case i("Authorised")
                            Case True
                                AttendanceStats.AuthorisedAbsences = AttendanceStats.AuthorisedAbsences + 1
                            Case False
                                AttendanceStats.UnauthorisedAbsences = AttendanceStats.UnauthorisedAbsences + 1
                        End Select
                    Case False
                        If i("Attendance") = "Q" Then
                            AttendanceStats.Lates = AttendanceStats.Lates + 1
                        Else
                            AttendanceStats.Present = AttendanceStats.Present + 1
                        End If
                End Select
            End If
        Next

    End Function


    ''' <summary>
    ''' Values 1 and 2 of l run the same query; any other value returns Nothing. A row matches when
    ''' SchoolDate equals the date part of D and the time part of D falls between tStart and
    ''' tFinish, both ends included. The Room column name and 0 are passed to LookUpInfo with the
    ''' query.
    ''' </summary>
    Public Function WhereisHe(ByVal D As Date, ByVal l As Integer) As String
        Select Case l
            Case 1
                ' The date is written as MM/dd/yyyy and the time as HH:mm:ss with the invariant
                ' culture, inside # delimiters, so the literal does not vary with the machine's
                ' regional settings.
                Return LookUpInfo("SELECT DISTINCT TimetableDates.SchoolDate, Lessons.tStart, Lessons.tFinish, Reps.STUDCODE, Timetable.ROOM, Rooms.ROOMDESCRIPTION FROM (((((TimetableDates INNER JOIN Timetable ON TimetableDates.DAYID = Timetable.DAY) INNER JOIN DAYS ON TimetableDates.DAYID = DAYS.DAYID) INNER JOIN Lessons ON (Lessons.Lesson = Timetable.PERIOD) AND (DAYS.LessonPatternID = Lessons.PatternID)) INNER JOIN Reps ON Timetable.CLSSCODE = Reps.CLSSCODE) INNER JOIN Classes ON Reps.CLSSCODE = Classes.CLSSCODE) INNER JOIN Rooms ON Timetable.ROOM = Rooms.ROOMCODE  WHERE (((TimetableDates.SchoolDate)= #" & D.ToString("MM/dd/yyyy", CultureInfo.InvariantCulture) & "#) AND ((Lessons.tStart)<=#" & D.ToString("HH:mm:ss", CultureInfo.InvariantCulture) & "#) AND ((Lessons.tFinish)>=#" & D.ToString("HH:mm:ss", CultureInfo.InvariantCulture) & "#) AND ((Reps.STUDCODE)=" & ToSqLTextOLE(maintable.Rows(0).Item("studcode").ToString, "String") & "))", "Room", 0, dcSchool)
            Case 2
                Return LookUpInfo("SELECT DISTINCT TimetableDates.SchoolDate, Lessons.tStart, Lessons.tFinish, Reps.STUDCODE, Timetable.ROOM, Rooms.ROOMDESCRIPTION FROM (((((TimetableDates INNER JOIN Timetable ON TimetableDates.DAYID = Timetable.DAY) INNER JOIN DAYS ON TimetableDates.DAYID = DAYS.DAYID) INNER JOIN Lessons ON (Lessons.Lesson = Timetable.PERIOD) AND (DAYS.LessonPatternID = Lessons.PatternID)) INNER JOIN Reps ON Timetable.CLSSCODE = Reps.CLSSCODE) INNER JOIN Classes ON Reps.CLSSCODE = Classes.CLSSCODE) INNER JOIN Rooms ON Timetable.ROOM = Rooms.ROOMCODE  WHERE (((TimetableDates.SchoolDate)= #" & D.ToString("MM/dd/yyyy", CultureInfo.InvariantCulture) & "#) AND ((Lessons.tStart)<=#" & D.ToString("HH:mm:ss", CultureInfo.InvariantCulture) & "#) AND ((Lessons.tFinish)>=#" & D.ToString("HH:mm:ss", CultureInfo.InvariantCulture) & "#) AND ((Reps.STUDCODE)=" & ToSqLTextOLE(maintable.Rows(0).Item("studcode").ToString, "String") & "))", "Room", 0, dcSchool)
            Case Else
                Return Nothing
        End Select
    End Function

End Class
