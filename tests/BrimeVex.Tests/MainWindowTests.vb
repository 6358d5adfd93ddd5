Imports System.Drawing
Imports System.Linq
Imports Microsoft.Win32

''' <summary>
''' The main window's jobs: browsing, the site tree, Add Site, quick links, the first page, the
''' window's size and place, Organize, Help and About.
''' </summary>
Public Class MainWindowTests
    ''' <summary>
    ''' Set by NewMainWindow and read by Page and the help test, so Page may only be called after
    ''' NewMainWindow.
    ''' </summary>
    Private folder As String

    Private Function NewMainWindow() As Form1
        folder = NewWorkFolder()
        Dim f As New Form1
        f.LoadSiteTree()
        ' HomePath ends with a separator because the help test expects HomePath followed directly
        ' by "Help.htm".
        f.HomePath = folder & Path.DirectorySeparatorChar
        CallMember(f, "AddComponents")
        f.RedrawTree()
        Return f
    End Function

    Private Function Page(ByVal name As String, ByVal title As String) As String
        Dim p As String = Path.Combine(folder, name)
        ' The title goes into both the title element and the body, and the returned full path
        ' serves as the URL to open.
        File.WriteAllText(p, "<html><head><title>" & title & "</title></head><body><p>" & title & "</p></body></html>")
        Return p
    End Function

    Private Shared Function Shown(ByVal f As Form1, ByVal url As String) As Boolean
        ' The status text must equal this string exactly, so callers pass the URL in the form that
        ' the status bar reports it.
        Return PumpUntil(Function() f.StatusBar1.Text = "DocumentComplete on " & url)
    End Function

    Private Shared Function Browse(ByVal f As Form1, ByVal url As String) As Boolean
        f.WebBrowser1.Navigate(url)
        Return Shown(f, url)
    End Function

    ''' <summary>A key of its own under HKCU, deleted by the caller.</summary>
    Private Shared Function TestKey() As String
        ' A fresh GUID in "N" form (32 hex digits, no hyphens) gives each test its own key, and
        ' the trailing backslash lets callers append a subkey name such as "FirstNode".
        Return "Software\BrimeVex-Tests\" & Guid.NewGuid().ToString("N") & "\"
    End Function

    <Fact>
    Public Sub GoOpensTheTypedPageAndMakesASiteWithTheDefaultSettings()
        Dim f As Form1 = NewMainWindow()
        Dim a As String = Page("a.html", "Page A"), b As String = Page("b.html", "Page B")
        Assert.True(Browse(f, a))
        ' The new site made by Go is expected to take its TopFolder from this default site, as the
        ' last assertion checks.
        f.sh("TheRoot\DefaultSite").TopFolder = "MyClips"

        f.TextBoxSiteURL.Text = b
        CallMember(f, "ButtonGO_Click", f.ButtonGO, EventArgs.Empty)

        Assert.True(Shown(f, b))
        ' The window title joins a fixed prefix and the page title.
        Assert.Equal("Internet My-way - Page B", f.Text)
        Assert.Equal(b, f.CurrentURL.Text)
        Assert.Equal("Page B", f.LabelSiteID.Text)
        Assert.Equal("MyClips", CType(GetMember(f, "TheSite"), Site).TopFolder)
    End Sub

    <Fact>
    Public Sub GoWithAnEmptyAddressStaysOnThePageAndTheNextGoOpensTheTypedOne()
        Dim f As Form1 = NewMainWindow()
        Dim a As String = Page("a.html", "Page A"), b As String = Page("b.html", "Page B")
        Assert.True(Browse(f, a))

        f.TextBoxSiteURL.Text = ""
        CallMember(f, "ButtonGO_Click", f.ButtonGO, EventArgs.Empty)
        Assert.True(PumpUntil(Function() f.StatusBar1.Text.StartsWith("Invalid URI")))
        ' After an empty Go the status reports an invalid URI and the browser remains on page A.
        Assert.Equal(a, f.WebBrowser1.LocationURL)

        f.TextBoxSiteURL.Text = b
        CallMember(f, "ButtonGO_Click", f.ButtonGO, EventArgs.Empty)
        Assert.True(Shown(f, b))
    End Sub

    <Fact>
    Public Sub SelectingASiteOpensItsPageAndListsItsMacrosThenQuickLinks()
        Dim f As Form1 = NewMainWindow()
        Dim a As String = Page("a.html", "Page A")
        Dim s As New Site("SiteA", a, "Default", "Page A")
        s.Macros = New IC_Macro() {New IC_Macro("Macro1", a)}
        s.FavoriteLinks = New String() {a}
        s.FavoriteLabels = New String() {"Link A"}
        f.sh.AddSite(Nothing, s)

        ' The added site is expected as the second top node of the redrawn tree.
        CallMember(f, "SiteTreeView_AfterSelect", f.SiteTreeView, New TreeViewEventArgs(f.SiteTreeView.Nodes(1)))

        Assert.True(Shown(f, a))
        Assert.Same(s, GetMember(f, "TheSite"))
        ' Macros are listed before quick links, and the two kinds get different image indexes.
        Assert.Equal(New String() {"Macro1", "Link A"}, f.LvMacroFavorites.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).ToArray())
        Assert.Equal(6, f.LvMacroFavorites.Items(0).ImageIndex)
        Assert.Equal(3, f.LvMacroFavorites.Items(1).ImageIndex)
    End Sub

    <Theory>
    <InlineData(False, False, 0)>
    <InlineData(False, True, 1)>
    <InlineData(True, False, 1)>
    Public Sub TheListIsFilledOnlyWhenTheSiteHasMacrosOrQuickLinks(ByVal macro As Boolean, ByVal link As Boolean, ByVal items As Integer)
        Dim f As Form1 = NewMainWindow()
        Dim a As String = Page("a.html", "Page A")
        Dim s As New Site("SiteA", a, "Default", "Page A")
        If macro Then s.Macros = New IC_Macro() {New IC_Macro("Macro1", a)}
        If link Then s.FavoriteLinks = New String() {a} : s.FavoriteLabels = New String() {"Link A"}
        f.sh.AddSite(Nothing, s)

        CallMember(f, "SiteTreeView_AfterSelect", f.SiteTreeView, New TreeViewEventArgs(f.SiteTreeView.Nodes(1)))

        ' With neither macros nor quick links the list stays empty, yet the site's page is still
        ' shown.
        Assert.Equal(items, f.LvMacroFavorites.Items.Count)
        Assert.True(Shown(f, a))
    End Sub

    <Fact>
    Public Sub BackForwardHomeAndStopActOnTheBrowser()
        Dim f As Form1 = NewMainWindow()
        Dim a As String = Page("a.html", "Page A"), b As String = Page("b.html", "Page B")
        Assert.True(Browse(f, a))
        Assert.True(Browse(f, b))

        CallMember(f, "ButtonGoBack_Click", Nothing, EventArgs.Empty)
        Assert.True(Shown(f, a))
        CallMember(f, "ButtonGoForward_Click", Nothing, EventArgs.Empty)
        Assert.True(Shown(f, b))
        ' Home is expected to open the current page's URL, so it is set to A to tell Home apart
        ' from Back.
        CType(GetMember(f, "cp"), CurrentPage).URL = a
        CallMember(f, "ButtonGoHome_Click", Nothing, EventArgs.Empty)
        Assert.True(Shown(f, a))

        f.WebBrowser1.Navigate(b)
        CallMember(f, "ButtonWebCancel_Click", Nothing, EventArgs.Empty)
        ' After Stop, the status must not report B as complete within the short wait.
        Assert.False(PumpUntil(Function() f.StatusBar1.Text = "DocumentComplete on " & b, 1000))
    End Sub

    <Fact>
    Public Sub AddSiteAddsThePageShownToTheOpenedCategoryElseToTheRoot()
        Dim f As Form1 = NewMainWindow()
        Dim a As String = Page("a.html", "Page A")
        Assert.True(Browse(f, a))
        f.sh.TreeTop.Categories = New Category() {New Category("News", "News", Nothing, Nothing)}
        f.RedrawTree()
        f.sh("TheRoot\DefaultSite").URL = a

        ' With no category selected, the shown page is added at the root under its title, and with
        ' category News at index 0 it is expected as the third top node.
        f.FileMenuAddSite.PerformClick()
        Dim inRoot As Site = f.sh("TheRoot\Page A")
        Assert.Equal(a, inRoot.URL)
        Assert.Equal("TheRoot", inRoot.Parent)
        Assert.Equal("Page A", f.SiteTreeView.Nodes(2).Text)

        ' Selected on screen, the category is the one opened; redrawing selects no other node.
        Dim handle As IntPtr = f.SiteTreeView.Handle
        f.SiteTreeView.SelectedNode = f.SiteTreeView.Nodes(0)
        Dim before As Object = GetMember(f, "TheSite")
        CallMember(f, "ButtonAdd_Click", f.ButtonAdd, EventArgs.Empty)
        Dim inNews As Site = f.sh("TheRoot\News\Page A")
        Assert.Equal("News", inNews.Parent)
        Assert.Equal(Path.DirectorySeparatorChar & "News", inNews.FullPath)
        Assert.Equal("Page A", f.SiteTreeView.Nodes(0).Nodes(0).Text)
        ' Adding a site must not change which site is current.
        Assert.Same(before, GetMember(f, "TheSite"))
    End Sub

    <Fact>
    Public Sub QuickLinkDroppedIsAddedOpenedByDoubleClickAndRemoved()
        Dim f As Form1 = NewMainWindow()
        Dim a As String = Page("a.html", "Page A"), b As String = Page("b.html", "Page B")
        Dim s As New Site("SiteA", a, "Default", "Page A")
        Dim listOnScreen As IntPtr = f.LvMacroFavorites.Handle
        SetMember(f, "TheSite", s)
        ' The drop is driven by these two fields, with Nothing passed as the event arguments.
        SetMember(f, "Lv1SelectedLabel", "Link B")
        SetMember(f, "Lv1SelectedURL", b)

        CallMember(f, "LvMacroFavorites_DragDrop", f.LvMacroFavorites, Nothing)
        Assert.Equal(New String() {b}, s.FavoriteLinks)
        Assert.Equal(New String() {"Link B"}, s.FavoriteLabels)

        f.LvMacroFavorites.Items(0).Selected = True
        CallMember(f, "LvMacroFavorites_DoubleClick", f.LvMacroFavorites, EventArgs.Empty)
        Assert.True(Shown(f, b))

        f.LvMacroFavorites.Items(0).Selected = True
        f.ContextMenuRemoveFavorite.PerformClick()
        Assert.Empty(s.FavoriteLinks)
        Assert.Empty(s.FavoriteLabels)
        Assert.Equal(0, f.LvMacroFavorites.Items.Count)
    End Sub

    <Fact>
    Public Sub RemoveTakesAMacroByItsIndexAndAQuickLinkByItsIndexLessTheMacros()
        Dim f As Form1 = NewMainWindow()
        Dim s As New Site("SiteA", "a", "Default", "A")
        s.Macros = New IC_Macro() {New IC_Macro("M1", "a"), New IC_Macro("M2", "a")}
        s.FavoriteLinks = New String() {"l1", "l2"}
        s.FavoriteLabels = New String() {"L1", "L2"}
        Dim listOnScreen As IntPtr = f.LvMacroFavorites.Handle
        SetMember(f, "TheSite", s)
        CallMember(f, "ShowFavoriteLinks")

        ' With macros M1 and M2 first, index 3 is quick link 3 - 2 = 1, so l2 and L2 are removed.
        f.LvMacroFavorites.Items(3).Selected = True
        f.ContextMenuRemoveFavorite.PerformClick()
        Assert.Equal(New String() {"l1"}, s.FavoriteLinks)
        Assert.Equal(New String() {"L1"}, s.FavoriteLabels)

        f.LvMacroFavorites.Items(0).Selected = True
        f.ContextMenuRemoveFavorite.PerformClick()
        Assert.Equal("M2", s.Macros.Single().ID)
        Assert.Equal(New String() {"M2", "L1"}, f.LvMacroFavorites.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).ToArray())

        ' After the removal nothing is selected, so this click removes nothing and the two items
        ' remain.
        f.ContextMenuRemoveFavorite.PerformClick()
        Assert.Equal(2, f.LvMacroFavorites.Items.Count)
    End Sub

    <Fact>
    Public Sub SetAsFirstPageSavesTheSelectedSiteAndTheNextStartOpensIt()
        Dim f As Form1 = NewMainWindow()
        Dim a As String = Page("a.html", "Page A")
        f.sh.TreeTop.Categories = New Category() {New Category("News", "News", Nothing, Nothing)}
        f.sh.AddSite("TheRoot\News", New Site("SiteA", a, "Default", "Page A"))
        Dim key As String = TestKey()
        Try
            ' The setter writes under the test's own key so the real first-page setting is not
            ' touched.
            SetMember(f, "FirstPage", New FirstPageSetter(key, "FirstNode"))
            CallMember(f, "SiteTreeView_AfterSelect", f.SiteTreeView, New TreeViewEventArgs(f.SiteTreeView.Nodes(0).Nodes(0)))
            f.SiteContextMenu_SetAs1st.PerformClick()
            f.FileMenuSaveSites_Click(Nothing, Nothing)

            Dim f2 As New Form1
            f2.LoadSiteTree()
            Dim first As New FirstPageSetter(key, "FirstNode")
            first.RetrieveFirstNodePth()
            ' The stored path is relative to the root, without "TheRoot", and is held in the value
            ' FirstPage of the subkey FirstNode.
            Assert.Equal("News\SiteA", first.FirstNodePath)
            Assert.Equal("News\SiteA", Registry.CurrentUser.OpenSubKey(key & "FirstNode").GetValue("FirstPage"))
            CallMember(f2, "ShowFirstPage", first.FirstNodePath)
            Assert.Equal("SiteA", CType(GetMember(f2, "TheSite"), Site).ID)
            Assert.True(Shown(f2, a))
        Finally
            ' The key is deleted even when an assertion fails, so no test values stay in the
            ' registry.
            Registry.CurrentUser.DeleteSubKeyTree(key)
        End Try
    End Sub

    <Fact>
    Public Sub WindowSizeAndPlaceSavedAreAppliedAtTheNextStartAndMissingOnesKept()
        Dim key As String = TestKey()
        Try
            Dim f As New Form1
            f.SetBounds(30, 40, 900, 700)
            Dim store As New FormSettingStore(key, "Form1")
            store.SaveSettings(f)

            Dim f2 As New Form1
            store.ApplySettings(f2)
            Assert.Equal(New Rectangle(30, 40, 900, 700), f2.Bounds)

            Dim f3 As New Form1
            Dim size As Size = f3.Size
            Dim other As New FormSettingStore(key, "Other")
            ' Nothing was saved under "Other", so applying it must leave the new form's size as it
            ' was.
            other.ApplySettings(f3)
            Assert.Equal(size, f3.Size)
        Finally
            Registry.CurrentUser.DeleteSubKeyTree(key)
        End Try
    End Sub

    <Fact>
    Public Sub FileOrganizeOpensTheOrganizerForALicensedEdition()
        Dim f As Form1 = NewMainWindow()
        ' The Standard edition is expected to be enough to open the organizer.
        f.theVersion = Form1.theProduct.Standard
        f.FileMenuOrganize.PerformClick()
        Dim organizer As ClipperSites = CType(GetMember(f, "cs"), ClipperSites)
        Assert.True(organizer.Visible)
        organizer.Close()
    End Sub

    <Fact>
    Public Sub HelpOpensTheHelpPageAndAboutShowsTheEditionAndLicensee()
        Dim f As Form1 = NewMainWindow()
        ' HomePath points at the work folder, so the help page is copied there first.
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Help.htm"), Path.Combine(folder, "Help.htm"))
        f.HelpMenuHelp.PerformClick()
        Dim help As OnePageBrowser = Application.OpenForms.OfType(Of OnePageBrowser).Last()
        Assert.Equal(f.HomePath & "Help.htm", help.PageToView)
        Assert.True(PumpUntil(Function() help.Text = "OnePageBrowser - Help"))
        help.Close()

        f.HelpMenuAbout.PerformClick()
        Dim about As FormAbout = Application.OpenForms.OfType(Of FormAbout).Last()
        ' theVersion is never set in this test, so the About box is expected to show
        ' "Unspecified".
        Assert.Equal("Unspecified", about.LabelVersion.Text)
        Assert.Equal("Licensee", about.LabelLicensee.Text)
        Assert.True(about.OKButton.Visible)
        about.Close()
    End Sub

    <Fact>
    Public Sub APageIsFetchedAgainAfterAnEarlierRequestWasCancelled()
        Dim page As String = Path.Combine(NewWorkFolder(), "page.htm")
        File.WriteAllText(page, "<html><head><title>Again</title></head><body>text</body></html>")
        Dim wp As New WebPage(WebPage.wpStatus.SiteDecoded)
        Dim statuses As New ArrayList
        AddHandler wp.WebAction, Sub(st As Integer) statuses.Add(st)
        wp.URL = page
        ' The request is marked as cancelled before GetPage, yet the page must still be fetched,
        ' end on SiteDecoded and yield its title.
        wp.RequestCancelled = True
        wp.GetPage()
        Assert.Equal(WebPage.wpStatus.SiteDecoded, statuses(statuses.Count - 1))
        Assert.Equal("Again", wp.PageTitle)
    End Sub
End Class
