' Builds a grid of timetable cells for one student, staff member or room, or a dated view of a
' room's lessons and bookings, by querying the school database. ProduceTimetable first loads a
' lesson map from ConvertLessons. The map's child nodes are keyed by lesson pattern ID joined to
' lesson number, and each node's text gives the grid column. The method then runs one query chosen
' by the type argument and places each result row at a day-or-date row and a column. An empty cell
' gets a multi-line descriptor and colours, while an occupied cell becomes a clash. For bookings,
' a second pass lays room bookings over the dated grid.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic.Constants
Imports System.ServiceModel.Channels
Imports System.Math
Imports System.Xml.Serialization
Imports System.Web.HttpUtility
Imports System.Drawing.Printing
Imports System.ServiceModel


Partial Module Database

    ''' <summary>
    ''' Returns a TimetableCell array sized (d, maxlessons), or Nothing when type is not Student,
    ''' Staff, Room or Booking. For the first three types the first index is the timetable DAYID, so
    ''' every DAYID returned must be no greater than d. For Booking the first index is the position
    ''' of the school date among the next d school dates from dt onward. hideBreaks is only passed
    ''' on to ConvertLessons.
    ''' </summary>
    Public Function ProduceTimetable(ByVal code As String, ByVal type As String, ByVal d As Integer, ByVal dt As Date, ByVal hideBreaks As Boolean) As Array
        Dim timeTableDateLessons As DataTable
        Dim timeTableDates() As Date
        Dim timeTable As Database.TimetableCell(,)
        Dim temptimetable As DataTable
        Dim Items As System.Windows.Forms.TreeNode
        temptimetable = New DataTable
        ' Both bounds are upper bounds, so the grid has d+1 rows and maxlessons+1 columns. Cells
        ' start with no Descriptor, and the checks below append "" so that Nothing counts as
        ' empty.
        ReDim timeTable(d, maxlessons)
        ReDim timeTableDates(d)
        ' Items maps "patternID & lesson" keys to nodes whose Text is the grid column; lessons
        ' absent from it are skipped below.
        Items = Database.ConvertLessons(hideBreaks)
        Dim j As Integer, day As Integer, datecount As Integer, periodcount As Integer, period As Integer
        Select Case type
            Case "Student"
                ' Finds the student's classes through Reps, one row per class per day and lesson;
                ' Subjects is outer-joined, so a class without a subject record still appears with
                ' null Code and colours.
                temptimetable = Database.GetDatabaseTable("SELECT   distinct   Reps.CLSSCODE, Timetable.DAY AS DAYID, Timetable.PERIOD AS LESSON,Days.LessonPatternID, Classes.SUBJECT, Reps.STUDCODE, Classes.STFFCODE,subjects.code, Subjects.BackColour, subjects.FontColour, Timetable.ROOM FROM ((((((Classes INNER JOIN Reps ON Classes.CLSSCODE = Reps.CLSSCODE) INNER JOIN " & _
                    " Students ON Reps.STUDCODE = Students.STUDCODE) INNER JOIN Timetable ON Classes.CLSSCODE = Timetable.CLSSCODE) INNER JOIN Days ON Timetable.DAY = Days.DAYID) INNER JOIN Lessons ON Timetable.PERIOD = Lessons.Lesson AND Days.LessonPatternID = Lessons.PatternID) LEFT OUTER JOIN " & _
                    " Staff ON Classes.STFFCODE = Staff.STFFCODE) LEFT OUTER JOIN Subjects ON Classes.SUBJECT = Subjects.Subject WHERE     (Reps.STUDCODE = " & ToSqLTextOLE(code, "String") & ") order by Timetable.DAY,Timetable.PERIOD", dcschool)
            Case "Staff"
                ' Same shape as the room query but filtered on the class's staff code, with no
                ' Reps or Students join.
                temptimetable = Database.GetDatabaseTable(" SELECT   distinct   Timetable.DAY AS DAYID, Timetable.PERIOD AS LESSON, Days.LessonPatternID, Classes.SUBJECT,classes.clsscode, Classes.STFFCODE, Subjects.Code, Subjects.BackColour, subjects.FontColour, Timetable.ROOM FROM ((( Classes INNER JOIN Timetable ON Classes.CLSSCODE = Timetable.CLSSCODE) INNER JOIN Days ON Timetable.DAY = Days.DAYID) INNER JOIN" & _
                " Lessons ON Timetable.PERIOD = Lessons.Lesson AND Days.LessonPatternID = Lessons.PatternID) LEFT OUTER JOIN Subjects ON Classes.SUBJECT = Subjects.Subject WHERE     (Classes.STFFCODE = " & ToSqLTextOLE(code, "String") & ") ORDER BY Timetable.DAY, Timetable.PERIOD", dcschool)
            Case "Room"
                temptimetable = Database.GetDatabaseTable(" SELECT    distinct  Timetable.DAY AS DAYID, Timetable.PERIOD AS LESSON, Days.LessonPatternID, Classes.SUBJECT,classes.clsscode, Classes.STFFCODE, Subjects.Code, Subjects.BackColour, subjects.FontColour, Timetable.ROOM FROM (((Classes INNER JOIN Timetable ON Classes.CLSSCODE = Timetable.CLSSCODE) INNER JOIN Days ON Timetable.DAY = Days.DAYID) INNER JOIN" & _
                " Lessons ON Timetable.PERIOD = Lessons.Lesson AND Days.LessonPatternID = Lessons.PatternID) LEFT OUTER JOIN Subjects ON Classes.SUBJECT = Subjects.Subject WHERE     (timetable.room = " & ToSqLTextOLE(code, "String") & ") ORDER BY Timetable.DAY, Timetable.PERIOD", dcschool)
            Case "Booking"

                ' Pairs every school date from dt onward with every lesson of that date's pattern
                ' (q2), then left-joins the lessons held in the room (q1) on day and period, so
                ' slots with no class come back with a null DAY.
                temptimetable = Database.GetDatabaseTable("select distinct q2.* , q1.* from (SELECT DISTINCT TimetableDates.SchoolDate, Days.DAYID  , Lessons.Lesson FROM    (( Days INNER JOIN LessonPattern ON Days.LessonPatternID = LessonPattern.LessonPatternID) INNER JOIN TimetableDates ON Days.DAYID = TimetableDates.DAYID) INNER JOIN Lessons ON LessonPattern.LessonPatternID = Lessons.PatternID where" & _
                " TimetableDates.SchoolDate>= " & ToSqLTextOLE(CStr(dt), "Date") & ") as q2 left join (SELECT     Timetable.DAY, Timetable.PERIOD, Days.LessonPatternID, Classes.SUBJECT,classes.clsscode, Classes.STFFCODE, Subjects.Code, Subjects.BackColour, subjects.FontColour, Timetable.ROOM FROM (((Classes INNER JOIN Timetable ON Classes.CLSSCODE = Timetable.CLSSCODE) INNER JOIN Days" & _
                                   " ON Timetable.DAY = Days.DAYID) INNER JOIN Lessons ON Timetable.PERIOD = Lessons.Lesson AND Days.LessonPatternID = Lessons.PatternID) LEFT OUTER JOIN Subjects ON Classes.SUBJECT = Subjects.Subject WHERE     (timetable.room = " & ToSqLTextOLE(code, "String") & ") ) as q1 on q2.DAYID=q1.DAY and q2.Lesson=q1.PERIOD  ORDER BY q2.schooldate,q2.DAYid, q2.Lesson", dcschool)
                ' The first d distinct school dates from dt fill timeTableDates(1..d); index 0 is
                ' never filled, and when fewer dates exist the remaining entries keep the default
                ' Date.
                timeTableDateLessons = Database.GetDatabaseTable("Select distinct schooldate from timetabledates where schooldate >= " & ToSqLTextOLE(CStr(dt), "Date") & " order by schooldate", dcschool)
                For datecount = 1 To d
                    If datecount <= timeTableDateLessons.Rows.Count Then
                        timeTableDates(datecount) = timeTableDateLessons.Rows(datecount - 1)("Schooldate")
                    End If
                Next
            Case Else
                Return Nothing
        End Select
        j = 0
        For Each Row As DataRow In temptimetable.Rows
            ' A row whose key is not in Items has no column and is dropped; for pattern 2 and
            ' lesson 5 the key is "25".
            If Items.Nodes(Row("LessonpatternID") & Row("LESSON")) Is Nothing Then
                Continue For
            End If
            ' Val turns the node text into the column number, so text "3" gives column 3, and text
            ' with no leading digits gives 0.
            period = Val(Items.Nodes.Item(Row("LessonpatternID").ToString & Row("LESSON").ToString).Text)
            ' Booking slots where the left join found no class carry no lesson data and are
            ' skipped; bookings are laid on afterwards.
            If type = "Booking" AndAlso IsDBNull(Row("DAY")) Then
                Continue For
            End If
            If type <> "Booking" Then
                ' Default light-grey and black are set on every row, even for an occupied cell;
                ' coloured subjects overwrite them below and a clash replaces them.
                timeTable(Row("DAYID"), period).backcolour = Color.FromArgb(255, 250, 250, 250)
                timeTable(Row("DAYID"), period).fontcolour = Color.Black
                ' An empty cell takes this row's lesson; a second row for the same day and column
                ' turns the cell into a clash.
                If timeTable(Row("DAYID"), period).Descriptor & "" = "" Then
                    Select Case type
                        Case "Student"
                            ' Without a subject code the subject name is shown and the default
                            ' colours stay; with one, the code is shown and the stored colours are
                            ' used when BackColour is not null.
                            If Row("code") & "" = "" Then
                                timeTable(Row("DAYID"), period).Descriptor = Row("subject") & vbCrLf & Row("Stffcode") & vbCrLf & Row("Room") & vbCrLf & "(" & Row("CLSSCODE") & ")"
                            Else
                                timeTable(Row("DAYID"), period).Descriptor = Row("code") & vbCrLf & Row("Stffcode") & vbCrLf & Row("Room") & vbCrLf & "(" & Row("CLSSCODE") & ")"
                                If Not IsDBNull(Row("backcolour")) Then
                                    ' Colours are stored as numbers; Val parses them and
                                    ' Color.FromArgb(Integer) reads the value as packed ARGB, so a
                                    ' null FontColour becomes 0, which is transparent black.
                                    timeTable(Row("DAYID"), period).backcolour = Color.FromArgb(Val(Row("BackColour") & ""))
                                    timeTable(Row("DAYID"), period).fontcolour = Color.FromArgb(Val(Row("FontColour") & ""))
                                End If
                            End If
                        Case "Staff"
                            If Row("code") & "" = "" Then
                                ' Class codes whose first two characters parse to 1 through 98 get
                                ' a year line. "10MA1" gives "Y10", "7A" gives "Y7" because Val
                                ' reads only leading digits, and "MA1" gives 0 and no prefix.
                                timeTable(Row("DAYID"), period).Descriptor = IIf(Val(Mid(Row("clsscode"), 1, 2)) > 0 And Val(Mid(Row("clsscode"), 1, 2)) < 99, "Y" & Val(Mid(Row("clsscode"), 1, 2)) & vbCrLf, "") & Row("subject") & vbCrLf & Row("Room") & vbCrLf & "(" & Row("CLSSCODE") & ")"
                                ' Without a subject code the cell keeps the default light-grey
                                ' colours.
                                If Not Row("BackColour") Is Nothing Then
                                    timeTable(Row("DAYID"), period).backcolour = Color.FromArgb(255, 250, 250, 250)
                                    timeTable(Row("DAYID"), period).fontcolour = Color.Black
                                End If
                            Else
                                timeTable(Row("DAYID"), period).Descriptor = IIf(Val(Mid(Row("clsscode"), 1, 2)) > 0 And Val(Mid(Row("clsscode"), 1, 2)) < 99, "Y" & Val(Mid(Row("clsscode"), 1, 2)) & vbCrLf, "") & Row("Code") & vbCrLf & Row("Room") & vbCrLf & "(" & Row("CLSSCODE") & ")"
                                If Not IsDBNull(Row("backcolour")) Then
                                    timeTable(Row("DAYID"), period).backcolour = Color.FromArgb(Val(Row("BackColour") & ""))
                                    timeTable(Row("DAYID"), period).fontcolour = Color.FromArgb(Val(Row("FontColour") & ""))
                                End If
                            End If
                        Case "Room"
                            If Row("code") & "" = "" Then
                                ' The room view shows the staff code where the other views show
                                ' the room.
                                timeTable(Row("DAYID"), period).Descriptor = IIf(Val(Mid(Row("clsscode"), 1, 2)) > 0 And Val(Mid(Row("clsscode"), 1, 2)) < 99, "Y" & Val(Mid(Row("clsscode"), 1, 2)) & vbCrLf, "") & Row("subject") & vbCrLf & Row("stffcode") & vbCrLf & "(" & Row("CLSSCODE") & ")"
                            Else
                                timeTable(Row("DAYID"), period).Descriptor = IIf(Val(Mid(Row("clsscode"), 1, 2)) > 0 And Val(Mid(Row("clsscode"), 1, 2)) < 99, "Y" & Val(Mid(Row("clsscode"), 1, 2)) & vbCrLf, "") & Row("Code") & vbCrLf & Row("stffcode") & vbCrLf & "(" & Row("CLSSCODE") & ")"
                                If Not IsDBNull(Row("backcolour")) Then
                                    timeTable(Row("DAYID"), period).backcolour = Color.FromArgb(Val(Row("BackColour") & ""))
                                    timeTable(Row("DAYID"), period).fontcolour = Color.FromArgb(Val(Row("FontColour") & ""))
                                End If
                            End If
                    End Select
                Else
                    ' A clash hides both lessons behind the word CLASH, and any further row for
                    ' the same cell keeps it a clash.
                    timeTable(Row("DAYID"), period).Descriptor = "CLASH"
                    timeTable(Row("DAYID"), period).backcolour = Color.Black
                    timeTable(Row("DAYID"), period).fontcolour = Color.White
                End If
                ' Pattern holds the lesson pattern of the last row placed in the cell.
                timeTable(Row("DAYID"), period).Pattern = Row("LESSONPatternID")
            Else
                ' The row index is the date's position in timeTableDates; dates past the first d
                ' school dates are not in the array and give -1.
                datecount = Array.IndexOf(timeTableDates, Row("Schooldate"))
                If datecount < 0 Then
                    Continue For
                End If
                ' Unlike the day views, no default colours are set first, so a class without a
                ' subject code keeps the cell's initial colours.
                If timeTable(datecount, period).Descriptor & "" = "" Then
                    If Row("code") & "" = "" Then

                        timeTable(datecount, period).Descriptor = IIf(Val(Mid(Row("clsscode"), 1, 2)) > 0 And Val(Mid(Row("clsscode"), 1, 2)) < 99, "Y" & Val(Mid(Row("clsscode"), 1, 2)) & vbCrLf, "") & Row("subject") & vbCrLf & Row("stffcode") & vbCrLf & "(" & Row("CLSSCODE") & ")"
                    Else
                        timeTable(datecount, period).Descriptor = IIf(Val(Mid(Row("clsscode"), 1, 2)) > 0 And Val(Mid(Row("clsscode"), 1, 2)) < 99, "Y" & Val(Mid(Row("clsscode"), 1, 2)) & vbCrLf, "") & Row("Code") & vbCrLf & Row("stffcode") & vbCrLf & "(" & Row("CLSSCODE") & ")"
                        If Not IsDBNull(Row("backcolour")) Then
                            timeTable(datecount, period).backcolour = Color.FromArgb(Val(Row("BackColour") & ""))
                            timeTable(datecount, period).fontcolour = Color.FromArgb(Val(Row("FontColour") & ""))
                        End If
                    End If
                Else
                    timeTable(datecount, period).Descriptor = "CLASH"
                    timeTable(datecount, period).backcolour = Color.Black
                    timeTable(datecount, period).fontcolour = Color.White
                End If
                timeTable(datecount, period).Pattern = Row("LESSONPatternID")
            End If
        Next
        If type = "Booking" Then
            ' Loads the room's bookings from dt onward, each joined to its date's day to get the
            ' lesson pattern that the column lookup needs.
            temptimetable = Database.GetDatabaseTable("SELECT distinct Booking.*, DAYS.LessonPatternID FROM (Booking INNER JOIN TimetableDates ON Booking.Date = TimetableDates.SchoolDate) INNER JOIN DAYS ON TimetableDates.DAYID = DAYS.DAYID  " & _
                                                      " where room= " & ToSqLTextOLE(code, "String") & " AND  [date]>= " & ToSqLTextOLE(CStr(dt), "Date") & " order by [date]", dcschool)
            For Each Row As DataRow In temptimetable.Rows
                ' Bookings build the key from Period instead of LESSON; a booking on a slot
                ' missing from Items is dropped.
                If Items.Nodes.Item(Row("LessonpatternID").ToString & Row("Period").ToString) Is Nothing Then
                    Continue For
                End If

                period = Val(Items.Nodes.Item(Row("LessonpatternID").ToString & Row("Period").ToString).Text)
                ' Bookings dated outside the first d school dates are ignored.
                datecount = Array.IndexOf(timeTableDates, Row("Date"))
                If datecount >= 0 Then
                    ' A free slot shows the booking in light green. A slot already holding a class
                    ' or an earlier booking has its lines joined with spaces, gets an overbooked
                    ' note, and turns red, so a second booking on one slot always reports as
                    ' overbooked.
                    If timeTable(datecount, period).Descriptor & "" = "" Then
                        timeTable(datecount, period).Descriptor = "(Booked by " & Row("Description") & ")"
                        timeTable(datecount, period).backcolour = Color.LightGreen
                        timeTable(datecount, period).fontcolour = Color.Black
                    Else
                        timeTable(datecount, period).Descriptor = timeTable(datecount, period).Descriptor.Replace(vbCrLf, " ") & vbCrLf & "(Overbooked by " & Row("Description") & ")"
                        timeTable(datecount, period).backcolour = Color.Red
                        timeTable(datecount, period).fontcolour = Color.Black
                    End If
                End If
            Next
        End If
        ' Cells never reached keep an empty Descriptor; the caller receives the grid as an untyped
        ' Array.
        Return timeTable
    End Function

End Module
