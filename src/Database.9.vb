' Builds a timetable grid for one student, staff member, room, year block or superblock, or for a
' room's upcoming dates, as a two-dimensional TimetableCell array indexed by day and lesson
' column. The type argument picks one SQL query, run through GetDatabaseTable against dcSchool.
' Each returned row is then placed in a column by looking up the TreeNode from ConvertLessons with
' a key of lesson pattern ID followed by lesson number. The matching cell gets text, colours and
' its pattern ID, and a second row landing in a filled cell is marked as a clash. For "Booking",
' cells are placed by the date's position among the school dates on or after dt, and room bookings
' are laid over the lessons afterwards.
Partial Module Database
    ''' <summary>
    ''' Returns CellRollItem, sized (d, Maxlessons), or Nothing for an unrecognised type. For every
    ''' view except "Booking", the first index is the row's DAYID taken as it stands, so DAYID
    ''' values above d would fall outside the array. For "Booking", the first index is the 1-based
    ''' position of the school date. newold = "C" selects the Timetable/Classes queries, and any
    ''' other value selects the NewTT/OptionSplit/Options queries.
    ''' </summary>
    Public Function ProduceTimetable(ByVal code As String, ByVal type As String, ByVal d As Integer, ByVal dt As Date, ByVal hideBreaks As Boolean, ByVal newold As Char) As Array
        Dim table As New DataTable
        ' The first dimension runs 0 to d and the second runs 0 to Maxlessons. Cells no row
        ' reaches keep their default values in the returned array.
        Dim CellRollItem(d, Maxlessons) As TimetableCell
        Dim aa, BRoomloop As Integer, ss, dayIndex, no As Integer
        ' Used only by "Booking". Slots 1 to d hold consecutive school dates, and slot 0 is never
        ' filled, so a matched date always yields an index of 1 or more.
        Dim dateArray(d) As Date
        Dim nd As TreeNode
        'create an array for all of the available rows and days
        nd = ConvertLessons(hideBreaks)
        ' Every query must return DAYID, LessonPatternID and a lesson column named LESSON or
        ' Lesson, because the loop below reads those columns for every type. The
        ' Student/Staff/Room queries also supply code, subject, clsscode, stffcode, room and the
        ' colour columns that the descriptors use.
        Select Case type
            Case "Student"
                ' Current timetable: the student's classes come through Reps. DISTINCT keeps one
                ' row per class and slot even when the joins repeat it.
                If newold = "C" Then
                    table = GetDatabaseTable("SELECT   distinct   Reps.CLSSCODE, Timetable.[day] AS DAYID, Timetable.PERIOD AS LESSON,Days.LessonPatternID, Classes.SUBJECT, Reps.STUDCODE, Classes.STFFCODE,subjects.code, Subjects.BackColour, subjects.FontColour, Timetable.ROOM FROM ((((((Classes INNER JOIN Reps ON Classes.CLSSCODE = Reps.CLSSCODE) INNER JOIN " _
                    & " Students ON Reps.STUDCODE = Students.STUDCODE) INNER JOIN Timetable ON Classes.CLSSCODE = Timetable.CLSSCODE) INNER JOIN Days ON Timetable.[day] = Days.DAYID) INNER JOIN Lessons ON Timetable.PERIOD = Lessons.Lesson AND Days.LessonPatternID = Lessons.PatternID) LEFT OUTER JOIN  Staff ON Classes.STFFCODE = Staff.STFFCODE) LEFT OUTER JOIN Subjects ON Classes.SUBJECT = Subjects.Subject WHERE     (Reps.STUDCODE = " & ToSqLText(code, "String") & ")" _
                    & " order by Timetable.[day],Timetable.PERIOD", dcSchool)

                Else
                    ' This branch builds clsscode from the block year, two spaces, the block
                    ' description and the option item in brackets. For example, year 10, block "A"
                    ' and item 3 give "10  A[3]". The two-digit year at the start later becomes a
                    ' "Y10" prefix in the Staff and Room descriptors. Students are matched through
                    ' optionlist.
                    table = GetDatabaseTable(" SELECT     Days.DAYID, Lessons.Lesson, Days.LessonPatternID, Options.Subject, ( blocks.byear) & '  ' & Blocks.Description & '[' & (options.Item) &']' AS clsscode, OptionSplit.STFFCODE, Subjects.Code, Subjects.BackColour, Subjects.FontColour, newtt.ROOM" _
                    & " FROM   ( (((( (    Days INNER JOIN NewTT ON Days.DAYID = NewTT.[day] ) INNER JOIN Lessons ON Days.LessonPatternID = Lessons.PatternID AND NewTT.PERIOD = Lessons.Lesson) INNER JOIN OptionSplit  ON NewTT.OSID = OptionSplit.OptionSplitID  ) INNER JOIN Options ON OptionSplit.OptionsID = Options.OptionsID) INNER JOIN Blocks ON Options.BlockID = Blocks.BlocksID) INNER JOIN Subjects ON Options.Subject = Subjects.Subject) inner join optionlist on options.optionsid=optionlist.optionsid" _
                    & " where optionlist.studcode = " & ToSqLText(code, "String") & " ORDER BY newtt.[day], newtt.PERIOD", dcSchool)

                End If
            Case "Staff"
                If newold = "C" Then
                    ' Classes taught by the staff code. The Subjects join is a left join, so
                    ' classes without a subject row still appear, with a null code.
                    table = GetDatabaseTable(" SELECT   distinct   Timetable.[day] AS DAYID, Timetable.PERIOD AS LESSON, Days.LessonPatternID, Classes.SUBJECT,classes.clsscode, Classes.STFFCODE, Subjects.Code, Subjects.BackColour, subjects.FontColour, Timetable.ROOM FROM ((( Classes INNER JOIN Timetable ON Classes.CLSSCODE = Timetable.CLSSCODE) INNER JOIN Days ON Timetable.[day] = Days.DAYID) INNER JOIN Lessons ON Timetable.PERIOD = Lessons.Lesson AND Days.LessonPatternID = Lessons.PatternID) LEFT OUTER JOIN Subjects ON Classes.SUBJECT = Subjects.Subject WHERE     (Classes.STFFCODE = " & ToSqLText(code, "String") & ") ORDER BY Timetable.[day], Timetable.PERIOD", dcSchool)
                Else
                    ' Same class-code construction as the student query, filtered on the teacher
                    ' assigned to the option split.
                    table = GetDatabaseTable("SELECT     Days.DAYID, Lessons.Lesson, Days.LessonPatternID, Options.Subject, (Blocks.BYear) & '  ' & Blocks.Description & '[' & (options.Item) & ']' AS clsscode, OptionSplit.STFFCODE, Subjects.Code, Subjects.BackColour, Subjects.FontColour, newtt.ROOM" _
                             & " FROM     (( (  ( (Days INNER JOIN NewTT ON Days.DAYID = NewTT.[day]) INNER JOIN Lessons ON Days.LessonPatternID = Lessons.PatternID AND NewTT.PERIOD = Lessons.Lesson) INNER JOIN OptionSplit  ON NewTT.OSID = OptionSplit.OptionSplitID) INNER JOIN Options ON OptionSplit.OptionsID = Options.OptionsID ) INNER JOIN Blocks ON Options.BlockID = Blocks.BlocksID) INNER JOIN Subjects ON Options.Subject = Subjects.Subject where optionsplit.STFFCODE = " & ToSqLText(code, "String") & "  ORDER BY newtt.[day], newtt.PERIOD", dcSchool)

                End If
            Case "Room"
                If newold = "C" Then
                    ' Room timetable, filtered on the room recorded against each timetable slot.
                    table = GetDatabaseTable(" SELECT    distinct  Timetable.[day] AS DAYID, Timetable.PERIOD AS LESSON, Days.LessonPatternID, Classes.SUBJECT,classes.clsscode, Classes.STFFCODE, Subjects.Code, Subjects.BackColour, subjects.FontColour, Timetable.ROOM FROM (((Classes INNER JOIN Timetable ON Classes.CLSSCODE = Timetable.CLSSCODE) INNER JOIN Days ON Timetable.[day] = Days.DAYID) INNER JOIN Lessons ON Timetable.PERIOD = Lessons.Lesson AND Days.LessonPatternID = Lessons.PatternID) LEFT OUTER JOIN Subjects ON Classes.SUBJECT = Subjects.Subject WHERE     (timetable.room = " & ToSqLText(code, "String") & ") ORDER BY Timetable.[day], Timetable.PERIOD", dcSchool)
                Else
                    ' The class code here has no "[item]" suffix, so every option in the same
                    ' block shows the same text in this view.
                    table = GetDatabaseTable(" SELECT     Days.DAYID, Lessons.Lesson, Days.LessonPatternID, Options.Subject, ( blocks.byear) &  '  ' &  Blocks.Description AS clsscode, OptionSplit.STFFCODE, Subjects.Code, Subjects.BackColour, Subjects.FontColour, newtt.ROOM FROM   (((  ((    Days INNER JOIN NewTT ON Days.DAYID = NewTT.[day]) INNER JOIN Lessons ON Days.LessonPatternID = Lessons.PatternID AND NewTT.PERIOD = Lessons.Lesson ) INNER JOIN OptionSplit  ON NewTT.OSID = OptionSplit.OptionSplitID) INNER JOIN Options ON OptionSplit.OptionsID = Options.OptionsID) INNER JOIN Blocks ON Options.BlockID = Blocks.BlocksID) INNER JOIN Subjects ON Options.Subject = Subjects.Subject where newtt.room = " & ToSqLText(code, "String") & " ORDER BY newtt.[day], newtt.PERIOD", dcSchool)
                End If
            Case "Booking"
                ' q2 lists every lesson of every school date from dt onward, using that date's
                ' lesson pattern. The left join adds the room's timetabled class for the same day
                ' and period, and slots with no class keep a null q1.[day]. Because q1 supplies
                ' LessonPatternID, only rows with a matching lesson carry a pattern ID.
                table = GetDatabaseTable("select distinct q2.* , q1.* from (SELECT DISTINCT TimetableDates.SchoolDate, Days.DAYID  , Lessons.Lesson FROM    (( Days INNER JOIN LessonPattern ON Days.LessonPatternID = LessonPattern.LessonPatternID) INNER JOIN TimetableDates ON Days.DAYID = TimetableDates.DAYID) INNER JOIN Lessons ON LessonPattern.LessonPatternID = Lessons.PatternID where TimetableDates.SchoolDate>= " & ToSqLText(dt, "Date") & ") as q2" _
                & " left join (SELECT     Timetable.[day], Timetable.PERIOD, Days.LessonPatternID, Classes.SUBJECT,classes.clsscode, Classes.STFFCODE, Subjects.Code, Subjects.BackColour, subjects.FontColour, Timetable.ROOM" _
                & " FROM (((Classes INNER JOIN Timetable ON Classes.CLSSCODE = Timetable.CLSSCODE) INNER JOIN Days ON Timetable.[day] = Days.DAYID) INNER JOIN Lessons ON Timetable.PERIOD = Lessons.Lesson AND Days.LessonPatternID = Lessons.PatternID) LEFT OUTER JOIN Subjects ON Classes.SUBJECT = Subjects.Subject WHERE     (timetable.room = " & ToSqLText(code, "String") & ") ) as q1 on q2.DAYID=q1.[day] and q2.Lesson=q1.PERIOD " _
                & " ORDER BY q2.schooldate,q2.DAYid, q2.Lesson", dcSchool)
                ' The distinct school dates in ascending order, matching the order in which q2
                ' rows are sorted.
                Dim table2 As DataTable = GetDatabaseTable("Select distinct schooldate from timetabledates where schooldate >= " & ToSqLText(dt, "Date") & " order by schooldate", dcSchool)

                ' Copies at most d dates into slots 1 to d. If fewer dates exist, the remaining
                ' slots stay unset. For example, with d = 5 and three dates, slots 4 and 5 never
                ' match a row.
                For b = 1 To d
                    If b <= table2.Rows.Count Then dateArray(b) = table2.Rows(b - 1)("Schooldate")
                Next

            Case "Block"
                ' Only blocks with superblockid = 0 are shown. code is read with Val, so a
                ' non-numeric code becomes year 0.
                table = GetDatabaseTable("SELECT DISTINCT Days.DAYID, Lessons.Lesson, Days.LessonPatternID, Blocks.Description, blocks.byear, NewTT.[DAY], NewTT.PERIOD FROM ((( ( Days INNER JOIN      NewTT ON Days.DAYID = NewTT.[DAY]) INNER JOIN      Lessons ON Days.LessonPatternID = Lessons.PatternID AND NewTT.PERIOD = Lessons.Lesson ) INNER JOIN      Options on newtt.OID = options.optionsid) INNER JOIN      Blocks ON Options.BlockID = Blocks.BlocksID) INNER JOIN      Subjects ON Options.Subject = Subjects.Subject WHERE   (blocks.byear = " & Val(code) & " and blocks.superblockid=0) ORDER BY NewTT.[DAY], NewTT.PERIOD", dcSchool)
            Case "SuperBlock"
                ' One row per superblock per day and period in the given year. The superblock
                ' Description becomes the cell text.
                table = GetDatabaseTable("SELECT  distinct   Days.DAYID, Lessons.Lesson, Days.LessonPatternID, SuperBlocks.Description,  superblocks.SByear,NewTT.[DAY], NewTT.PERIOD FROM      ( ( Days INNER JOIN NewTT ON Days.DAYID = NewTT.[DAY]) INNER JOIN Lessons ON Days.LessonPatternID = Lessons.PatternID AND NewTT.PERIOD = Lessons.Lesson) INNER JOIN SuperBlocks on newtt.SID=superblocks.SuperBlocksID WHERE     (superblocks.SByear = " & Val(code) & ")  ORDER BY NewTT.[DAY], NewTT.PERIOD", dcSchool)
            Case Else
                ' No query matches other type values, so the caller receives Nothing rather than
                ' an empty grid.
                Return Nothing


        End Select
        'loop through database to get the lessons
        aa = 0
        ' Rows arrive sorted by day and period, so when two rows share a cell, the first one sets
        ' the descriptor and colours, and later rows take the clash path.
        For ss = 0 To table.Rows.Count - 1
            With table.Rows(ss)
                If nd.Nodes(.Item("LessonpatternID") & .Item("LESSON")) Is Nothing Then
                Else
                    ' Column index for this lesson within its pattern. It is the second array
                    ' index for both the lesson cells and the booking cells.
                    BRoomloop = Val(nd.Nodes(.Item("LessonpatternID").ToString & .Item("LESSON").ToString).Text)
                    ' For "Booking", only rows whose left join found a class (non-null DAY) go on.
                    ' Other views always go on.
                    If type <> "Booking" OrElse (type = "Booking" And Not IsDBNull(.Item("DAY"))) Then
                        If type <> "Booking" Then
                            ' Default near-white background and black text are set before the
                            ' empty-cell test. A filled subject colour overrides them, and the
                            ' clash branch replaces them.
                            CellRollItem(.Item("DAYID"), BRoomloop).backcolour = System.Drawing.Color.FromArgb(CInt(255), CInt(250), CInt(250), CInt(250))
                            CellRollItem(.Item("DAYID"), BRoomloop).fontcolour = System.Drawing.Color.Black
                            ' An empty descriptor means no earlier row has filled this day and
                            ' slot. Concatenating "" turns Nothing into an empty string for the
                            ' comparison.
                            If CellRollItem(.Item("DAYID"), BRoomloop).Descriptor & "" = "" Then
                                Select Case type
                                    Case "Student"
                                        ' With no short subject code, the full subject name is
                                        ' shown, and the default colours stay in place. Lines are
                                        ' separated by vbCrLf.
                                        If .Item("code") & "" = "" Then
                                            CellRollItem(.Item("DAYID"), BRoomloop).Descriptor = .Item("subject") & vbCrLf & .Item("Stffcode") & vbCrLf & .Item("Room") & vbCrLf & "(" & .Item("CLSSCODE") & ")"
                                        Else
                                            CellRollItem(.Item("DAYID"), BRoomloop).Descriptor = .Item("code") & vbCrLf & .Item("Stffcode") & vbCrLf & .Item("Room") & vbCrLf & "(" & .Item("CLSSCODE") & ")"
                                            If Not IsDBNull(.Item("backcolour")) Then
                                                ' BackColour and FontColour hold whole ARGB
                                                ' integers. Val parses the text and CInt narrows it
                                                ' for Color.FromArgb(Int32).
                                                CellRollItem(.Item("DAYID"), BRoomloop).backcolour = System.Drawing.Color.FromArgb(CInt(Val(.Item("BackColour") & "")))
                                                CellRollItem(.Item("DAYID"), BRoomloop).fontcolour = System.Drawing.Color.FromArgb(CInt(Val(.Item("FontColour") & "")))
                                            End If
                                        End If
                                    Case "Staff"
                                        If .Item("code") & "" = "" Then
                                            ' The year prefix is added only when the first two
                                            ' characters of clsscode read as 1 to 98. For example,
                                            ' "10MA1" gives Val("10") = 10 and the prefix "Y10",
                                            ' while a code starting with letters gives Val = 0 and
                                            ' no prefix.
                                            CellRollItem(.Item("DAYID"), BRoomloop).Descriptor = IIf(Val(Mid(.Item("clsscode"), 1, 2)) > 0 And Val(Mid(.Item("clsscode"), 1, 2)) < 99, "Y" & Val(Mid(.Item("clsscode"), 1, 2)) & vbCrLf, "") & .Item("subject") & vbCrLf & .Item("Room") & vbCrLf & "(" & .Item("CLSSCODE") & ")"
                                            If .Item("BackColour") IsNot Nothing Then
                                                ' This branch leaves the cell with the same defaults
                                                ' set above.
                                                CellRollItem(.Item("DAYID"), BRoomloop).backcolour = System.Drawing.Color.FromArgb(CInt(255), CInt(250), CInt(250), CInt(250))
                                                CellRollItem(.Item("DAYID"), BRoomloop).fontcolour = System.Drawing.Color.Black
                                            End If
                                        Else
                                            CellRollItem(.Item("DAYID"), BRoomloop).Descriptor = IIf(Val(Mid(.Item("clsscode"), 1, 2)) > 0 And Val(Mid(.Item("clsscode"), 1, 2)) < 99, "Y" & Val(Mid(.Item("clsscode"), 1, 2)) & vbCrLf, "") & .Item("Code") & vbCrLf & .Item("Room") & vbCrLf & "(" & .Item("CLSSCODE") & ")"
                                            If Not IsDBNull(.Item("backcolour")) Then
                                                CellRollItem(.Item("DAYID"), BRoomloop).backcolour = System.Drawing.Color.FromArgb(CInt(Val(.Item("BackColour") & "")))
                                                CellRollItem(.Item("DAYID"), BRoomloop).fontcolour = System.Drawing.Color.FromArgb(CInt(Val(.Item("FontColour") & "")))
                                            End If
                                        End If

                                    Case "Room"
                                        If .Item("code") & "" = "" Then
                                            ' Room view: the teacher code replaces the room line,
                                            ' because the room is already fixed by the query.
                                            CellRollItem(.Item("DAYID"), BRoomloop).Descriptor = IIf(Val(Mid(.Item("clsscode"), 1, 2)) > 0 And Val(Mid(.Item("clsscode"), 1, 2)) < 99, "Y" & Val(Mid(.Item("clsscode"), 1, 2)) & vbCrLf, "") & .Item("subject") & vbCrLf & .Item("stffcode") & vbCrLf & "(" & .Item("CLSSCODE") & ")"
                                        Else
                                            CellRollItem(.Item("DAYID"), BRoomloop).Descriptor = IIf(Val(Mid(.Item("clsscode"), 1, 2)) > 0 And Val(Mid(.Item("clsscode"), 1, 2)) < 99, "Y" & Val(Mid(.Item("clsscode"), 1, 2)) & vbCrLf, "") & .Item("Code") & vbCrLf & .Item("stffcode") & vbCrLf & "(" & .Item("CLSSCODE") & ")"
                                            If Not IsDBNull(.Item("backcolour")) Then
                                                CellRollItem(.Item("DAYID"), BRoomloop).backcolour = System.Drawing.Color.FromArgb(CInt(Val(.Item("BackColour") & "")))
                                                CellRollItem(.Item("DAYID"), BRoomloop).fontcolour = System.Drawing.Color.FromArgb(CInt(Val(.Item("FontColour") & "")))
                                            End If
                                        End If

                                    Case "Block"
                                        ' The description is shown directly, with no year prefix
                                        ' or code.
                                        CellRollItem(.Item("DAYID"), BRoomloop).Descriptor = .Item("Description")
                                        If Trim(.Item("Description") & "") > "" Then
                                            CellRollItem(.Item("DAYID"), BRoomloop).backcolour = System.Drawing.Color.SteelBlue
                                        Else
                                            ' A blank description clears the background to an
                                            ' empty Color, instead of keeping the near-white
                                            ' default.
                                            CellRollItem(.Item("DAYID"), BRoomloop).backcolour = Nothing
                                        End If
                                    Case "SuperBlock"
                                        CellRollItem(.Item("DAYID"), BRoomloop).Descriptor = .Item("Description")
                                        If Trim(.Item("Description") & "") > "" Then
                                            ' Superblocks use the lighter blue, so they can be
                                            ' told apart from plain blocks.
                                            CellRollItem(.Item("DAYID"), BRoomloop).backcolour = System.Drawing.Color.LightSteelBlue
                                        Else
                                            CellRollItem(.Item("DAYID"), BRoomloop).backcolour = Nothing
                                        End If
                                End Select
                            Else
                                'there is a clash
                                CellRollItem(.Item("DAYID"), BRoomloop).fontcolour = System.Drawing.Color.Yellow
                                ' The clash branch: this day and slot already has a descriptor
                                ' from an earlier row.
                                Select Case type
                                    Case "Staff"
                                        ' Staff and Room clashes keep the existing text and append
                                        ' the next class's year prefix and subject code. Every
                                        ' class sharing the slot therefore stays listed in one
                                        ' cell.
                                        CellRollItem(.Item("DAYID"), BRoomloop).Descriptor = CellRollItem(.Item("DAYID"), BRoomloop).Descriptor & vbCrLf & IIf(Val(Mid(.Item("clsscode"), 1, 2)) > 0 And Val(Mid(.Item("clsscode"), 1, 2)) < 99, "Y" & Val(Mid(.Item("clsscode"), 1, 2)) & vbCrLf, "") & .Item("Code")
                                    Case "Room"
                                        CellRollItem(.Item("DAYID"), BRoomloop).Descriptor = CellRollItem(.Item("DAYID"), BRoomloop).Descriptor & vbCrLf & IIf(Val(Mid(.Item("clsscode"), 1, 2)) > 0 And Val(Mid(.Item("clsscode"), 1, 2)) < 99, "Y" & Val(Mid(.Item("clsscode"), 1, 2)) & vbCrLf, "") & .Item("code")
                                    Case Else
                                        ' Student, Block and SuperBlock clashes replace the whole
                                        ' text with "CLASH", which discards the earlier entry.
                                        CellRollItem(.Item("DAYID"), BRoomloop).Descriptor = "CLASH"
                                End Select
                                ' The black background and white text set here win over the yellow
                                ' set just above, because these lines run after it.
                                CellRollItem(.Item("DAYID"), BRoomloop).backcolour = System.Drawing.Color.Black
                                CellRollItem(.Item("DAYID"), BRoomloop).fontcolour = System.Drawing.Color.White

                            End If
                            ' Recorded whether the cell was freshly filled or clashed, so every
                            ' cell that a row reaches carries its lesson pattern.
                            CellRollItem(.Item("DAYID"), BRoomloop).Pattern = .Item("LESSONPatternID")
                        Else
                            'It is a booking
                            dayIndex = Array.IndexOf(dateArray, .Item("Schooldate"))
                            ' IndexOf compares the row's school date with the boxed dates in
                            ' dateArray. Dates beyond the first d school dates give -1 and are
                            ' dropped.
                            If dayIndex >= 0 Then
                                ' Booking rows follow the same fill-or-clash rule as the Room
                                ' view, but are placed by date position instead of by DAYID.
                                If CellRollItem(dayIndex, BRoomloop).Descriptor & "" = "" Then
                                    If .Item("code") & "" = "" Then
                                        CellRollItem(dayIndex, BRoomloop).Descriptor = IIf(Val(Mid(.Item("clsscode"), 1, 2)) > 0 And Val(Mid(.Item("clsscode"), 1, 2)) < 99, "Y" & Val(Mid(.Item("clsscode"), 1, 2)) & vbCrLf, "") & .Item("subject") & vbCrLf & .Item("stffcode") & vbCrLf & "(" & .Item("CLSSCODE") & ")"
                                    Else
                                        CellRollItem(dayIndex, BRoomloop).Descriptor = IIf(Val(Mid(.Item("clsscode"), 1, 2)) > 0 And Val(Mid(.Item("clsscode"), 1, 2)) < 99, "Y" & Val(Mid(.Item("clsscode"), 1, 2)) & vbCrLf, "") & .Item("Code") & vbCrLf & .Item("stffcode") & vbCrLf & "(" & .Item("CLSSCODE") & ")"
                                        If Not IsDBNull(.Item("backcolour")) Then
                                            CellRollItem(dayIndex, BRoomloop).backcolour = System.Drawing.Color.FromArgb(CInt(Val(.Item("BackColour") & "")))
                                            CellRollItem(dayIndex, BRoomloop).fontcolour = System.Drawing.Color.FromArgb(CInt(Val(.Item("FontColour") & "")))
                                        End If
                                    End If
                                Else
                                    'there is a clash
                                    CellRollItem(dayIndex, BRoomloop).Descriptor = "CLASH"
                                    ' Unlike the Room view, a booking-grid clash does not keep the
                                    ' earlier text.
                                    CellRollItem(dayIndex, BRoomloop).backcolour = System.Drawing.Color.Black
                                    CellRollItem(dayIndex, BRoomloop).fontcolour = System.Drawing.Color.White
                                End If
                                ' The pattern is recorded only for dates that fall within the
                                ' grid.
                                CellRollItem(dayIndex, BRoomloop).Pattern = .Item("LESSONPatternID")

                            End If
                        End If
                    End If


                End If
            End With
        Next ss
        ' Room bookings are applied after all timetabled lessons, so a lesson always occupies the
        ' cell first, and a booking on top of it is shown as overbooked.
        If type = "Booking" Then
            ' Joining through TimetableDates and DAYS gives each booking date its lesson pattern.
            ' The Period column, combined with that pattern, finds the column in nd.
            Dim table3 As DataTable = GetDatabaseTable(("SELECT distinct Booking.*, DAYS.LessonPatternID FROM (Booking INNER JOIN TimetableDates ON Booking.Date = TimetableDates.SchoolDate) INNER JOIN DAYS ON TimetableDates.DAYID = DAYS.DAYID   where room= " & ToSqLText(code, "String")) & " AND  [date]>= " & ToSqLText(dt, "Date") & " order by [date]", dcSchool)
            'all bookings for room 
            For aa = 0 To table3.Rows.Count - 1
                With table3.Rows(aa)
                    If nd.Nodes(.Item("LessonpatternID").ToString & .Item("Period").ToString) IsNot Nothing Then
                        no = Val(nd.Nodes(.Item("LessonpatternID").ToString & .Item("Period").ToString).Text)
                        ' The booking's Date must equal a date in dateArray exactly to be placed.
                        dayIndex = Array.IndexOf(dateArray, .Item("Date"))
                        If dayIndex >= 0 Then
                            ' A free cell shows who booked it. If a second booking lands in the
                            ' same slot, it finds this text and takes the overbooked branch.
                            If CellRollItem(dayIndex, no).Descriptor & "" = "" Then
                                CellRollItem(dayIndex, no).Descriptor = "(Booked by " & .Item("Description") & ")"
                                'Check if the booking has been overridden

                                If (Not LookUpInfo("Select Bookingoverride from staff where login = " & ToSqLText(stfflogincode, "STRING"), 0, 0, dcSchool) And LookUpInfo("Select NoBookingLimits from staff where login = " & ToSqLText(stfflogincode, "STRING"), 0, 0, dcSchool)) Then
                                    ' The two flags come from the staff row of the current login
                                    ' (stfflogincode). Dark green requires Bookingoverride to be
                                    ' false and NoBookingLimits to be true, and every other
                                    ' combination gives light green. Both lookups run again for
                                    ' each booking row.
                                    CellRollItem(dayIndex, no).backcolour = System.Drawing.Color.DarkGreen
                                Else
                                    CellRollItem(dayIndex, no).backcolour = System.Drawing.Color.LightGreen
                                End If
                                CellRollItem(dayIndex, no).fontcolour = System.Drawing.Color.Black
                            Else
                                ' The existing multi-line text is flattened onto one line, and the
                                ' overbooking note goes on a new line. For example, "MA", vbCrLf,
                                ' "ABC" becomes "MA ABC" followed by "(Overbooked by …)". The red
                                ' background marks the slot regardless of whether a lesson or a
                                ' booking held it first.
                                CellRollItem(dayIndex, no).Descriptor = (CellRollItem(dayIndex, no).Descriptor.Replace(vbCrLf, " ") & vbCrLf & "(Overbooked by " & .Item("Description") & ")")
                                CellRollItem(dayIndex, no).backcolour = System.Drawing.Color.Red
                                CellRollItem(dayIndex, no).fontcolour = System.Drawing.Color.Black
                            End If
                        End If
                    End If
                End With
            Next aa
        End If
        ' The filled array goes back to the caller typed as Array. Callers index it by day and
        ' then column.
        Return CellRollItem
    End Function
 End Module
