Imports System.Drawing

''' <summary>
''' Tests the clipping side of Form1 and the folder and file names PathSolver builds. FormOnPage
''' writes a page with pictures and links to a new work folder, prepares a Form1 as at start and
''' waits until it shows that page. OpenEditor then sets the clip choices and clicks through to the
''' clip editor, and the tests read the results from the form's members, named as strings to
''' GetMember, CallMember and SetMember. The PathSolver tests build one Site with NewSite and
''' compare the paths each Auto_Action gives against paths built with Path.Combine from the same
''' parts.
''' </summary>
Public Class ClipTests
    ''' <summary>
    ''' Built from a Char so expected paths use the platform's separator, both between parts and at
    ''' the end of folder paths.
    ''' </summary>
    Private Shared ReadOnly Sep As String = Path.DirectorySeparatorChar

    ''' <summary>
    ''' A Form1 joined as at start (tree loaded, clip editor added, the default site chosen) showing
    ''' a page from disk whose base href names its pictures' folder, with two pictures over the 50x50
    ''' minimum (one a GIF), one under it and links: to pages (the first without text, one with a
    ''' fragment), to the page's top and to a script.
    ''' </summary>
    Private Shared Function FormOnPage() As Form1
        Dim folder As String = NewWorkFolder()
        Directory.CreateDirectory(Path.Combine(folder, "pics"))
        ' Each entry is "file:width", and every picture is 80 high: "big.png:300" splits to
        ' {"big.png", "300"} and saves a 300 x 80 bitmap, while small.png at 40 wide falls below
        ' the 50 minimum.
        For Each pic As String In New String() {"small.png:40", "big.png:300", "anim.gif:100"}
            Dim p() As String = pic.Split(":"c)
            Using b As New Bitmap(CInt(p(1)), 80)
                b.Save(Path.Combine(folder, "pics", p(0)))
            End Using
        Next
        ' The base href "pics/" makes every relative link resolve inside pics, which is why the
        ' first link's address is later expected to end in /pics/other.html.
        File.WriteAllText(Path.Combine(folder, "page.html"), "<html><head><title>Clip Page</title><base href=""pics/""></head><body>" & _
            "<h1>Garden News</h1><p>Tomatoes grew well.</p><img src=""small.png""> <img src=""big.png""> " & _
            "<img src=""anim.gif""> <a href=""x.html""></a> <a href=""other.html"">Other page</a> <a href=""#top"">Top</a> " & _
            "<a href=""javascript:window.print()"">Print</a> <a href=""other.html#more"">More</a></body></html>")
        ' The order matters: the site tree must be loaded before sh can give TheRoot/DefaultSite
        ' for TheSite, and AddComponents must run before Clip(f) can return the editor.
        Dim f As New Form1
        f.LoadSiteTree()
        CallMember(f, "AddComponents")
        f.HomePath = AppDomain.CurrentDomain.BaseDirectory & Sep
        SetMember(f, "TheSite", f.sh("TheRoot/DefaultSite"))
        ' GotPicture sets the picture through the picture box's handle.
        Dim h As IntPtr = Clip(f).PictureBox1.Handle
        Dim url As String = Path.Combine(folder, "page.html")
        f.WebBrowser1.Navigate2(url)
        ' PumpUntil keeps waiting until URLOnBrowser equals the file path given to Navigate2, and
        ' the test fails if that never happens.
        Assert.True(PumpUntil(Function() url.Equals(GetMember(f, "URLOnBrowser"))))
        Return f
    End Function

    Private Shared Function Clip(ByVal f As Form1) As TextClipper
        Return CType(GetMember(f, "Clipper"), TextClipper)
    End Function

    ''' <summary>
    ''' HTML is turned off and text and links on, with pictures as asked; then the clip button and
    ''' the file-type selection's Done are clicked, in the order a user would click them.
    ''' </summary>
    Private Shared Sub OpenEditor(ByVal f As Form1, ByVal pictures As Boolean)
        f.CheckBoxHTML.Checked = False
        f.CheckBoxText.Checked = True
        f.CheckBoxPictures.Checked = pictures
        f.CheckBoxLinks.Checked = True
        CallMember(f.BtnClip, "OnClick", EventArgs.Empty)
        CallMember(f, "ButtonFileTypeSelectionDone_Click", f.ButtonFileTypeSelectionDone, EventArgs.Empty)
    End Sub

    <Fact>
    Public Sub ClipArticleFillsTheEditorWithTextPicturesOverTheMinimumAndLinksWithText()
        Dim f As Form1 = FormOnPage()
        OpenEditor(f, True)
        ' The WebPage built for the clip takes its download file types from the default site.
        Assert.Equal(f.sh("TheRoot/DefaultSite").DownloadFifleType, CType(GetMember(f, "_wp"), WebPage).DL_FileTypes.ToArray(GetType(String)))

        ' The count of one shows that only big.png is offered, though anim.gif is 100 x 80;
        ' small.png is under the minimum.
        Assert.True(PumpUntil(Function() Clip(f).LabelClippedPicture.Text.StartsWith("Picture 1 of 1 ready. W: 300")))
        Assert.Equal(New Size(300, 80), Clip(f).PictureBox1.Image.Size)
        Assert.StartsWith("Garden News", Clip(f).RichTextBox1.Text)
        ' Only links with text that lead to pages are listed: x.html has no text, and #top and the
        ' javascript link are left out, while other.html#more is kept as "More".
        Assert.Equal(New Object() {"Other page", "More"}, (From item As Object In Clip(f).ListBox2.Items).ToArray())
        Assert.EndsWith("/pics/other.html", CStr(CType(GetMember(f, "HyperLinkItems"), ArrayList)(0)))
        Assert.True(CBool(GetMember(f, "OnClipping")))

        ' With no link selected, Copy links and a double-click on the list do nothing.
        CallMember(Clip(f).ButtonCopyLinks, "OnClick", EventArgs.Empty)
        CallMember(Clip(f).ListBox2, "OnDoubleClick", EventArgs.Empty)
        ' Copy links puts the selected link's address on the clipboard as text.
        Clip(f).ListBox2.SelectedIndex = 0
        CallMember(Clip(f).ButtonCopyLinks, "OnClick", EventArgs.Empty)
        Assert.EndsWith("/other.html", Clipboard.GetText())

        ' A clip of a page other than the one ready is fetched first; the main window hears of
        ' each fetch once, however many were made.
        Dim page As String = CStr(GetMember(f, "URLOnBrowser"))
        ' other.html is written to the current folder so that PageController has a second page to
        ' fetch.
        Dim other As String = Path.GetFullPath("other.html")
        File.WriteAllText(other, "<html><body>Other</body></html>")
        ' The request for the other page comes first, then the original page; URLReady must end at
        ' the original page.
        CallMember(f, "PageController", other, Form1.PageRequest.TextClip)
        CallMember(f, "PageController", page, Form1.PageRequest.TextClip)
        Assert.Equal(page, GetMember(f, "URLReady"))
        Assert.Single(CType(GetMember(GetMember(f, "_wp"), "WebActionEvent"), [Delegate]).GetInvocationList())
    End Sub

    <Fact>
    Public Sub PictureSelectionRefusesAMinimumSizeThatIsNoNumber()
        Dim f As Form1 = FormOnPage()
        f.CheckBoxPictures.Checked = True
        f.TextBoxPicMinH.Text = ""
        Dim said As String = Nothing
        ' The timer answers the MessageBoxForm the click opens: it records the box's text and
        ' closes it with OK, and it is stopped once the click returns.
        Dim answer As Timer = Answering("MessageBoxForm", Sub(box)
                                                              said = CStr(GetMember(box, "msgbox_text"))
                                                              box.DialogResult = DialogResult.OK
                                                          End Sub)
        CallMember(f.ButtonPicselectionDone, "OnClick", EventArgs.Empty)
        answer.Stop()
        Assert.Equal("Minimum picture size must be a number.", said)
        ' The refused value leaves the site's minimum picture height at 50.
        Assert.Equal(50, f.sh("TheRoot/DefaultSite").MinimumPictureHeight)
    End Sub

    <Fact>
    Public Sub ClippingMenuFormatsAndDeletesTheClip()
        Dim f As Form1 = FormOnPage()
        OpenEditor(f, False)
        Dim rtb As RichTextBox = Clip(f).RichTextBox1

        ' The first six characters are "Garden"; the test expects Underline to replace Italic
        ' rather than add to it.
        rtb.Select(0, 6)
        f.ClipMenuFormatItalic.PerformClick()
        Assert.True(rtb.SelectionFont.Italic)
        f.ClipMenuFormatUnderline.PerformClick()
        Assert.True(rtb.SelectionFont.Underline And Not rtb.SelectionFont.Italic)
        f.ClipMenuFormatLarger.PerformClick()
        ' The text at 20 lies outside the selected range, yet its size is expected to change:
        ' Larger scales by 8/7, so a form font of 7 points would give 8, and Smaller brings it
        ' back.
        rtb.Select(20, 5)
        Assert.Equal(CDbl(f.Font.Size) * 8 / 7, CDbl(rtb.SelectionFont.Size), 2)
        f.ClipMenuFormatSmaller.PerformClick()
        rtb.Select(20, 5)
        Assert.Equal(CDbl(f.Font.Size), CDbl(rtb.SelectionFont.Size), 2)

        Dim text As String = rtb.Text
        ' The character at the box's top-left corner marks where the deleted text starts; unDoText
        ' must keep the whole text from before the deletion.
        Dim pos As Integer = rtb.GetCharIndexFromPosition(New Point(0, 0))
        f.ClipMenuDeletetoEnd.PerformClick()
        Assert.Equal(text.Substring(0, pos), rtb.Text)
        Assert.Equal(text, GetMember(f, "unDoText"))
    End Sub

    <Fact>
    Public Sub DoneEndsTheJobItWasShownFor()
        Dim f As Form1 = FormOnPage()
        OpenEditor(f, False)
        ' Text is turned off before Done, and Done still ends the clipping job.
        f.CheckBoxText.Checked = False
        CallMember(f.ButtonDone, "OnClick", EventArgs.Empty)
        Assert.False(CBool(GetMember(f, "OnClipping")))

        CallMember(f, "ButtonExplorer_Click", f.ButtonExplorer, EventArgs.Empty)
        Assert.True(CBool(GetMember(f, "OnExplore")))
        CallMember(f.ButtonDone, "OnClick", EventArgs.Empty)
        Assert.False(CBool(GetMember(f, "OnExplore")))
    End Sub

    <Fact>
    Public Sub ClipIsSavedUnderTheSiteFolderNamedByItsFirstLine()
        Dim f As Form1 = FormOnPage()
        OpenEditor(f, False)
        ' The file is named from the clip's first line, "Garden News", in Clips\DefaultSite
        ' relative to the current folder, and that folder is created.
        CallMember(f, "GetClipFilePath", ".rtf")
        Assert.Equal("Clips" & Sep & "DefaultSite" & Sep & "Garden News.rtf", GetMember(f, "fPath"))
        Assert.True(Directory.Exists(Path.Combine("Clips", "DefaultSite")))
    End Sub

    Private Shared Function NewSite(ByVal top As String) As Site
        ' The "*" in the site name is expected to be dropped from folder and file names, which use
        ' NewsDaily; FullPath gives the CategoryTree levels and Parent the Category level.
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
        ' KeyWord_Date joins "kw" and the date, and LinkLabel "Sun: rise?" becomes "Sun rise"
        ' without ":" and "?"; each folder path ends with a separator.
        Assert.Equal(Path.Combine(top, "NewsDaily", "kw" & day, "Sun rise") & Sep, ps.FileDir(PathSolver.Auto_Action.AutoClip, st))

        st.AutoDL1stSubFolder = SiteProperty.SubFolder.CategoryTree
        st.AutoDL2ndSubFolder = SiteProperty.SubFolder.Category
        ' CategoryTree becomes World and Europe, and Category becomes Parent, "_World".
        Assert.Equal(Path.Combine(top, "World", "Europe", "_World") & Sep, ps.FileDir(PathSolver.Auto_Action.AutoDownload, st))

        ' With no AutoEX levels set, explorer files go to Temp under the top folder.
        Assert.Equal(Path.Combine(top, "Temp") & Sep, ps.FileDir(PathSolver.Auto_Action.AutoExplorer, st))

        ' The levels below the first take each choice their lists offer.
        st.AutoEX1stSubFolder = SiteProperty.SubFolder.SiteID
        st.AutoEX2ndSubFolder = SiteProperty.SubFolder.CategoryTree
        st.AutoEX3rdSubFolder = SiteProperty.SubFolder.KeyWord_LinkLabel
        Assert.Equal(Path.Combine(top, "NewsDaily", "World", "Europe", "kwSun rise") & Sep, ps.FileDir(PathSolver.Auto_Action.AutoExplorer, st))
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
        ps.Extension = ".rtf"
        ps.OriginalFileName = "pic.jpg"
        Dim dir As String = Path.Combine(top, "kw") & Sep

        Dim clip As String = ps(PathSolver.Auto_Action.AutoClip, st)
        ' In file names Category gives "World" rather than "_World", and "A/B\C" loses its slashes
        ' to become "ABC".
        Assert.Equal(dir & "World_NewsDaily_ABC.rtf", clip)
        Assert.True(Directory.Exists(dir))
        File.WriteAllText(clip, "")
        File.WriteAllText(dir & "World_NewsDaily_ABC(1).rtf", "")
        ' With the plain name and (1) both taken, the next free number, (2), is used.
        Assert.Equal(dir & "World_NewsDaily_ABC(2).rtf", ps(PathSolver.Auto_Action.AutoClip, st))

        ' The extension comes from the original name, so the result keeps a single dot and ".rtf"
        ' is not added; with no download levels set, the file goes to Temp.
        Assert.Equal(Path.Combine(top, "Temp", "kwpic.jpg"), ps(PathSolver.Auto_Action.AutoDownload, st))
        st.FileNamingAEX = SiteProperty.FIleNaming.Date_OriginalName
        Assert.Equal(Path.Combine(top, "Temp", Format(Now, "yyyyMMdd") & "pic.jpg"), ps(PathSolver.Auto_Action.AutoExplorer, st))
    End Sub
End Class
