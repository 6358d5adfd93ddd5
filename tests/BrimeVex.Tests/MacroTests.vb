''' <summary>
''' Drives Form1's macro features through its non-public handlers. It covers recording a macro from
''' a selection in the shown page, saving, cancelling, editing and running it, and expanding date
''' tokens. Open writes a news page into a work folder and makes it the shown page of a new root
''' site. AddMacro then gives that site one macro and selects it in LvMacroFavorites, so tests that
''' edit or run a macro call Open first. Persistence is checked by saving the sites and reading them
''' back through a second Form1.
''' </summary>
Public Class MacroTests
    ''' <summary>Today's date as the page writes it, e.g. "05 March".</summary>
    Private Shared ReadOnly Dated As String = String.Format("{0:dd} {0:MMMM}", Today)

    ''' <summary>
    ''' A site of the tree whose page (on disk) has today's date above two links; the page is shown
    ''' and the site is the one in use, on the Professional edition.
    ''' </summary>
    Private Function Open(ByRef site As Site) As Form1
        Dim folder As String = NewWorkFolder()
        Dim page As String = Path.Combine(folder, "news.html")
        ' The page has the dated paragraph, then links One and Two, then a second paragraph with
        ' link Old. A selection that starts at the dated text and moves over two links takes One
        ' and Two but leaves Old out.
        File.WriteAllText(page, "<html><head><title>News</title></head><body><p>Stories of " & Dated & "</p>" & vbLf &
            "<a href=""one.html"">One</a> <a href=""two.html"">Two</a>" & vbLf & "<p>Older</p> <a href=""old.html"">Old</a></body></html>")
        Dim f As New Form1
        f.LoadSiteTree()
        f.theVersion = Form1.theProduct.Professional
        site = New Site("News", page, "Default", "News")
        site.TopFolder = folder
        site.DownloadFifleType = New String() {".zip"}
        ' Nothing as the parent puts the site at the tree root, which is why the recording test
        ' reads it back as TheRoot/News.
        f.sh.AddSite(Nothing, site)
        SetMember(f, "TheSite", site)
        CallMember(f, "PageController", page, Form1.PageRequest.NewURL)
        ' The tests select text in the shown page right after Open returns, so Open fails the test
        ' unless Doc becomes set while the form pumps.
        Assert.True(PumpUntil(Function() GetMember(f, "Doc") IsNot Nothing))
        Return f
    End Function

    Private Sub Click(ByVal f As Form1, ByVal handler As String)
        ' Handlers get Nothing as sender, so ButtonExplorer_Click is called directly with the form
        ' as sender instead of through this helper.
        CallMember(f, handler, Nothing, EventArgs.Empty)
    End Sub

    ''' <summary>Whether a control is set to show, even on a form that is not shown (Mono's own flag).</summary>
    Private Function Shown(ByVal c As Control) As Boolean
        ' Type.GetField returns Nothing when no such field exists, so on a runtime without this
        ' field the GetValue call throws.
        Return CBool(GetType(Control).GetField("is_visible", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(c))
    End Function

    ''' <summary>A macro of the site, shown in the macro list as the program shows them.</summary>
    Private Function AddMacro(ByVal f As Form1, ByVal site As Site) As IC_Macro
        Dim m As New IC_Macro
        m.ID = "Stories"
        m.PageURL = site.URL
        m.SelectionStartSearchString = "Stories of ##0d(+0) ##mmmm"
        m.SelectionEndMoves = 2
        m.MacroActionAutoExplore = True
        ' These settings are non-zero, unlike the Older macro in the edit test, which keeps the 0
        ' of a macro loaded without them.
        m.BufferSize = 4096 : m.NumberOfRetries = 3 : m.NumberOfThreads = 2
        m.MacroKeyWord = "today"
        site.Macros = New IC_Macro() {m}
        CallMember(f, "ShowFavoriteLinks")
        ' Mono's list keeps a selection only once its window exists.
        f.LvMacroFavorites.Handle.ToString()
        ' The site has one macro and no quick links, so item 0 is this macro; selecting it makes
        ' it the target of the Edit menu and of a double-click.
        f.LvMacroFavorites.Items(0).Selected = True
        Return m
    End Function

    <Fact>
    Public Sub RecordedMacroIsSavedInTheSiteAndReadBackFromSiteTree()
        Dim site As Site = Nothing
        Dim f As Form1 = Open(site)
        Dim view As TextBox = CType(f.WebBrowser1.Controls(0), TextBox)
        ' The selection spans exactly "Stories of " plus the date, the same text the editor is
        ' later expected to show as the start string.
        view.Select(view.Text.IndexOf("Stories"), ("Stories of " & Dated).Length)
        Click(f, "ButtonSearchInsource_Click")
        Click(f, "ButtonMarkAsSelectLinkFrom_Click")
        Click(f, "ButtonNextAS_Click")
        ' Two moves take the selection end past links One and Two, so the recorded end moves are 2
        ' and two links reach the download list.
        Click(f, "ButtonNextAS_Click")
        Click(f, "ButtonMarkAsSelectLinkTo_Click")
        Click(f, "ButtonConfirmSelection_Click")
        CallMember(f, "ButtonExplorer_Click", f, EventArgs.Empty)
        Click(f, "ButtonCheckAll_Click")
        Click(f, "ButtonToAutoDL_Click")
        Assert.Equal(2, CType(GetMember(f, "LExplorer"), LinkExplorer).ListViewDL.Items.Count)

        Click(f, "BtnSaveMacro_Click")
        Assert.True(Shown(f.PanelMacro))
        Assert.Equal("Stories of " & Dated, f.TextBoxStartString.Text)
        Assert.Equal("2", f.TextBoxEndGotoA.Text)
        Assert.True(f.CheckBoxMacroAEX.Checked)
        ' The user puts date tokens for today's date and names the macro.
        f.TextBoxStartString.Text = "Stories of ##0d(+0) ##mmmm"
        f.TextBoxEndString.Text = f.TextBoxStartString.Text
        f.TextBoxMacroID.Text = "Stories"
        Click(f, "ButtonMacroSave_Click")
        Assert.False(Shown(f.PanelMacro))
        Assert.Equal("Stories", f.LvMacroFavorites.Items(0).Text)
        ' Saving here and loading the tree into a fresh Form1 proves the macro is written to the
        ' site tree, not only held in memory.
        f.FileMenuSaveSites_Click(Nothing, Nothing)

        Dim f2 As New Form1
        f2.LoadSiteTree()
        Dim m As IC_Macro = f2.sh("TheRoot/News").Macros(0)
        Assert.Equal("Stories", m.ID)
        Assert.Equal(site.URL, m.PageURL)
        Assert.Equal("Stories of ##0d(+0) ##mmmm", m.SelectionStartSearchString)
        Assert.Equal(2, m.SelectionEndMoves)
        Assert.True(m.MacroActionAutoExplore)
        ' Only auto-explore was ticked during recording, so auto-chase must come back unticked.
        Assert.False(m.MacroActionAutoChase)
    End Sub

    <Fact>
    Public Sub CancelHidesTheEditorAndSavesNothing()
        Dim site As Site = Nothing
        Dim f As Form1 = Open(site)
        Click(f, "ButtonSaveMacro_Click")
        Assert.True(Shown(f.PanelMacro))
        Click(f, "ButtonMacroCancel_Click")
        Assert.False(Shown(f.PanelMacro))
        ' Cancel leaves Macros as Nothing rather than an empty array.
        Assert.Null(site.Macros)
    End Sub

    <Fact>
    Public Sub AutoChaseTicksAutoExploreAndUntickingExploreUnticksChase()
        Dim f As New Form1
        f.theVersion = Form1.theProduct.Professional
        ' A bare form with no site tree or page is enough, because only the two check boxes are
        ' involved.
        f.CheckBoxMacroACH.Checked = True
        Assert.True(f.CheckBoxMacroAEX.Checked)
        f.CheckBoxMacroAEX.Checked = False
        Assert.False(f.CheckBoxMacroACH.Checked)
    End Sub

    <Fact>
    Public Sub EditShowsTheMacroAndSaveUpdatesItKeepingIdAndKeyword()
        Dim site As Site = Nothing
        Dim f As Form1 = Open(site)
        Dim m As IC_Macro = AddMacro(f, site)
        Click(f, "ContextMenuEditMacro_Click")
        Assert.True(Shown(f.LabelMacroID))
        Assert.Equal("Stories", f.LabelMacroID.Text)
        Assert.Equal("today", f.TextBoxMacroKeyWord.Text)
        Assert.True(f.CheckBoxMacroAEX.Checked)
        f.TextBoxStartFindNext.Text = "1"
        Click(f, "ButtonMacroSave_Click")
        Assert.False(Shown(f.PanelMacro))
        ' The "1" typed in the text box is stored as the integer 1, while ID and keyword come
        ' through the save unchanged.
        Assert.Equal(1, site.Macros(0).SelectionStartFindNext)
        Assert.Equal("Stories", site.Macros(0).ID)
        Assert.Equal("today", site.Macros(0).MacroKeyWord)

        ' A macro loaded without buffer, retry and thread settings (0) shows its own keyword, and
        ' saving it keeps that keyword.
        Dim old As New IC_Macro("Older", site.URL)
        old.MacroActionAutoClip = True
        old.MacroKeyWord = "yesterday"
        site.Macros = New IC_Macro() {m, old}
        f.LvMacroFavorites.Items.Clear()
        CallMember(f, "ShowFavoriteLinks")
        ' Macros are listed in array order, so item 1 is the Older macro; the list's window
        ' already exists from AddMacro, so the selection holds.
        f.LvMacroFavorites.Items(1).Selected = True
        Click(f, "ContextMenuEditMacro_Click")
        Assert.Equal("Older", f.LabelMacroID.Text)
        Assert.Equal("yesterday", f.TextBoxMacroKeyWord.Text)
        Click(f, "ButtonMacroSave_Click")
        ' Both keywords are joined into one string so one assertion shows that saving the older
        ' macro left each macro's keyword as it was.
        Assert.Equal("today yesterday", site.Macros(0).MacroKeyWord & " " & site.Macros(1).MacroKeyWord)
    End Sub

    <Fact>
    Public Sub MacroHelpOpensTheMacroPartOfHelp()
        NewWorkFolder()
        Dim f As New Form1
        f.HomePath = AppDomain.CurrentDomain.BaseDirectory
        Click(f, "ButtonMacroHelp_Click")
        ' Single fails if more than one OnePageBrowser is open, so this test closes its help form
        ' at the end.
        Dim help As OnePageBrowser = Application.OpenForms.OfType(Of OnePageBrowser)().Single()
        Assert.Equal(f.HomePath & "Help.htm#_macro", help.PageToView)
        Assert.True(PumpUntil(Function() help.AxWebBrowser1.Document IsNot Nothing))
        help.Close()
    End Sub

    <Fact>
    Public Sub DoubleClickedMacroOfAnotherPageOpensItsPageBeforeRunning()
        Dim site As Site = Nothing
        Dim f As Form1 = Open(site)
        Dim m As IC_Macro = AddMacro(f, site)
        ' The macro's page now differs from the shown page, so a run must open that page before
        ' searching.
        m.PageURL = Path.Combine(Path.GetDirectoryName(site.URL), "other.html")
        CallMember(f, "LvMacroFavorites_DoubleClick", f.LvMacroFavorites, EventArgs.Empty)
        ' The run waits for the page (and asks whether it is the right one) before it searches.
        f.WebBrowser1.Stop()
        Assert.True(CBool(GetMember(f, "OnMacro")))
        Assert.True(CBool(GetMember(f, "NeedsToWaitPageLoad")))
        Assert.Equal(m.PageURL, CStr(GetMember(f, "URLToSync")))
        Assert.Equal("Stories of ##0d(+0) ##mmmm", CStr(GetMember(f, "MacroSelectionStartString")))

        ' Cancel at "Is the page you want run Macro on?" ends the run.
        Dim answer As Timer = Answering("MessageBoxForm", Sub(box) box.DialogResult = DialogResult.Cancel)
        CallMember(f, "PageController", m.PageURL, Form1.PageRequest.DocComplete)
        ' The timer is stopped so it answers only this run's question and no later dialog.
        answer.Stop()
        Assert.False(CBool(GetMember(f, "OnMacro")))
    End Sub

    Private Function Dates(ByVal text As String) As String
        Return CStr(CallMember(New Form1, "DateGenerator", text))
    End Function

    <Fact>
    Public Sub DayTokensTakeTheirOffsetFromToday()
        Dim d As Date = Today.AddDays(1)
        ' ##dd gives the day without padding, ##ddd the short name and ##dddd the full name, all
        ' for tomorrow because of (+1).
        Assert.Equal(d.Day.ToString() & " " & d.ToString("ddd") & " " & d.ToString("dddd"), Dates("##dd(+1) ##ddd ##dddd"))
        d = Today.AddDays(-3)
        ' ##0d pads the day to two digits, and the upper-case ##DDD and ##DDDD give upper-cased
        ' names; the (-3) on the first token shifts the later ones too.
        Assert.Equal(d.ToString("dd") & " " & d.ToString("ddd").ToUpper() & " " & d.ToString("dddd").ToUpper(), Dates("##0d(-3) ##DDD ##DDDD"))
        d = Today.AddDays(2)
        Assert.Equal(d.ToString("ddd") & "/" & d.ToString("dddd"), Dates("##ddd(+2)/##dddd(+2)"))
    End Sub

    <Fact>
    Public Sub MonthAndYearTokensFollowTheOffsetDate()
        ' Any month has at most 31 days, so 40 days ahead always falls in a later month, and the
        ' month tokens must follow the offset date rather than today.
        Dim d As Date = Today.AddDays(40)
        Dim expected As String = String.Join(" ", d.Day, d.Month, d.ToString("MM"), d.ToString("MMM"), d.ToString("MMMM"),
            d.ToString("MMM").ToUpper(), d.ToString("MMMM").ToUpper(), d.ToString("yyyy"), d.ToString("yy"), d.Year, d.ToString("yyyy").Substring(2))
        Assert.Equal(expected, Dates("##dd(+40) ##mm ##0m ##mmm ##mmmm ##MMM ##MMMM ##yyyy ##yy ##uuuu ##uu"))
    End Sub

    <Fact>
    Public Sub FirstOffsetTokenSetsTheDateAndNoneLeavesTheTextAsItIs()
        Dim d As Date = Today.AddDays(1)
        ' Only the first offset counts: both tokens give tomorrow's day, and the (-1) is not
        ' applied.
        Assert.Equal(d.Day & " " & d.Day, Dates("##dd(+1) ##dd(-1)"))
        ' Without any offset token the text comes back unchanged, month and year tokens included.
        Assert.Equal("##mmmm ##yyyy", Dates("##mmmm ##yyyy"))
    End Sub
End Class
