Public Class ClipTests
    Private Shared ReadOnly Sep As String = Path.DirectorySeparatorChar

    Private Shared Function NewSite(ByVal top As String) As Site
        Dim st As New Site("News*Daily", "http://127.0.0.1:8107/a.html", "Default", "A")
        st.TopFolder = top
        st.Parent = "_World"
        st.FullPath = Sep & "World" & Sep & "Europe"
        st.DateFormat = SiteProperty.DatePattern.yyyyMMdd
        Return st
    End Function

    <Fact>
    Public Sub PathSolverBuildsOneFolderPerLevel()
        Dim top As String = NewWorkFolder()
        Dim st As Site = NewSite(top)
        Dim ps As New PathSolver
        ps.Key_Word = "kw"
        ps.Link_Label = "Sun: rise?"
        Dim day As String = Format(Now, "yyyyMMdd")

        st.AutoClip1stSubFolder = SiteProperty.SubFolder.SiteID
        st.AutoClip2ndSubFolder = SiteProperty.SubFolder.KeyWord_Date
        st.AutoClip3rdSubFolder = SiteProperty.SubFolder.LinkLabel
        Assert.Equal(Path.Combine(top, "NewsDaily", "kw" & day, "Sun rise") & Sep, ps.FileDir(PathSolver.Auto_Action.AutoClip, st))

        st.AutoDL1stSubFolder = SiteProperty.SubFolder.CategoryTree
        st.AutoDL2ndSubFolder = SiteProperty.SubFolder.Category
        Assert.Equal(Path.Combine(top, "World", "Europe", "_World") & Sep, ps.FileDir(PathSolver.Auto_Action.AutoDownload, st))

        Assert.Equal(Path.Combine(top, "Temp") & Sep, ps.FileDir(PathSolver.Auto_Action.AutoExplorer, st))
    End Sub

    <Fact>
    Public Sub PathSolverNamesTheFileWithOneDotAndNumbersATakenName()
        Dim top As String = NewWorkFolder()
        Dim st As Site = NewSite(top)
        st.AutoClip1stSubFolder = SiteProperty.SubFolder.KeyWord
        st.FileNamingClip = SiteProperty.FIleNaming.Category_SiteID_LinkLabel
        st.FileNamingADL = SiteProperty.FIleNaming.KeyWord_OriginalName
        Dim ps As New PathSolver
        ps.Key_Word = "kw"
        ps.Link_Label = "A/B\C"
        ps.Extention = ".rtf"
        ps.OriginalFileName = "pic.jpg"
        Dim dir As String = Path.Combine(top, "kw") & Sep

        Dim clip As String = ps(PathSolver.Auto_Action.AutoClip, st)
        Assert.Equal(dir & "World_NewsDaily_ABC.rtf", clip)
        Assert.True(Directory.Exists(dir))
        File.WriteAllText(clip, "")
        File.WriteAllText(dir & "World_NewsDaily_ABC(1).rtf", "")
        Assert.Equal(dir & "World_NewsDaily_ABC(2).rtf", ps(PathSolver.Auto_Action.AutoClip, st))

        Assert.Equal(Path.Combine(top, "Temp", "kwpic.jpg"), ps(PathSolver.Auto_Action.AutoDownload, st))
    End Sub
End Class
