' Builds SQL text for a staff-by-period timetable grid, where rows are day/lesson slots, columns
' are staff codes and each cell shows what that staff member has placed in that slot. MakeQuery
' and MakeQueryNotTeaching return Access crosstab (TRANSFORM…PIVOT) statements as strings.
' StaffQuery sends a SQL Server PIVOT batch to Database.dcSchool and returns the resulting table.
' All three take a mode string ("All", "Subject", "Block", "SuperBlock", "Year") and a selection
' text s, and embed the filter value directly in the SQL: numbers through Val, subject names with
' single quotes doubled. They also read chkSplitSuperblock, and one of them reads
' chkNonTeachingPeriods, at call time, so the SQL reflects whatever those boxes show when it is
' built.
Partial Public Class frmTimetablingStaffGrid
    Inherits SAForm

#Region "Create query"

    ''' <summary>
    ''' Returns the crosstab SQL as a string typed Object, or "" for an unrecognised t. Every branch
    ''' has the same shape: q1 lists every day/lesson slot for each staff code in scope, q2 lists
    ''' timetable placements with their staff code, q3 left-joins them so empty slots survive, and
    ''' TRANSFORM pivots q3 on staff code. V is spliced in as a column name, so it must be one of
    ''' q3's columns (DAYID, Lesson, d, STFFCODE, TTID, s, Subject).
    ''' </summary>
    Private Function MakeQuery(ByVal s As String, ByVal t As String, ByVal V As String) As Object

        ' Stays "" when t matches no Case, so callers then receive an empty string rather than
        ' SQL.
        Dim crosstabSql As String = ""

        Select Case t
            Case "All"

                ' LESSONS and DAYS are comma-joined with no condition, so every day pairs with
                ' every lesson for each staff/subject combination. Code concatenates rather than
                ' adds: DAYID 3 and lesson 5 give 300 & 5 = "3005". The label d joins day, week
                ' and lesson description with spaces.
                Dim q1 As String = " SELECT DISTINCT [DAYID]*100&[lesson] AS Code, DAYS.DAYID, LESSONS.Lesson, days.DAY & ' ' & days.week & ' ' & lessons.description AS d, OptionSplit.STFFCODE, Options.Subject " & _
              "FROM LESSONS, DAYS, ((Options INNER JOIN OptionSplit ON Options.OptionID = OptionSplit.OptionID) INNER JOIN Blocks ON Options.BlockID = Blocks.BlockID) " & _
              "GROUP BY [DAYID]*100&[lesson], DAYS.DAYID, LESSONS.Lesson, days.DAY & ' ' & days.week & ' ' & lessons.description, OptionSplit.STFFCODE, Options.Subject " & _
              " ORDER BY OptionSplit.STFFCODE "

                ' Timetable placements tagged with the staff code of the option split they belong
                ' to; the same text recurs in the other branches except the split SuperBlock
                ' layout.
                Dim q2 As String = " SELECT NewTimetable.DAY, NewTimetable.PERIOD, NewTimetable.BID, NewTimetable.OID, NewTimetable.OSID, OptionSplit.STFFCODE, NewTimetable.TTID" & _
                                    " FROM OptionSplit INNER JOIN NewTimetable ON OptionSplit.OptionsplitID = NewTimetable.OSID "


                ' The left joins keep every q1 slot even without a placement, leaving TTID, s and
                ' Subject null there. s is byear, a hyphen, then the block description's last
                ' character when it compares as text between '1' and '99', otherwise its first two
                ' characters. For example, byear 10 with "Block 3" gives "10-3", while "Option A"
                ' gives "10-Op" because "A" sorts after "99".
                Dim q3 As String = " SELECT q1.DAYID, q1.Lesson, q1.d, q1.STFFCODE, q2.TTID,blocks.byear & '-' & IIf(Right((blocks.description),1)>='1' And Right((blocks.description),1)<='99',Right((blocks.description),1),Left((blocks.description),2)) as s, Options.Subject" & _
                                        " FROM (( (" & q1 & ") as q1 LEFT JOIN  (" & q2 & ") as q2 " & _
                                        "ON (q1.STFFCODE = q2.STFFCODE) AND (q1.Lesson = q2.PERIOD) AND (q1.DAYID = q2.DAY)) LEFT JOIN Options ON q2.OID = Options.OptionID) LEFT Join Blocks on options.blockid = blocks.blockid "

                ' Produces one row per slot, ordered by day then lesson, and one column per staff
                ' code. First picks a single value when several placements share a staff code and
                ' slot.
                crosstabSql = " TRANSFORM First(q3." & V & ") AS FirstOfSubject " & _
                      "SELECT q3.d From  (" & q3 & ") as q3" & _
                        " GROUP BY q3.DAYID, q3.Lesson, q3.d ORDER BY q3.DAYID, q3.Lesson " & _
                       "PIVOT q3.STFFCODE"

            ' s is a display text whose subject name precedes its last "(", so "Maths (12)"
            ' filters on "Maths " with the space kept. s must contain "(", because otherwise Mid
            ' receives a length of -1 and throws.
            Case "Subject"

                'Get query shell for new lessons grid
                Dim q1 As String = " SELECT DISTINCT [DAYID]*100&[lesson] AS Code, DAYS.DAYID, LESSONS.Lesson, days.DAY & ' ' & days.week & ' ' & lessons.description AS d, OptionSplit.STFFCODE, Options.Subject " & _
            "FROM LESSONS, DAYS, ((Options INNER JOIN OptionSplit ON Options.OptionID = OptionSplit.OptionID) INNER JOIN Blocks ON Options.BlockID = Blocks.BlockID)  " & _
            "GROUP BY [DAYID]*100&[lesson], DAYS.DAYID, LESSONS.Lesson, days.DAY & ' ' & days.week & ' ' & lessons.description, OptionSplit.STFFCODE, Options.Subject " & _
        "Having (((Options.Subject) = '" & Replace(Mid(s, 1, InStrRev(s, "(") - 1), "'", "''") & "')) " & _
            "ORDER BY OptionSplit.STFFCODE "

                Dim q2 As String = " SELECT NewTimetable.DAY, NewTimetable.PERIOD, NewTimetable.BID, NewTimetable.OID, NewTimetable.OSID, OptionSplit.STFFCODE, NewTimetable.TTID" & _
                                    " FROM OptionSplit INNER JOIN NewTimetable ON OptionSplit.OptionsplitID = NewTimetable.OSID "

                Dim q3 As String = " SELECT q1.DAYID, q1.Lesson, q1.d, q1.STFFCODE, q2.TTID,blocks.byear & '-' & IIf(Right((blocks.description),1)>='1' And Right((blocks.description),1)<='99',Right((blocks.description),1),Left((blocks.description),2)) as s, Options.Subject" & _
                                        " FROM (( (" & q1 & ") as q1 LEFT JOIN  (" & q2 & ") as q2 " & _
                                        "ON (q1.STFFCODE = q2.STFFCODE) AND (q1.Lesson = q2.PERIOD) AND (q1.DAYID = q2.DAY)) LEFT JOIN Options ON q2.OID = Options.OptionID) LEFT Join Blocks on options.blockid = blocks.blockid "

                crosstabSql = " TRANSFORM First(q3." & V & ") AS FirstOfSubject " & _
                      "SELECT q3.d From  (" & q3 & ") as q3" & _
                        " GROUP BY q3.DAYID, q3.Lesson, q3.d ORDER BY q3.DAYID, q3.Lesson " & _
                       "PIVOT q3.STFFCODE"

            ' Val reads only the leading number of s: "12 (Year 10)" gives 12, and text with no
            ' leading digits gives 0.
            Case "Block"

                ' Here q1 drops Options.Subject and groups by BlockID so that the HAVING clause
                ' can test it; each row stands for one slot and staff code.
                Dim q1 As String = "SELECT DISTINCT [DAYID]*100&[lesson] AS Code, DAYS.DAYID, LESSONS.Lesson, days.DAY & ' ' & days.week & ' ' & lessons.description AS d, OptionSplit.STFFCODE " & _
              "FROM LESSONS, DAYS, ((Options INNER JOIN OptionSplit ON Options.OptionID = OptionSplit.OptionID) INNER JOIN Blocks ON Options.BlockID = Blocks.BlockID) " & _
              "GROUP BY [DAYID]*100&[lesson], DAYS.DAYID, LESSONS.Lesson, days.DAY & ' ' & days.week & ' ' & lessons.description, OptionSplit.STFFCODE, Options.BlockID " & _
          "Having (((Options.BlockID) = " & Val(s) & " )) ORDER BY OptionSplit.STFFCODE"


                Dim q2 As String = " SELECT NewTimetable.DAY, NewTimetable.PERIOD, NewTimetable.BID, NewTimetable.OID, NewTimetable.OSID, OptionSplit.STFFCODE, NewTimetable.TTID" & _
                                    " FROM OptionSplit INNER JOIN NewTimetable ON OptionSplit.OptionsplitID = NewTimetable.OSID "


                Dim q3 As String = " SELECT q1.DAYID, q1.Lesson, q1.d, q1.STFFCODE, q2.TTID,blocks.byear & '-' & IIf(Right((blocks.description),1)>='1' And Right((blocks.description),1)<='99',Right((blocks.description),1),Left((blocks.description),2)) as s, Options.Subject" & _
                                        " FROM (( (" & q1 & ") as q1 LEFT JOIN  (" & q2 & ") as q2 " & _
                                        "ON (q1.STFFCODE = q2.STFFCODE) AND (q1.Lesson = q2.PERIOD) AND (q1.DAYID = q2.DAY)) LEFT JOIN Options ON q2.OID = Options.OptionID) LEFT Join Blocks on options.blockid = blocks.blockid "

                crosstabSql = " TRANSFORM First(q3." & V & ") AS FirstOfSubject " & _
                      "SELECT q3.d From  (" & q3 & ") as q3" & _
                        " GROUP BY q3.DAYID, q3.Lesson, q3.d ORDER BY q3.DAYID, q3.Lesson " & _
                       "PIVOT q3.STFFCODE"

            ' Two layouts exist, chosen by chkSplitSuperblock at the moment the query is built.
            Case "SuperBlock"

                If chkSplitSuperblock.Checked = False Then

                    ' Filters on SuperblockID with WHERE instead of grouping; DISTINCT removes the
                    ' duplicate rows the unconditioned cross join produces.
                    Dim q1 As String = "SELECT DISTINCT [DAYID]*100 & [lesson] AS Code, DAYS.DAYID, LESSONS.Lesson, days.DAY & ' ' & days.week & ' ' &" _
                    & " lessons.description AS d, OptionSplit.STFFCODE, Blocks.SuperblockID " _
                    & "FROM LESSONS, DAYS, ((Options INNER JOIN OptionSplit ON Options.OptionID = OptionSplit.OptionID) INNER JOIN Blocks ON Options.BlockID = Blocks.BlockID)" _
                    & " Where (((Blocks.SuperblockID) = " & Val(s) & " )) ORDER BY OptionSplit.STFFCODE"

                    Dim q2 As String = " SELECT NewTimetable.DAY, NewTimetable.PERIOD, NewTimetable.BID, NewTimetable.OID, NewTimetable.OSID, OptionSplit.STFFCODE, NewTimetable.TTID" & _
                                     " FROM OptionSplit INNER JOIN NewTimetable ON OptionSplit.OptionsplitID = NewTimetable.OSID "


                    Dim q3 As String = " SELECT q1.DAYID, q1.Lesson, q1.d, q1.STFFCODE, q2.TTID,blocks.byear & '-' & IIf(Right((blocks.description),1)>='1' And Right((blocks.description),1)<='99',Right((blocks.description),1),Left((blocks.description),2)) as s, Options.Subject" & _
                                        " FROM ((( (" & q1 & ") as q1 LEFT JOIN  (" & q2 & ") as q2 " & _
                                        "ON (q1.STFFCODE = q2.STFFCODE) AND (q1.Lesson = q2.PERIOD) AND (q1.DAYID = q2.DAY)) LEFT JOIN Options ON q2.OID = Options.OptionID) LEFT Join Blocks on options.blockid = blocks.blockid) "

                    crosstabSql = " TRANSFORM First(q3." & V & ") AS FirstOfSubject " & _
                          "SELECT q3.d From  (" & q3 & ") as q3" & _
                            " GROUP BY q3.DAYID, q3.Lesson, q3.d ORDER BY q3.DAYID, q3.Lesson " & _
                           "PIVOT q3.STFFCODE"
                Else


                    ' In the split layout the pivot label becomes "(item:lessons) STFFCODE", e.g.
                    ' item A with 3 lessons for staff JS gives "(A:3) JS", so each option item and
                    ' split gets its own column. st2 keeps the bare staff code for joining.
                    Dim q1 As String = "SELECT DISTINCT [DAYID]*100&[lesson] AS Code, DAYS.DAYID, LESSONS.Lesson, days.DAY & ' ' & days.week & ' ' & lessons.description AS d, " _
                    & " '(' &  options.item  & ':' &  optionsplit.lessons & ') ' & OptionSplit.STFFCODE  as stffcode,options.item, OptionSplit.STFFCODE as st2,optionsplit.lessons,options.subject, Blocks.SuperblockID " _
                    & "FROM LESSONS, DAYS, ((Options INNER JOIN OptionSplit ON Options.OptionID = OptionSplit.OptionID) INNER JOIN Blocks ON Options.BlockID = Blocks.BlockID) " _
                    & " Where (((Blocks.SuperblockID) = " & Val(s) & " )) ORDER BY options.item, OptionSplit.STFFCODE"


                    ' Builds the same label for timetable rows, joining Options to reach the item,
                    ' and exposes the bare staff code as st2.
                    Dim q2 As String = " SELECT NewTimetable.DAY, NewTimetable.PERIOD, NewTimetable.BID, NewTimetable.OID, NewTimetable.OSID, " _
                                        & "  '(' &  options.item  & ':' &  optionsplit.lessons & ') ' & OptionSplit.STFFCODE as stffcode, OptionSplit.STFFCODE  as st2 , NewTimetable.TTID" _
                                        & " FROM options inner join (OptionSplit INNER JOIN NewTimetable ON OptionSplit.OptionsplitID = NewTimetable.OSID) on options.optionid=optionsplit.optionid "

                    ' Placements are matched on st2, lesson and day rather than on the label. s
                    ' gains "[item]" after the year-block code when the description is non-empty,
                    ' e.g. byear 10, "Block 2", item B gives "10-2[B]". An empty or null
                    ' description leaves just "10-".
                    Dim q3 As String = " SELECT q1.DAYID, q1.Lesson, q1.d, q1.STFFCODE, q2.TTID,blocks.byear & '-' & iif(blocks.description>'',IIf(Right((blocks.description),1)>='1' And Right((blocks.description),1)<='99',Right((blocks.description),1) ,Left((blocks.description),2) ) & '[' & options.item & ']','') " _
                                     & " as s, Options.Subject" & _
                                       " FROM ((( (" & q1 & ") as q1 LEFT JOIN  (" & q2 & ") as q2 " & _
                                       "ON (q1.ST2 = q2.ST2) AND (q1.Lesson = q2.PERIOD) AND (q1.DAYID = q2.DAY)) LEFT JOIN Options ON q2.OID = Options.OptionID) LEFT Join Blocks on options.blockid = blocks.blockid) "

                    ' Pivots on q3.STFFCODE, which in this branch is the label from q1, so the
                    ' columns read "(item:lessons) code".
                    crosstabSql = " TRANSFORM First(q3." & V & ") AS FirstOfSubject " & _
                          "SELECT q3.d From  (" & q3 & ") as q3" & _
                            " GROUP BY q3.DAYID, q3.Lesson, q3.d ORDER BY q3.DAYID, q3.Lesson " & _
                           "PIVOT q3.STFFCODE"

                End If


            ' Uses Val(s) directly, so s must start with the year number; "10 (Year 10)" gives 10.
            Case "Year"

                Dim q1 As String = "SELECT DISTINCT [DAYID]*100&[lesson] AS Code, DAYS.DAYID, LESSONS.Lesson, days.DAY & ' ' & days.week & ' ' & lessons.description AS d, OptionSplit.STFFCODE, Blocks.SuperblockID " & _
              "FROM LESSONS, DAYS, ((Options INNER JOIN OptionSplit ON Options.OptionID = OptionSplit.OptionID) INNER JOIN Blocks ON Options.BlockID = Blocks.BlockID) " & _
              "Where (((blocks.byear) = " & Val(s) & " )) ORDER BY OptionSplit.STFFCODE"


                Dim q2 As String = " SELECT NewTimetable.DAY, NewTimetable.PERIOD, NewTimetable.BID, NewTimetable.OID, NewTimetable.OSID, OptionSplit.STFFCODE, NewTimetable.TTID" & _
                                     " FROM OptionSplit INNER JOIN NewTimetable ON OptionSplit.OptionsplitID = NewTimetable.OSID "


                Dim q3 As String = " SELECT q1.DAYID, q1.Lesson, q1.d, q1.STFFCODE, q2.TTID,blocks.byear & '-' & IIf(Right((blocks.description),1)>='1' And Right((blocks.description),1)<='99',Right((blocks.description),1),Left((blocks.description),2)) as s, Options.Subject" & _
                                        " FROM ((( (" & q1 & ") as q1 LEFT JOIN  (" & q2 & ") as q2 " & _
                                        "ON (q1.STFFCODE = q2.STFFCODE) AND (q1.Lesson = q2.PERIOD) AND (q1.DAYID = q2.DAY)) LEFT JOIN Options ON q2.OID = Options.OptionID) LEFT Join Blocks on options.blockid = blocks.blockid) "

                crosstabSql = " TRANSFORM First(q3." & V & ") AS FirstOfSubject " & _
                      "SELECT q3.d From  (" & q3 & ") as q3" & _
                        " GROUP BY q3.DAYID, q3.Lesson, q3.d ORDER BY q3.DAYID, q3.Lesson " & _
                       "PIVOT q3.STFFCODE"


        End Select

        ' Holds the SQL from the matched branch, or "" when no branch ran.
        Return crosstabSql

    End Function

#End Region

#Region "Create Temp table"


    Private Function StaffQuery(ByVal t As String, ByVal s As String, ByVal D As String) As DataTable

        Dim w As String = ""
        Dim z As String = ""
        Dim x As String = ""

        ' Receives the distinct staff codes under the chosen filter; the STFFCODE>'' test drops
        ' both empty codes and nulls.
        Dim dbT As New DataTable()

        Select Case t

            Case "All"
                w = ""
                ' "All" has no filter beyond the non-empty code test.
                dbT = Database.GetDatabaseTable("SELECT DISTINCT OptionSplit.STFFCODE FROM         OptionSplit INNER JOIN Options ON OptionSplit.OptionsID = Options.OptionsID " _
                & "INNER JOIN Blocks ON Options.BlockID = Blocks.BlocksID where STFFCODE>'' order by stffcode ", Database.dcSchool)
            Case "Subject"
                ' Extracts the subject name the same way as MakeQuery: the text before the last
                ' "(", with quotes doubled. This WHERE is then extended with AND in the query
                ' below.
                w = " WHERE(((options.subject) = '" & Replace(Mid(s, 1, InStrRev(s, "(") - 1), "'", "''") & "' )) "

                dbT = Database.GetDatabaseTable("SELECT DISTINCT OptionSplit.STFFCODE FROM         OptionSplit INNER JOIN Options ON OptionSplit.OptionsID = Options.OptionsID " _
                & "INNER JOIN Blocks ON Options.BlockID = Blocks.BlocksID " & w & "  AND STFFCODE>'' order by stffcode ", Database.dcSchool)


            Case "Block"
                ' The block ID comes from the leading number of s through Val.
                w = " where (((Options.BlockID) = " & Val(s) & " )) "

                dbT = Database.GetDatabaseTable("SELECT DISTINCT OptionSplit.STFFCODE FROM         OptionSplit INNER JOIN Options ON OptionSplit.OptionsID = Options.OptionsID " _
                & "INNER JOIN Blocks ON Options.BlockID = Blocks.BlocksID " & w & "  AND STFFCODE>'' order by stffcode ", Database.dcSchool)

            ' Both settings of chkSplitSuperblock yield the same SuperblockID filter here.
            Case "SuperBlock"
                If chkSplitSuperblock.Checked = False Then
                    w = "  Where (((Blocks.SuperblockID) = " & Val(s) & " )) "
                Else
                    w = " Where (((Blocks.SuperblockID) = " & Val(s) & " )) "
                End If

                dbT = Database.GetDatabaseTable("SELECT DISTINCT OptionSplit.STFFCODE FROM         OptionSplit INNER JOIN Options ON OptionSplit.OptionsID = Options.OptionsID " _
                 & "INNER JOIN Blocks ON Options.BlockID = Blocks.BlocksID " & w & "  AND STFFCODE>'' order by stffcode ", Database.dcSchool)

            Case "Year"
                ' Unlike MakeQuery, the year is read from the text before the last "(", so s must
                ' contain "("; "10 (23)" gives Val("10 ") = 10.
                dbT = Database.GetDatabaseTable("SELECT DISTINCT OptionSplit.STFFCODE FROM         OptionSplit INNER JOIN Options ON OptionSplit.OptionsID = Options.OptionsID " _
                & "INNER JOIN Blocks ON Options.BlockID = Blocks.BlocksID WHERE     (blocks.byear = " & Val(Mid(s, 1, InStrRev(s, "(") - 1)) & ")  AND STFFCODE>'' order by stffcode ", Database.dcSchool)
                w = " WHERE(((blocks.byear) = " & Val(Mid(s, 1, InStrRev(s, "(") - 1)) & " )) "

        End Select


        Dim SQLOUTPUT As String = ""
        ' For "B" and "NB", the cell shows the subject when byear is 99, otherwise the year plus a
        ' block code in T-SQL syntax. For example, byear 11 with "2X" passes the first-character
        ' test ('1' up to but not including '9') and takes the last character, giving "11-X"; "X1"
        ' fails it and gives "11-X1". "S" shows the subject alone, and "C" or any other value
        ' leaves SQLOUTPUT empty.
        Select Case D

            Case "B", "NB"
                SQLOUTPUT = " convert(nvarchar ,case when blocks.byear =99 then options.subject else(blocks.byear) & ''-'' & (case when substring(blocks.description,1,1)>=''1'' And substring(blocks.description,1,1)<''9'' then " _
                & "   substring(blocks.description,len(blocks.description),1) else substring(blocks.description,1,2) end) end ) "
            Case "S"
                SQLOUTPUT = " options.subject "
            Case "C"
        End Select

        ' "NB" switches the placement condition to newtt.OSID <> OptionSplitID, pairing each
        ' placement with the option's other split rows; every other D uses "=". The outer row key
        ' is dn = dayid*10+lesson, e.g. day 3 lesson 5 gives 35, whereas the inner d uses *100 and
        ' gives 305.
        Return Database.GetDatabaseTable(" DECLARE @SQL as VARCHAR(MAX) DECLARE @Columns AS VARCHAR(MAX) SELECT @Columns =  " _
        & vbTab & vbTab & "COALESCE(@Columns + ', ','') + QUOTENAME(stffcode )         FROM (SELECT distinct   days.DAYID*100+lessons.Lesson as d, Days.DAYID, lesson,Days.DayNumber, Days.day +' ' + Days.Week + ' ' + lessons.Description as LessonName, Lessons.TeachingPeriod, Staff.STFFCODE " _
                                                & "FROM      Lessons INNER JOIN Days ON Lessons.PatternID = Days.LessonPatternID CROSS JOIN Staff WHERE     (Lessons.TeachingPeriod = 1)) as q1 Left Join " _
                                                 & "(SELECT   NewTTID, OSID,  " & SQLOUTPUT & "  AS s, NewTT.DAY,NewTT.period, blocks.byear,    Blocks.Block, Blocks.Description, options.Subject ,optionsplit.STFFCODE " _
                                                                                                    & "FROM         ((Blocks INNER JOIN NewTT ON Blocks.BlocksID = NewTT.BID)    inner join Options on newtt.OID=options.OptionsID) inner join OptionSplit on options.OptionsID =OptionSplit.OptionsID where newtt.OSID" _
                                                 & IIf(D <> "NB", "=", "<>") & " optionsplit.OptionSplitID  ) " _
       & "SELECT " & vbTab & "dayid*10+lesson as dn,day + char(32)+ week + char(32) + description as LessonName    ,     ' + @Columns + '         " _
       & "FROM PivotData         PIVOT (   max(s) " & vbTab & "FOR stffcode " & vbTab & "IN (' + @Columns + ') ) AS PivotResult ORDER BY dayid,lesson' EXEC (@SQL) ", Database.dcSchool)


    End Function

#End Region

    ''' <summary>
    ''' Returns an Access crosstab string, or "" when the filter finds no staff codes. q1 crosses
    ''' every day/lesson slot with the listed staff, q2 collects placements, and the pivot shows
    ''' either the count of s (over) or its first value per slot and staff code. teaching decides
    ''' whether placements are matched to the staff member's own split (=) or to other splits of the
    ''' same option (&lt;&gt;). c = "C" shows the subject alone in the non-count grid.
    ''' </summary>
    Private Function MakeQueryNotTeaching(ByVal over As Boolean, ByVal teaching As Boolean, ByVal s As String, ByVal t As String, ByVal V As String, ByVal c As String) As Object

        Dim w As String = ""
        Dim z As String = ""
        Dim x As String = ""

        ' Comma-separated list of quoted staff codes, used as the IN filter on Staff in q1.
        Dim stafflist As String = ""
        Dim staffformat As String = ""

        Dim dbT As New DataTable()


        Select Case t

            Case "All"
                w = ""
                dbT = Database.GetDatabaseTable("SELECT DISTINCT OptionSplit.STFFCODE FROM     (    OptionSplit INNER JOIN Options ON OptionSplit.OptionsID = Options.OptionsID) INNER JOIN Blocks ON Options.BlockID = Blocks.BlocksID " _
                & "where STFFCODE >'' order by stffcode ", Database.dcSchool)

            Case "Subject"
                w = " WHERE(((options.subject) = '" & Replace(Mid(s, 1, InStrRev(s, "(") - 1), "'", "''") & "' )) "

                dbT = Database.GetDatabaseTable("SELECT DISTINCT OptionSplit.STFFCODE FROM     (    OptionSplit INNER JOIN Options ON OptionSplit.OptionsID = Options.OptionsID ) INNER JOIN Blocks ON Options.BlockID = Blocks.BlocksID " _
                & w & "  AND STFFCODE>'' order by stffcode ", Database.dcSchool)


            Case "Block"
                w = " where (((Options.BlockID) = " & Val(s) & " )) "

                dbT = Database.GetDatabaseTable("SELECT DISTINCT OptionSplit.STFFCODE FROM     (    OptionSplit INNER JOIN Options ON OptionSplit.OptionsID = Options.OptionsID ) INNER JOIN Blocks ON Options.BlockID = Blocks.BlocksID " _
                & w & "  AND STFFCODE>'' order by stffcode ", Database.dcSchool)

            Case "SuperBlock"

                If chkSplitSuperblock.Checked = False Then
                    w = "  Where (((Blocks.SuperblockID) = " & Val(s) & " )) "
                Else
                    w = " Where (((Blocks.SuperblockID) = " & Val(s) & " )) "
                End If


                dbT = Database.GetDatabaseTable("SELECT DISTINCT OptionSplit.STFFCODE FROM     (    OptionSplit INNER JOIN Options ON OptionSplit.OptionsID = Options.OptionsID ) INNER JOIN Blocks ON Options.BlockID = Blocks.BlocksID " _
                & w & "  AND STFFCODE>'' order by stffcode ", Database.dcSchool)
            Case "Year"

                dbT = Database.GetDatabaseTable("SELECT DISTINCT OptionSplit.STFFCODE FROM     (    OptionSplit INNER JOIN Options ON OptionSplit.OptionsID = Options.OptionsID ) INNER JOIN Blocks ON Options.BlockID = Blocks.BlocksID " _
                                        & "WHERE     (blocks.byear = " & Val(Mid(s, 1, InStrRev(s, "(") - 1)) & ")  AND STFFCODE>'' order by stffcode ", Database.dcSchool)

                w = " WHERE(((blocks.byear) = " & Val(Mid(s, 1, InStrRev(s, "(") - 1)) & " )) "


        End Select

        Dim drFstaff As DataRow

        If dbT IsNot Nothing AndAlso dbT.Rows.Count > 0 Then

            For Each drFstaff In dbT.Rows

                ' Each code goes through Database.ToSqLText with the "String" type so it can sit
                ' in the IN list.
                stafflist = stafflist & Database.ToSqLText(CStr(drFstaff.Item("stffcode")), "String") & ","
                staffformat = staffformat & "[" & drFstaff.Item("stffcode") & "],"

            Next

            ' Strips the trailing comma the loop leaves, e.g. "'AB','CD'," becomes "'AB','CD'".
            ' This is why an empty dbT must return first, since Remove(-1) would throw.
            stafflist = stafflist.Remove(stafflist.Length - 1)
            staffformat = staffformat.Remove(staffformat.Length - 1)
        Else
            ' With no staff in scope, the IN list would be empty, so callers get "" instead of
            ' SQL.
            Return ""
        End If


        ' Both settings keep only teaching periods; the unchecked setting also drops break
        ' periods.
        If chkNonTeachingPeriods.Checked = True Then
            x = " where lessons.teachingperiod=true"
        Else
            x = " where lessons.teachingperiod=true and lessons.breakperiod=false "
        End If

        Dim q As String = ""

        ' A count grid tallies s per slot and staff code, so a cell of 2 means two placements land
        ' on the same staff member in the same lesson. Slots with no placement still exist from
        ' q1, but their s is null, so they count 0.
        If over Then
            ' Cell text is the subject when byear is 99, otherwise the year, a hyphen and the
            ' first two characters of the description, e.g. byear 10 with "Block 1" gives "10-Bl".
            ' When teaching is true, "##" and the subject are appended, giving "10-Bl##Maths".
            q = "TRANSFORM count(q4.[s]) AS FirstOfs " & _
        "SELECT q4.[d],q4.Lessonname as Lesson FROM ( Select s,q3.STFFCODE,d,q3.lessonname from  " & _
        " (select q1.stffcode,q1.d ,q2.newttid,q2.OSID,s ,lessonname from  " & _
        " (SELECT distinct   days.DAYID*100+lessons.Lesson as d, Days.DAYID, lesson,Days.DayNumber, Days.day &' ' & Days.Week & ' ' & lessons.Description as LessonName, Lessons.TeachingPeriod, Staff.STFFCODE " & _
        "FROM    (  Lessons INNER JOIN Days ON Lessons.PatternID = Days.LessonPatternID ) , Staff " & x & " AND (Staff.STFFCODE in (" & stafflist & ")))  as q1  " & _
        " Left Join  " & _
        " (SELECT   NewTTID, OSID,   (" & Database.SQLIF("  blocks.byear =99 ", " options.subject ", " (blocks.byear) & '-' & mid(blocks.description,1,2) ") & " " & IIf(teaching, " & '##' & options.subject ", "") & " ) AS s, NewTT.DAY,NewTT.period, blocks.byear,    Blocks.Block, Blocks.Description, options.Subject ,optionsplit.STFFCODE " & _
        "FROM         ((Blocks INNER JOIN NewTT ON Blocks.BlocksID = NewTT.BID)    inner join Options on newtt.OID=options.OptionsID) inner join OptionSplit on options.OptionsID =OptionSplit.OptionsID where newtt.OSID " & IIf(teaching, "=", "<>") & "  optionsplit.OptionSplitID  )  " & _
        " as q2  on q1.DAYID=q2.DAY and q1.Lesson = q2.PERIOD and q1.STFFCODE=q2.STFFCODE ) " & _
        "  as q3  " & _
        " left join OptionSplit on q3.osid=optionsplit.OptionSplitID " & _
        ") as  q4 GROUP BY q4.[d],q4.lessonname PIVOT q4.STFFCODE "
        Else
            ' A value grid takes First(s) per slot and staff code, without the "##" suffix. c =
            ' "C" uses the subject alone, and any other c uses the year-block text from the count
            ' grid. q1's d here is numeric, DAYID*100+Lesson, so day 3 lesson 5 gives 305.
            q = "TRANSFORM First(q4.[s]) AS FirstOfs " & _
       "SELECT q4.[d],q4.lessonname as Lesson FROM ( Select s,q3.STFFCODE,d,q3.lessonname from  " & _
       " (select q1.stffcode,q1.d ,q2.newttid,q2.OSID,s ,lessonname from  " & _
       " (SELECT distinct   days.DAYID*100+lessons.Lesson as d, Days.DAYID, lesson,Days.DayNumber, Days.day &' ' & Days.Week & ' ' & lessons.Description as LessonName, Lessons.TeachingPeriod, Staff.STFFCODE " & _
       "FROM    (  Lessons INNER JOIN Days ON Lessons.PatternID = Days.LessonPatternID ) , Staff " & x & " AND (Staff.STFFCODE in (" & stafflist & ")))  as q1  " & _
       " Left Join  " & _
       " (SELECT   NewTTID, OSID,   " & IIf(c = "C", " options.subject ", Database.SQLIF(" blocks.byear = 99 ", " options.subject ", " (blocks.byear) & '-' & mid(blocks.description,1,2) ") & " ") & "  AS s, NewTT.DAY,NewTT.period, blocks.byear,    Blocks.Block, Blocks.Description, options.Subject ,optionsplit.STFFCODE " & _
       "FROM         ((Blocks INNER JOIN NewTT ON Blocks.BlocksID = NewTT.BID)    inner join Options on newtt.OID=options.OptionsID) inner join OptionSplit on options.OptionsID =OptionSplit.OptionsID where newtt.OSID " & IIf(teaching, "=", "<>") & "  optionsplit.OptionSplitID  )  " & _
       " as q2  on q1.DAYID=q2.DAY and q1.Lesson = q2.PERIOD and q1.STFFCODE=q2.STFFCODE ) " & _
       "  as q3  " & _
       " left join OptionSplit on q3.osid=optionsplit.OptionSplitID " & _
       ") as  q4 GROUP BY q4.[d],q4.lessonname PIVOT q4.STFFCODE "


        End If

        ' Returns the count grid when over is true, otherwise the value grid.
        Return q

    End Function

End Class
