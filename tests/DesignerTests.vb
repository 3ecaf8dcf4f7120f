''' <summary>
''' Opens three tabbed screens against a fresh database and checks each screen's tab pages by name
''' and order. Where a screen has a gbSchool group box, it also checks that the box's text fields
''' name real table columns in their Tag.
''' </summary>
Public Class DesignerTests
    <Fact>
    Public Sub SetupAndStaffGridScreensOpenWithTheirTabPages()
        TestDatabase.Fresh()
        Database.DefineCellStyles()
        Dim school As DataTable = Database.GetDatabaseTable("Select * from CurrentSchool", Database.dcSchool)
        Dim list As DataTable = Database.GetDatabaseTable("Select * from SchoolList", Database.dcSchool)
        ' Each entry holds the form name, the tab control name, and then the expected tab page
        ' names in order.
        For Each s As String() In {New String() {"frmSetupWizard", "tabWizard", "tbSchool", "tbStaff", "tbStudents", "tbSchoolDay", "tbTerms", "tbHouses", "tbSubjects", "tbReviews", "tbTimetables"},
                                   New String() {"frmSetupBasics", "tbSetup", "tbBasics", "tbLessons", "tbTerms", "tbLists", "tbColours"},
                                   New String() {"frmTimetablingStaffGrid", "tabStaff", "tbStaff", "tbRoom", "tbSpecialBlocks", "tbPTStaff"}}
            Using f As Form = CType(ObjectFinder.CreateForm(s(0), "F"), Form)
                f.Show()
                ' Single fails unless exactly one control in the whole form tree has that name.
                Dim tabs As TabControl = CType(f.Controls.Find(s(1), True).Single(), TabControl)
                Assert.Equal(s.Skip(2), tabs.TabPages.Cast(Of TabPage).Select(Function(p) p.Name))
                Dim gb() As Control = f.Controls.Find("gbSchool", True)
                ' The loop runs zero times when the form has no gbSchool box; otherwise txtSchool1
                ' to txtSchool9 must each name a CurrentSchool column, and 1 to 7 must also name a
                ' SchoolList column.
                For i As Integer = 1 To If(gb.Length = 0, 0, 9)
                    Dim tag As String = gb(0).Controls("txtSchool" & i).Tag
                    Assert.True(school.Columns.Contains(tag) AndAlso (i > 7 OrElse list.Columns.Contains(tag)), tag)
                Next
            End Using
        Next
    End Sub
End Class
