' Builds a one-level tree of lessons, one child node per row, grouped in pattern order.
Imports System
Imports System.Data.OleDb
Imports System.Data.SqlClient


Partial Module Database


    Public Function ConvertLessonsBack(ByVal hideBreaks As Boolean) As TreeNode
        Dim Db As DataTable
        ' Sorting by patternid, then lesson, keeps each pattern's rows together so the counter
        ' below numbers them in sequence; hideBreaks keeps only teaching periods.
        Db = GetDatabaseTable("Select * from lessons " & IIf(hideBreaks, " where lessons.Teachingperiod = true ", "") & " order by patternid,lesson", dcSchool)

        Dim FirstP As Integer = 1
        Dim oldp As Integer = 0
        Dim newNode As New TreeNode
        For p As Integer = 0 To Db.Rows.Count - 1
            Dim r As DataRow = Db.Rows(p)
            ' The position restarts at 1 for each new pattern.
            If oldp <> r("PatternID") Then
                FirstP = 1
                oldp = CInt(r("PatternID"))
            End If
            ' The key joins PatternID and position, so pattern 3's lessons get keys "31", "32" and
            ' so on.
            newNode.Nodes.Add(r("PatternID") & FirstP, r("Lesson"))
            FirstP = FirstP + 1
            r = Nothing
        Next
        Return newNode
    End Function

End Module
