''' <summary>
''' Checks that the site tree loads from the files copied into a fresh working folder, that a tree
''' saved by one form is read back by a new form in the same folder, and that SiteHandler finds
''' sites and categories by path. The first two tests load from disk, while the third builds a small
''' tree in memory and fills a TreeView from it.
''' </summary>
Public Class SiteTreeTests
    <Fact>
    Public Sub StartLoadsTheShippedTree()
        NewWorkFolder()
        Dim f As New Form1
        Assert.True(f.LoadSiteTree())
        Assert.Equal("TheRoot", f.sh.TreeTop.Name)
        Assert.NotNull(f.sh("TheRoot\DefaultSite"))
    End Sub

    <Fact>
    Public Sub SavedTreeIsLoadedAtTheNextStart()
        Dim folder As String = NewWorkFolder()
        Dim f As New Form1
        f.LoadSiteTree()
        f.sh.AddSite(Nothing, New Site("Site2", "http://127.0.0.1:8000/b.html", "Default", "Page B"))
        f.FileMenuSaveSites_Click(Nothing, Nothing)
        ' The backup name ends with the weekday name, so on a Monday the save must leave
        ' SiteTree_bkupMonday.dat in the working folder.
        Assert.True(File.Exists(Path.Combine(folder, "SiteTree_bkup" & Today.DayOfWeek.ToString & ".dat")))

        ' The new form reads only what is on disk, so Site2 can come back only through the saved
        ' file.
        Dim f2 As New Form1
        Assert.True(f2.LoadSiteTree())
        Assert.Equal("http://127.0.0.1:8000/b.html", f2.sh("TheRoot/Site2").URL)
        Assert.NotNull(f2.sh("TheRoot/DefaultSite"))
    End Sub

    <Fact>
    Public Sub SiteHandlerFindsPathsWithEitherSeparator()
        Dim site1 As New Site("Site1", "http://127.0.0.1:8000/a.html", "Default", "A")
        Dim news As New Category("News", "News", Nothing, New Site() {site1})
        Dim root As New Category("TheRoot", "TheRoot", New Category() {news}, Nothing)
        Dim sh As New SiteHandler
        Dim tv As New TreeView
        sh.BuildSiteTreeView(root, tv)

        Assert.Same(site1, sh("TheRoot\News\Site1"))
        Assert.Same(site1, sh("TheRoot/News/Site1"))
        Assert.Same(news, sh.Category("TheRoot/News"))
        Assert.Null(sh("TheRoot\News\Nowhere"))
        ' Lookup uses the full path, so Site1 under News is not found as a direct child of
        ' TheRoot.
        Assert.Null(sh("TheRoot\Site1"))
        Assert.Equal("News", site1.Parent)
        ' FullPath leaves out the root name and starts with the platform separator, giving "\News"
        ' on Windows.
        Assert.Equal(Path.DirectorySeparatorChar & "News", site1.FullPath)
        ' The first child of the root node is the News category node, and the test expects it to
        ' show image 3.
        Assert.Equal(3, tv.Nodes(0).Nodes(0).ImageIndex)
    End Sub
End Class
