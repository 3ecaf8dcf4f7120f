''' <summary>Issue 4: the screens' images come from their .resx files (frmMenu's side-bar list, frmStudentsShow's tab and flag lists).</summary>
Public Class ResourcesTests
    <Fact>
    Public Sub MenuAndStudentScreensOpenWithTheirImageLists()
        TestDatabase.Fresh()
        Dim m As frmMenu = Global.EvbeTo.My.MyProject.Forms.frmMenu
        If Not m.Visible Then m.Show()
        Assert.Equal(1495, m.imlButtons.Images.Count)
        Assert.Equal(New Size(48, 48), m.imlButtons.Images(1268).Size)
        Dim s As frmStudentsShow = CType(ObjectFinder.CreateForm("frmStudentsShow", "F"), frmStudentsShow)
        s.StartFlag = ""
        s.MdiParent = m
        s.Show()
        Assert.Equal(17, s.imlTabs.Images.Count)
        Assert.Equal(New Size(32, 32), s.imlFlags.Images(1).Size)
        s.Close()
    End Sub
End Class
