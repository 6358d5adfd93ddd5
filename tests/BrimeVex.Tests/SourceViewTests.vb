''' <summary>
''' Drives Form1's source-view search, find-next, link-range marking and keyword buttons by calling
''' its private handlers through reflection, then reads its private fields to check the result. Open
''' writes a small page into a fresh working folder, requests it as a new URL and pumps the message
''' loop until the form holds a document. SelectOnPage then selects text in the browser view as a
''' user would. The handlers depend on order: a search in the source has to run before find-next,
''' mark or confirm can act on a hit. The keyword tests also check that a keyword saved with the
''' site tree comes back at the next start.
''' </summary>
Public Class SourceViewTests
    ''' <summary>
    ''' "roses" occurs three times, once in the first paragraph, once in the first link and once in
    ''' the last paragraph, and the find-next tests count on exactly these hits.
    ''' </summary>
    Private Const Page As String = "<html><head><title>Shop</title></head><body><p>Fresh roses every week.</p>" & vbLf &
        "<a href=""r.html"">Red roses</a> <a href=""t.html"">Tulips</a>" & vbLf & "<p>Ask for roses here.</p></body></html>"

    ''' <summary>Opens a page of its own through the program's new-URL request and waits for its document.</summary>
    Private Function Open() As Form1
        Dim page As String = Path.Combine(NewWorkFolder(), "page.html")
        File.WriteAllText(page, SourceViewTests.Page)
        Dim f As New Form1
        CallMember(f, "PageController", page, Form1.PageRequest.NewURL)
        ' Doc is set only after the browser's document events, which arrive through the message
        ' loop, so the test fails if they do not arrive within PumpUntil's default 10 seconds.
        Assert.True(PumpUntil(Function() GetMember(f, "Doc") IsNot Nothing))
        Return f
    End Function

    ''' <summary>Selects text on the page as the user would, in the browser's view.</summary>
    Private Sub SelectOnPage(ByVal f As Form1, ByVal text As String)
        ' The test treats the browser's first child control as a TextBox that holds the page text.
        Dim view As TextBox = CType(f.WebBrowser1.Controls(0), TextBox)
        view.Select(view.Text.IndexOf(text), text.Length)
    End Sub

    Private Sub Click(ByVal f As Form1, ByVal handler As String)
        ' Each handler gets a Nothing sender and EventArgs.Empty, as if its button had been
        ' clicked without a sender.
        CallMember(f, handler, Nothing, EventArgs.Empty)
    End Sub

    <Fact>
    Public Sub SearchInSourceMarksTheSelectedText()
        Dim f As Form1 = Open()
        SelectOnPage(f, "roses")
        Click(f, "ButtonSearchInsource_Click")
        Dim first As Integer = f.SourceViewer.Text.IndexOf("roses")
        ' The source view starts at <body>, so every position is counted from the body rather than
        ' from the whole file.
        Assert.StartsWith("<body>", f.SourceViewer.Text)
        Assert.Equal("roses", f.SourceViewer.SelectedText)
        Assert.Equal(first, CInt(GetMember(f, "Position1")))
        ' Position2 is the end of the hit, one past its last character: first + 5 for "roses".
        Assert.Equal(first + 5, CInt(GetMember(f, "Position2")))
    End Sub

    <Fact>
    Public Sub TextTheSourceDoesNotHoldIsNotFound()
        Dim f As Form1 = Open()
        ' In the source, "</a> " separates these words, so the search finds nothing and even
        ' find-next leaves the index at -1, the selection at 0 and the count at 0.
        SelectOnPage(f, "roses Tulips")
        Click(f, "ButtonSearchInsource_Click")
        Click(f, "ButtonFindNextInSource_Click")
        Assert.Equal(-1, CInt(GetMember(f, "searchedIndex")))
        Assert.Equal(0, f.SourceViewer.SelectionStart)
        Assert.Equal(0, CInt(GetMember(f, "FindNextCount")))
    End Sub

    <Fact>
    Public Sub MarkAfterFindNextMarksTheHitShownAndStaysOnTheLast()
        Dim f As Form1 = Open()
        SelectOnPage(f, "roses")
        Click(f, "ButtonSearchInsource_Click")
        Click(f, "ButtonFindNextInSource_Click")
        ' Mark takes the hit now on screen, which is the second "roses", and
        ' SelectionStartFindNext records the one find-next step that led to it.
        Click(f, "ButtonMarkAsSelectLinkFrom_Click")
        Dim src As String = f.SourceViewer.Text
        Dim second As Integer = src.IndexOf("roses", src.IndexOf("roses") + 1)
        Assert.Equal(second, CInt(GetMember(f, "selIndexStart")))
        Assert.Equal(5, CInt(GetMember(f, "selIndexLength")))
        Assert.Equal(1, CInt(GetMember(f, "SelectionStartFindNext")))

        Click(f, "ButtonFindNextInSource_Click")
        Click(f, "ButtonFindNextInSource_Click")
        ' The second of these clicks finds no later hit, so Position1 stays on the last "roses".
        Assert.Equal(src.LastIndexOf("roses"), CInt(GetMember(f, "Position1")))
        Assert.Equal(2, CInt(GetMember(f, "FindNextCount")))
    End Sub

    <Fact>
    Public Sub MarkedLinkAreaIsConfirmedThenUndone()
        Dim f As Form1 = Open()
        SelectOnPage(f, "roses")
        Click(f, "ButtonSearchInsource_Click")
        Click(f, "ButtonMarkAsSelectLinkFrom_Click")
        Click(f, "ButtonNextAS_Click")
        Click(f, "ButtonNextAS_Click")
        Click(f, "ButtonPrevAS_Click")
        ' Two steps forward and one back leave the end one tag move past the mark, at the close of
        ' the first link.
        Click(f, "ButtonMarkAsSelectLinkTo_Click")
        Click(f, "ButtonConfirmSelection_Click")
        Assert.Equal("roses every week.</p>" & vbLf & "<a href=""r.html"">Red roses</a>", CStr(GetMember(f, "SelectedBodyHTML")))
        Assert.Equal(1, CInt(GetMember(f, "SelectionEndSAtagMoves")))

        ' Undo resets both the confirmed HTML and the start string to Nothing, not to empty
        ' strings.
        Click(f, "ButtonUndoSelectedRanges_Click")
        Assert.Null(GetMember(f, "SelectedBodyHTML"))
        Assert.Null(GetMember(f, "SelectionStartString"))
    End Sub

    <Fact>
    Public Sub AddKeyWordTakesTheTextSelectedOnThePageOnce()
        Dim f As Form1 = Open()
        SelectOnPage(f, "Tulips")
        Click(f, "ButtonKeyWord_Click")
        ' A second click with the same selection adds no duplicate, so the combo box and the
        ' favourite labels each hold "Tulips" once.
        Click(f, "ButtonKeyWord_Click")
        Assert.Equal("Tulips", f.ComboBoxKeyWord.Text)
        Assert.Equal("Tulips", f.KeyWord)
        Assert.True(CBool(GetMember(f, "KeywordChanged")))
        Assert.Equal(1, f.ComboBoxKeyWord.Items.Count)
        Assert.Equal({"Tulips"}, f.DefaultSite.FavoriteLabels)
    End Sub

    <Fact>
    Public Sub TypedKeyWordComesBackAtTheNextStart()
        NewWorkFolder()
        Dim f As New Form1
        f.LoadSiteTree()
        ' No page is open, so the default site is set by hand to receive the keyword.
        f.DefaultSite = f.sh("TheRoot\DefaultSite")
        f.ComboBoxKeyWord.Text = "garden"
        Click(f, "ButtonKeyWord_Click")
        f.FileMenuSaveSites_Click(Nothing, Nothing)

        Dim f2 As New Form1
        f2.LoadSiteTree()
        Assert.Contains("garden", f2.sh("TheRoot\DefaultSite").FavoriteLabels)
    End Sub

    <Fact>
    Public Sub PickedKeyWordIsUsedAndClearEmptiesIt()
        ' Picking an item by index is enough to set KeyWord and KeywordChanged, with no click
        ' needed.
        Dim f As New Form1
        f.ComboBoxKeyWord.Items.Add("garden")
        f.ComboBoxKeyWord.SelectedIndex = 0
        Assert.Equal("garden", f.KeyWord)
        Assert.True(CBool(GetMember(f, "KeywordChanged")))

        ' Clearing sets KeyWord to Nothing but leaves the combo box text as an empty string.
        Click(f, "ButtonClearKeyWord_Click")
        Assert.Null(f.KeyWord)
        Assert.Equal("", f.ComboBoxKeyWord.Text)
    End Sub
End Class
