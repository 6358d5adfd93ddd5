''' <summary>
''' The Link Explorer lists a page's links, its queues fill the AutoDownloader, which downloads,
''' clips and explores them. Pages come from a server of the test's own on 127.0.0.1.
''' </summary>
Public Class LinkExplorerTests

    ''' <summary>
    ''' Serves Files (path without the leading "/", body) at Root; anything else is a 404. A path in
    ''' Busy is next answered 503, one in Cut by closing the connection after half the body.
    ''' </summary>
    Private Class PageServer
        Implements IDisposable
        ''' <summary>
        ''' Keyed by request path without the leading slash. The constructor fills it with the given
        ''' pages and four fixed binaries, and tests add or replace entries after the server has
        ''' started. Serve reads it on its own thread for every request.
        ''' </summary>
        Public ReadOnly Files As New Collections.Generic.Dictionary(Of String, Byte())
        ''' <summary>
        ''' Serve removes a path from this set as it answers 503, so each entry refuses exactly one
        ''' request and later requests for that path are served normally.
        ''' </summary>
        Public ReadOnly Busy As New Collections.Generic.HashSet(Of String)
        ''' <summary>
        ''' Like Busy, each entry takes effect on one request only, because Serve removes it. Later
        ''' requests for the path get the whole body.
        ''' </summary>
        Public ReadOnly Cut As New Collections.Generic.HashSet(Of String)
        ''' <summary>Paths of Files that are served once, then are a 404.</summary>
        Public ReadOnly Once As New Collections.Generic.HashSet(Of String)
        Public ReadOnly Root As String
        Private ReadOnly listener As New Net.HttpListener

        ''' <summary>
        ''' The pages come in (name, body) pairs, read two at a time. NewServer passes eight
        ''' strings, which makes four pages. An odd count would index past the end at pages(i + 1).
        ''' </summary>
        Public Sub New(ByVal ParamArray pages() As String)
            ' Binding port 0 lets the system choose a free loopback port. The port is read and
            ' then released so that the HttpListener can take it.
            Dim probe As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
            probe.Start()
            Root = "http://127.0.0.1:" & CType(probe.LocalEndpoint, Net.IPEndPoint).Port & "/"
            probe.Stop()
            For i As Integer = 0 To pages.Length - 1 Step 2
                Files(pages(i)) = Text.Encoding.UTF8.GetBytes(pages(i + 1))
            Next
            ' The picture sizes matter to the tests: big.jpg's 200 by 150 is read back from the
            ' monitor's columns, small.jpg is expected to end as PictureTooSmall, and two.jpg is
            ' reached only through page2.
            Files("big.jpg") = Jpeg(200, 150)
            Files("small.jpg") = Jpeg(20, 20)
            Files("two.jpg") = Jpeg(100, 100)
            Files("pack.zip") = Text.Encoding.ASCII.GetBytes("PK zip body")
            listener.Prefixes.Add(Root)
            listener.Start()
            ' A background thread does not keep the test process alive once the tests finish.
            Dim t As New Threading.Thread(AddressOf Serve)
            t.IsBackground = True
            t.Start()
        End Sub

        ''' <summary>
        ''' Requests are handled one at a time, in arrival order. GetContext throws once Dispose
        ''' closes the listener, and the Catch then ends the thread.
        ''' </summary>
        Private Sub Serve()
            While listener.IsListening
                Dim c As Net.HttpListenerContext
                Try
                    c = listener.GetContext()
                Catch
                    Return
                End Try
                Dim body As Byte() = Nothing
                ' For example, "/big.jpg" gives "big.jpg". Any query string is not part of the
                ' key.
                Dim name As String = c.Request.Url.AbsolutePath.TrimStart("/"c)
                ' Busy is checked before Files, so a busy path answers 503 even if it has no file.
                If Busy.Remove(name) Then
                    c.Response.StatusCode = Net.HttpStatusCode.ServiceUnavailable
                ElseIf Files.TryGetValue(name, body) Then
                    ' The body has already been fetched into body, so this response still carries
                    ' it. Only the next request for the path gets a 404.
                    If Once.Remove(name) Then Files.Remove(name)
                    ' The full length is declared before anything is written. A cut response
                    ' therefore promises more bytes than it sends: a 10-byte body declares 10 and
                    ' delivers 5.
                    c.Response.ContentLength64 = body.Length
                    If Cut.Remove(name) Then
                        c.Response.OutputStream.Write(body, 0, body.Length \ 2)
                        ' Abort drops the connection. Continue While skips the Close at the bottom
                        ' of the loop, which is only for completed responses.
                        c.Response.Abort()
                        Continue While
                    End If
                    c.Response.OutputStream.Write(body, 0, body.Length)
                Else
                    c.Response.StatusCode = Net.HttpStatusCode.NotFound
                End If
                ' Sends the response. For a 503 or a 404 this is only the status, with an empty
                ' body.
                c.Response.Close()
            End While
        End Sub

        ''' <summary>
        ''' Encodes a blank bitmap of the given size as JPEG with System.Drawing, so a picture's
        ''' width and height are known exactly.
        ''' </summary>
        Private Shared Function Jpeg(ByVal w As Integer, ByVal h As Integer) As Byte()
            Using b As New Drawing.Bitmap(w, h), ms As New MemoryStream
                b.Save(ms, Drawing.Imaging.ImageFormat.Jpeg)
                Return ms.ToArray()
            End Using
        End Function

        ''' <summary>
        ''' Closing the listener makes the pending GetContext in Serve throw, which ends the serving
        ''' thread.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
            listener.Close()
        End Sub
    End Class

    ''' <summary>
    ''' Two pictures and six links. The first test expects the explorer to list the six links in
    ''' page order, followed by one entry for big.jpg labelled with its own address.
    ''' </summary>
    Private Const Index As String = "<html><head><title>Gallery One</title></head><body><p>First page.</p>" &
        "<img src=""big.jpg""> <img src=""small.jpg"">" &
        "<a href=""big.jpg"">Big picture</a> <a href=""small.jpg"">Small picture</a> <a href=""pack.zip"">Zip pack</a>" &
        "<a href=""missing.zip"">Missing zip</a> <a href=""article.html"">An article</a> <a href=""page2.html"">Next</a></body></html>"
    ''' <summary>
    ''' "Article text." is what the clip tests look for in the saved clip.
    ''' </summary>
    Private Const Article As String = "<html><head><title>The Article</title></head><body><p>Article text.</p><img src=""big.jpg""></body></html>"
    ''' <summary>
    ''' The "Next" links chain index, page2 and page3. Auto-Chase follows this chain, and page3
    ''' links only files that index also links.
    ''' </summary>
    Private Const Page2 As String = "<html><head><title>Gallery Two</title></head><body><img src=""two.jpg""> <a href=""two.jpg"">Two</a>" &
        "<a href=""page3.html"">Next</a></body></html>"
    Private Const Page3 As String = "<html><head><title>Gallery Three</title></head><body><a href=""small.jpg"">Small</a> <a href=""pack.zip"">Zip</a></body></html>"

    ''' <summary>
    ''' Passes name, body pairs, as the PageServer constructor expects.
    ''' </summary>
    Private Shared Function NewServer() As PageServer
        Return New PageServer("index.html", Index, "article.html", Article, "page2.html", Page2, "page3.html", Page3)
    End Function

    ''' <summary>
    ''' The main window (not shown) on DefaultSite with the server's first page loaded in the browser
    ''' and listed in the Link Explorer, as BtnExplore lists it.
    ''' </summary>
    Private Shared Function Explored(ByVal server As PageServer, Optional ByVal version As Form1.theProduct = Form1.theProduct.Unspecified) As Form1
        NewWorkFolder()
        Dim f As New Form1
        f.LoadSiteTree()
        f.theVersion = version
        SetMember(f, "TheSite", f.sh("TheRoot/DefaultSite"))
        ' Loads the page through the same path a typed address takes. Loading completes only while
        ' messages are pumped, so PumpUntil waits for the browser's address to match.
        CallMember(f, "PageController", server.Root & "index.html", Form1.PageRequest.NewURL)
        Assert.True(PumpUntil(Function() CStr(GetMember(f, "URLOnBrowser")) = server.Root & "index.html"))
        ' Lists the links of the page now in the browser.
        CallMember(f, "ButtonExplorer_Click", f.BtnExplore, EventArgs.Empty)
        Dim made As IntPtr = Explorer(f).ListView1.Handle ' Mono sorts and selects in a list only once it has its window
        Return f
    End Function

    ''' <summary>
    ''' Reads the form's LExplorer member by reflection, since the tests reach it from outside the
    ''' form.
    ''' </summary>
    Private Shared Function Explorer(ByVal f As Form1) As LinkExplorer
        Return CType(GetMember(f, "LExplorer"), LinkExplorer)
    End Function

    ''' <summary>
    ''' Sets each item's Checked to whether its text is among labels, and unchecks every other item.
    ''' Successive calls therefore replace the checked set rather than add to it.
    ''' </summary>
    Private Shared Sub Check(ByVal lv As ListView, ByVal ParamArray labels() As String)
        For Each item As ListViewItem In lv.Items
            item.Checked = Array.IndexOf(labels, item.Text) >= 0
        Next
    End Sub

    ''' <summary>Clicks a queue's "go" link and returns the AutoDownloader it opened.</summary>
    Private Shared Function GoDownloader(ByVal f As Form1) As AutoDownloader
        ' Scans every open form. If several AutoDownloaders are open, the last one found is
        ' returned, and Nothing if there are none.
        CallMember(f, "LinkLabelAEXgo_LinkClicked", Nothing, Nothing)
        Dim adl As AutoDownloader = Nothing
        For Each frm As Form In Application.OpenForms
            If TypeOf frm Is AutoDownloader Then adl = CType(frm, AutoDownloader)
        Next
        Return adl
    End Function

    Private Shared Function Rows(ByVal adl As AutoDownloader) As ListView.ListViewItemCollection
        Return adl.ListViewDLMonitor.Items
    End Function

    ''' <summary>
    ''' Column 4 holds the task's address. The first matching row is returned, or Nothing if there
    ''' is none, which Status accepts.
    ''' </summary>
    Private Shared Function Row(ByVal adl As AutoDownloader, ByVal url As String) As ListViewItem
        For Each item As ListViewItem In Rows(adl)
            If item.SubItems(4).Text = url Then Return item
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Runs the timer until done() holds, then stops it before the end-of-run message box.
    ''' </summary>
    Private Shared Sub RunUntil(ByVal adl As AutoDownloader, ByVal done As Func(Of Boolean))
        ' Button1_Click starts the run. The timer is stopped before the assertion, so a timed-out
        ' wait also stops the run.
        CallMember(adl, "Button1_Click", Nothing, Nothing)
        Dim ok As Boolean = PumpUntil(done, 30000)
        adl.Timer1.Stop()
        Assert.True(ok)
    End Sub

    ''' <summary>
    ''' Item texts in list order, compared whole by the assertions.
    ''' </summary>
    Private Shared Function Labels(ByVal lv As ListView) As String()
        Return (From item As ListViewItem In lv.Items Select item.Text).ToArray()
    End Function

    ''' <summary>An AutoDownloader of the main window with the links queued to download, shown.</summary>
    Private Shared Function Downloader(ByVal f As Form1, ByVal ParamArray links() As String) As AutoDownloader
        ' The five lists run in parallel, so every link adds one element to each to keep their
        ' indices aligned. The same link may be given twice.
        Dim adl As New AutoDownloader
        adl.mainForm = f
        For Each link As String In links
            adl.ADLlinks.Add(link) : adl.ADLlabels.Add("L") : adl.ADLfullPaths.Add("")
            adl.ADLsiteIDs.Add("DefaultSite") : adl.ADLSiteTitle.Add("T")
        Next
        adl.Show()
        Return adl
    End Function

    ''' <summary>
    ''' Column 3 holds the task status. Returning Nothing for a missing row lets a condition be
    ''' polled before the row exists.
    ''' </summary>
    Private Shared Function Status(ByVal item As ListViewItem) As String
        If item Is Nothing Then Return Nothing
        Return item.SubItems(3).Text
    End Function

    <Fact>
    Public Sub ExplorerListsLinksAndPicturesWithTheirTypes()
        Using server As PageServer = NewServer()
            Dim f As Form1 = Explored(server)
            Dim lv As ListView = Explorer(f).ListView1
            ' Per row: the link text, the type in SubItems(1) and the address in SubItems(2).
            Assert.Equal(New String() {"Big picture|.jpg|" & server.Root & "big.jpg", "Small picture|.jpg|" & server.Root & "small.jpg",
                                       "Zip pack|.zip|" & server.Root & "pack.zip", "Missing zip|.zip|" & server.Root & "missing.zip",
                                       "An article|.html|" & server.Root & "article.html", "Next|.html|" & server.Root & "page2.html",
                                       server.Root & "big.jpg|.jpg|" & server.Root & "big.jpg"},
                         (From item As ListViewItem In lv.Items Select item.Text & "|" & item.SubItems(1).Text & "|" & item.SubItems(2).Text).ToArray())
            ' The third row is Zip pack, the .zip link. It is expected to carry image 5.
            Assert.Equal(5, lv.Items(2).ImageIndex)

            ' Sorting by type groups the rows by extension in the order .html, .jpg, .zip, with
            ' counts 2, 3 and 2.
            CallMember(f, "ButtonSortByType_Click", Nothing, Nothing)
            Assert.Equal(New String() {".html", ".html", ".jpg", ".jpg", ".jpg", ".zip", ".zip"},
                         (From item As ListViewItem In lv.Items Select item.SubItems(1).Text).ToArray())
            CallMember(f, "ButtonCheckAll_Click", Nothing, Nothing)
            ' All seven rows, the six links and the picture entry.
            Assert.Equal(7, lv.CheckedItems.Count)

            ' Fetches of the page that complete again while it is listed leave the list as it is,
            ' and selecting a link still takes its label and address.
            For i As Integer = 1 To 3
                ' Three further SiteDecoded reports for the same page. The assertions below check
                ' that the list and its selection behave as before.
                CallMember(f, "GotPage", WebPage.wpStatus.SiteDecoded)
            Next
            lv.Items(0).Selected = True
            ' Selecting a row sets Lv1SelectedURL to that row's address column.
            Assert.Equal(lv.Items(0).SubItems(2).Text, GetMember(f, "Lv1SelectedURL"))
        End Using
    End Sub

    <Fact>
    Public Sub QueuedLinksGoToTheirListsAndOpenTheAutoDownloader()
        Using server As PageServer = NewServer()
            Dim f As Form1 = Explored(server)
            Dim le As LinkExplorer = Explorer(f)
            Check(le.ListView1, "An article")
            ' The checked article goes to the clip queue, ListViewACL.
            CallMember(f, "ButtonToFavorites_Click", Nothing, Nothing)
            Check(le.ListView1, "Big picture", "Next")
            ' The checked Next link goes to ListViewDL. Big picture is checked too, yet the queue
            ' expected at 214 holds only Next.
            CallMember(f, "ButtonToAutoDL_Click", Nothing, Nothing)
            CallMember(f, "AddComponents")
            ' Clicking the explorer's button raises its Click event after AddComponents, and
            ' exactly one DLAll action is expected in the queue.
            CallMember(le.ButtonDLAllFiles, "OnClick", EventArgs.Empty)
            Assert.Equal(1, (From action As String In CType(GetMember(f, "ActionQue"), Queue) Where action = "DLAll").Count())
            Assert.Equal(New String() {"An article"}, Labels(le.ListViewACL))
            Assert.Equal(New String() {"Next"}, Labels(le.ListViewDL))
            ' Only the .jpg and .zip links reach the file queue: html links and the picture entry
            ' are left out.
            Assert.Equal(New String() {"Big picture", "Small picture", "Zip pack", "Missing zip"}, Labels(le.ListViewAEX))

            Dim adl As AutoDownloader = GoDownloader(f)
            ' Rows are added clip queue first, then the explore queue, then the file queue. Column
            ' 2 holds the task type each queue gives.
            Assert.Equal(New String() {"An article ClipHTM", "Next ExploreHTM", "Big picture FileDownload", "Small picture FileDownload",
                                       "Zip pack FileDownload", "Missing zip FileDownload"},
                         (From item As ListViewItem In Rows(adl) Select item.Text & " " & item.SubItems(2).Text).ToArray())
            ' Go moves every entry into the AutoDownloader and empties all three queues.
            Assert.Equal(0, le.ListViewACL.Items.Count + le.ListViewDL.Items.Count + le.ListViewAEX.Items.Count)
            adl.Close()
        End Using
    End Sub

    <Fact>
    Public Sub TheFilesOfAPageOpenedByGoAreSavedUnderTheSiteGoMade()
        Using server As PageServer = NewServer()
            NewWorkFolder()
            Dim f As New Form1
            f.LoadSiteTree()
            SetMember(f, "TheSite", f.sh("TheRoot/DefaultSite"))
            ' page3 is loaded first, so index is then reached through the GO button. The test
            ' checks that files are saved under the site that GO leaves in TheSite.
            CallMember(f, "PageController", server.Root & "page3.html", Form1.PageRequest.NewURL)
            Assert.True(PumpUntil(Function() CStr(GetMember(f, "URLOnBrowser")) = server.Root & "page3.html"))
            f.TextBoxSiteURL.Text = server.Root & "index.html"
            CallMember(f, "ButtonGO_Click", f.ButtonGO, EventArgs.Empty)
            Assert.True(PumpUntil(Function() CStr(GetMember(f, "URLOnBrowser")) = server.Root & "index.html"))
            CallMember(f, "ButtonExplorer_Click", f.BtnExplore, EventArgs.Empty)
            Dim handle As IntPtr = Explorer(f).ListView1.Handle
            CallMember(f, "ButtonDLAllFiles_Click", Nothing, Nothing)
            Dim adl As AutoDownloader = GoDownloader(f)
            Dim made As String = CType(GetMember(f, "TheSite"), Site).ID
            ' Column 5 holds the save path. The site's ID must appear in it as a whole directory
            ' name.
            Assert.Contains(Path.DirectorySeparatorChar & made & Path.DirectorySeparatorChar, Row(adl, server.Root & "pack.zip").SubItems(5).Text)
            adl.Close()
        End Using
    End Sub

    <Fact>
    Public Sub RemoveTakesEverySelectedRowOffItsQueue()
        Using server As PageServer = NewServer()
            Dim f As Form1 = Explored(server)
            Dim le As LinkExplorer = Explorer(f)
            CallMember(f, "ButtonDLAllFiles_Click", Nothing, Nothing)
            ' Reading Handle creates the list's window before rows are selected, as in Explored.
            le.ListViewAEX.Handle.ToString()
            le.ListViewAEX.Items(0).Selected = True
            le.ListViewAEX.Items(1).Selected = True
            ' Both selected rows, Big picture and Small picture, are expected off the queue.
            CallMember(f, "MenuItem13_Click", Nothing, EventArgs.Empty)
            Assert.Equal(New String() {"Zip pack", "Missing zip"}, Labels(le.ListViewAEX))
        End Using
    End Sub

    <Fact>
    Public Sub StartDownloadsClipsAndExploresTheRowsAndExitSavesTheSettings()
        Using server As PageServer = NewServer()
            Dim f As Form1 = Explored(server)
            Dim le As LinkExplorer = Explorer(f)
            Check(le.ListView1, "An article")
            CallMember(f, "ButtonToFavorites_Click", Nothing, Nothing)
            Check(le.ListView1, "Next")
            CallMember(f, "ButtonToAutoDL_Click", Nothing, Nothing)
            CallMember(f, "ButtonDLAllFiles_Click", Nothing, Nothing)
            Dim adl As AutoDownloader = GoDownloader(f)
            ' NumericUpDown2 is the retry count. It is read back as RetryCount after exit.
            adl.NumericUpDown2.Value = 1
            Dim missing As String = server.Root & "missing.zip"
            ' The small picture never counts as done, which keeps the end-of-run message away.
            RunUntil(adl, Function() Rows(adl).Count = 8 AndAlso (From item As ListViewItem In Rows(adl)
                                                                Where Status(item) = "Completed" Or Status(item) = "PictureTooSmall" Or
                                                                      Status(item) = "DuplicateURL").Count() = 7 AndAlso
                                                                Status(Row(adl, missing)) = "SiteNotResponding" AndAlso Row(adl, missing).SubItems(18).Text = "1")

            Assert.Contains("Article text.", File.ReadAllText(Row(adl, server.Root & "article.html").SubItems(5).Text))
            For Each name As String In New String() {"big.jpg", "pack.zip", "two.jpg"}
                ' Column 5 holds the saved path and column 7 the size. The saved file must be
                ' byte-for-byte the served body.
                Assert.Equal(server.Files(name), File.ReadAllBytes(Row(adl, server.Root & name).SubItems(5).Text))
                Assert.Equal(CStr(server.Files(name).Length), Row(adl, server.Root & name).SubItems(7).Text)
            Next
            ' Columns 15 and 16 are the picture's width and height.
            Assert.Equal("200 150", Row(adl, server.Root & "big.jpg").SubItems(15).Text & " " & Row(adl, server.Root & "big.jpg").SubItems(16).Text)
            Assert.Equal("PictureTooSmall", Status(Row(adl, server.Root & "small.jpg")))
            Assert.False(File.Exists(Row(adl, server.Root & "small.jpg").SubItems(5).Text))
            ' The eighth row, index 7, is expected to be DuplicateURL.
            Assert.Equal("DuplicateURL", Status(Rows(adl)(7)))

            ' NumericUpDown3 is the thread count. ButtonExit_Click is expected to store it, and
            ' the retry count, under the AutoDownloader registry key.
            adl.NumericUpDown3.Value = 4
            CallMember(adl, "ButtonExit_Click", Nothing, Nothing)
            Dim saved As New ParamSettingStore("Software\BrimeVex-InternetClipper\", "AutoDownloader")
            saved.RetrieveParameters()
            Assert.Equal("1 4", saved.RetryCount & " " & saved.NumThreads)
            ' The value is compared with the Integer 4, so it must be stored as a number, not as a
            ' string.
            Assert.Equal(4, Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\BrimeVex-InternetClipper\AutoDownloader").GetValue("NumThreads"))
            ' Writes fixed values back, so the stored settings after this test are 2 and 6 rather
            ' than this run's 1 and 4.
            saved.RetryCount = 2 : saved.NumThreads = 6 : saved.SaveParameters()
            adl.Close()
        End Using
    End Sub

    <Fact>
    Public Sub WhereWillItBeSavedNamesTheRtfClipTheRunWritesWithThePageText()
        Using server As PageServer = NewServer()
            Dim f As Form1 = Explored(server)
            Dim le As LinkExplorer = Explorer(f)
            ' The article is re-served in ISO-8859-1 with a matching meta charset, and its text
            ' gets an é and an &lt; entity. The clip must come out as "Café: tea < coffee.", so
            ' both the charset and the entity are decoded.
            server.Files("article.html") = Text.Encoding.GetEncoding("iso-8859-1").GetBytes(LinkExplorerTests.Article.Replace("<head>", "<head><meta charset=""iso-8859-1"">").Replace("Article text.", "Article text. Café: tea &lt; coffee."))
            Check(le.ListView1, "An article")
            CallMember(f, "ButtonToFavorites_Click", Nothing, Nothing)
            le.RB_RTF.Checked = True
            le.ListViewACL.Handle.ToString()
            Dim said As New Collections.Generic.List(Of String)
            ' Each message box the timer finds has its text recorded and is closed with OK.
            Dim answer As Timer = Answering("MessageBoxForm", Sub(box)
                                                                  said.Add(CStr(GetMember(box, "msgbox_text")))
                                                                  box.DialogResult = DialogResult.OK
                                                              End Sub)
            ' With nothing selected in a queue, asking where it will be saved does nothing.
            For Each menu As String In New String() {"MenuItem6_Click", "MenuItem9_Click", "MenuItem12_Click"}
                CallMember(f, menu, Nothing, EventArgs.Empty)
            Next
            Assert.Empty(said)
            le.ListViewACL.Items(0).Selected = True
            ' With the article selected, the answer names the path. It becomes said(0), which is
            ' later compared with the file the run actually writes.
            CallMember(f, "MenuItem6_Click", Nothing, EventArgs.Empty)
            Dim adl As AutoDownloader = GoDownloader(f)
            Dim article As String = server.Root & "article.html"
            CallMember(adl, "Button1_Click", Nothing, Nothing)
            ' Two messages are awaited: the one from MenuItem6 and one more raised during the run.
            Assert.True(PumpUntil(Function() said.Count = 2, 30000))
            answer.Stop()

            Dim written As String = Row(adl, article).SubItems(5).Text
            Assert.Equal("Completed", Status(Row(adl, article)))
            Assert.Equal(Path.GetFullPath(written), Path.GetFullPath(said(0)))
            Assert.Equal("An article.rtf", Path.GetFileName(written))
            Dim clip As New RichTextBox
            clip.LoadFile(written)
            ' Loading the RTF back gives the decoded text.
            Assert.Contains("Article text. Café: tea < coffee.", clip.Text)
            Assert.DoesNotContain("rtfBox", clip.Text)
            adl.Close()
        End Using
    End Sub

    <Fact>
    Public Sub AMacroRunUsesItsOwnBufferSizeAndRetries()
        Using server As PageServer = NewServer()
            Dim f As Form1 = Explored(server)
            Check(Explorer(f).ListView1, "Zip pack")
            CallMember(f, "ButtonToAutoDL_Click", Nothing, Nothing)
            ' The macro values are set after the queue is filled but before Go. The AutoDownloader
            ' is expected to take buffer size 8192 and 5 retries from them, and to pass both to
            ' its first dlThread.
            SetMember(f, "OnMacro", True)
            SetMember(f, "MacroBufferSize", 8192)
            SetMember(f, "MacroNumRetries", 5)
            SetMember(f, "MacroNumThreads", 3)
            Dim adl As AutoDownloader = GoDownloader(f)
            ' Only the settings are checked, so the run's timer is stopped at once.
            adl.Timer1.Stop()
            Assert.Equal("8192 5", adl.NumericUpDown1.Value & " " & adl.NumericUpDown2.Value)
            Dim dl As dlThread = CType(GetMember(adl, "dl"), dlThread())(0)
            Assert.Equal("8192 5", dl.BuffSize & " " & dl.MaxTries)
            adl.Close()
        End Using
    End Sub

    <Fact>
    Public Sub AutoChaseFollowsTheNextLinksOnAnEditionThatHasIt()
        Using server As PageServer = NewServer()
            ' Auto-Chase is exercised on the Professional edition.
            Dim f As Form1 = Explored(server, Form1.theProduct.Professional)
            Dim le As LinkExplorer = Explorer(f)
            ' With no link selected, Auto-Chase queues and checks nothing.
            CallMember(f, "MenuItemToAutoChase_Click", Nothing, Nothing)
            Assert.Equal(0, le.ListViewDL.Items.Count)
            ' Row 5 in page order is "Next", the link to page2.
            le.ListView1.Items(5).Selected = True
            CallMember(f, "MenuItemToAutoChase_Click", Nothing, Nothing)
            Assert.True(le.ListViewDL.Items(0).Checked)
            Dim adl As AutoDownloader = GoDownloader(f)
            Dim page3 As String = server.Root & "page3.html"
            ' Chasing explores page2, follows its Next link to page3, and downloads the files
            ' found. pack.zip is linked only from page3.
            RunUntil(adl, Function() Status(Row(adl, page3)) = "Completed" AndAlso Status(Row(adl, server.Root & "pack.zip")) = "Completed")
            ' The first row, page2, and the followed page3 row both carry the ChaseNext type.
            Assert.Equal("ChaseNext ChaseNext", Rows(adl)(0).SubItems(2).Text & " " & Row(adl, page3).SubItems(2).Text)
            Assert.Equal("Completed", Status(Row(adl, server.Root & "two.jpg")))
            adl.Close()
        End Using
    End Sub

    <Fact>
    Public Sub ADownloadRefusedOrCutOffIsTriedAgainUntilWholeAndOneNotAPictureIsDropped()
        Using server As PageServer = NewServer()
            NewWorkFolder()
            ' cut.zip and cut.jpg reuse existing bodies. page.jpg is HTML text served under a
            ' picture name.
            server.Files("cut.zip") = server.Files("pack.zip") : server.Files("cut.jpg") = server.Files("big.jpg")
            server.Files("page.jpg") = Text.Encoding.ASCII.GetBytes("<html>Not found</html>")
            ' pack.zip and big.jpg are refused once with 503, and cut.zip and cut.jpg are cut at
            ' half once. With MaxTries 1, all four are still expected to end Completed with their
            ' whole bodies.
            server.Busy.Add("pack.zip") : server.Busy.Add("big.jpg") : server.Cut.Add("cut.zip") : server.Cut.Add("cut.jpg")
            Dim ended As Integer = 0
            ' Each task runs dlStart on its own thread and saves to the current folder under the
            ' served name.
            Dim tasks = (From name As String In New String() {"pack.zip", "big.jpg", "cut.zip", "cut.jpg", "page.jpg"}
                         Select New dlThread(0, "FileDownload", 0) With {.URL = server.Root & name, .FilePath = Path.GetFullPath(name),
                                                                        .DLSite = New Site, .BuffSize = 4096, .MaxTries = 1}).ToArray()
            Dim threads = (From t As dlThread In tasks Select New Threading.Thread(AddressOf t.dlStart)).ToArray()
            For Each t As dlThread In tasks
                ' dlCompleted is raised from five threads, so the counter is incremented
                ' atomically. Expecting 5 means every task, the InvalidFormat one included, raises
                ' it exactly once.
                AddHandler t.dlCompleted, Sub(sender, e) Threading.Interlocked.Increment(ended)
            Next
            For Each th As Threading.Thread In threads : th.Start() : Next
            ' Each thread gets up to 60 seconds; the assertion then reads whatever state the tasks
            ' reached.
            For Each th As Threading.Thread In threads : th.Join(60000) : Next
            Assert.Equal("Completed Completed Completed Completed InvalidFormat 5",
                         String.Join(" ", (From t As dlThread In tasks Select st = t.DLDstatus.ToString()).ToArray()) & " " & ended)
            For Each t As dlThread In tasks.Take(4)
                Assert.Equal(server.Files(Path.GetFileName(t.FilePath)), File.ReadAllBytes(t.FilePath))
            Next
            ' The body that is not a picture leaves no file behind.
            Assert.False(File.Exists(tasks(4).FilePath))
        End Using
    End Sub

    <Fact>
    Public Sub OnlyLinksOfTheSiteDownloadTypesAreTakenAsFiles()
        ' The base href makes relative links resolve under Root & "files/". None of those files is
        ' served, so the expected list does not depend on fetching them.
        Using server As New PageServer("types.html", "<html><head><base href=""files/""></head><body><img src=""f.gif""><a href=""a.jpg"">a</a> <a href=""b.Jpg"">b</a>" &
                                       "<a href=""c.zip"">c</a> <a href=""d.html"">d</a></body></html>")
            Dim site As New Site("S", server.Root & "types.html", "Default", "S")
            ' The " .zip" entry has a leading space, yet c.zip is expected to be found.
            site.DownloadFifleType = New String() {".jpg", " .zip", ".gif"}
            Dim t As New dlThread(0, "ExploreHTM", 0)
            t.URL = site.URL : t.DLSite = site : t.AEXref = "3"
            ' AutoExplore runs on the test thread. AEXref "3" is expected as the first element of
            ' every found entry, with the absolute address second.
            t.AutoExplore()
            Assert.Equal(dlThread.DLstatus.Completed, t.DLDstatus)
            ' a.jpg, c.zip and the picture f.gif are taken. b.Jpg, differing only in case, and
            ' d.html are not.
            Assert.Equal(New String() {"3 " & server.Root & "files/a.jpg", "3 " & server.Root & "files/c.zip", "3 " & server.Root & "files/f.gif"},
                         (From found As ArrayList In t.NewFiles Select found(0) & " " & found(1)).ToArray())
        End Using

        NewWorkFolder()
        Dim f As New Form1
        f.LoadSiteTree()
        SetMember(f, "TheSite", f.sh("TheRoot/DefaultSite"))
        ' On DefaultSite, a.ZIP and a.gif count as files, while a.Gif and a.html do not.
        Assert.Equal(New Object() {True, True, False, False},
                     (From url As String In New String() {"http://127.0.0.1/a.ZIP", "http://127.0.0.1/a.gif", "http://127.0.0.1/a.Gif", "http://127.0.0.1/a.html"}
                      Select CallMember(f, "IsThisAfile", url)).ToArray())
    End Sub

    <Fact>
    Public Sub APageThatNeverRespondsFailsItsTaskAfterTheLastRetry()
        ' The port is freed again with nothing listening, so every request to it fails to connect.
        Dim probe As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        probe.Start()
        Dim url As String = "http://127.0.0.1:" & CType(probe.LocalEndpoint, Net.IPEndPoint).Port & "/page.html"
        probe.Stop()
        Dim t As New dlThread(0, "ExploreHTM", 0)
        t.URL = url : t.DLSite = New Site("S", url, "Default", "S")
        ' Every message box is answered Retry, yet the task is expected to end Failed once its
        ' retries run out.
        Dim answer As Timer = Answering("MessageBoxForm", Sub(box) box.DialogResult = DialogResult.Retry)
        t.AutoExplore()
        answer.Stop()
        Assert.Equal(dlThread.DLstatus.Failed, t.DLDstatus)
    End Sub

    <Fact>
    Public Sub ALinkAlreadyVisitedIsQueuedOnceAndNotDownloadedTwice()
        Using server As PageServer = NewServer()
            NewWorkFolder()
            Dim f As New Form1
            f.LoadSiteTree()
            Dim big As String = server.Root & "big.jpg"
            ' The first call reports the address as new and records it, so the second call reports
            ' it as seen.
            Assert.True(f.IsThisNewURL(big))
            Assert.False(f.IsThisNewURL(big))

            Dim adl As AutoDownloader = Downloader(f, big, big)
            ' One start pass over two rows with the same address: only the first starts and holds
            ' a task slot, and the second is marked DuplicateURL.
            CallMember(adl, "StartDLthread")
            Assert.Equal("Started DuplicateURL", Status(Rows(adl)(0)) & " " & Status(Rows(adl)(1)))
            Assert.Equal(1, CType(GetMember(adl, "CurrentTasks"), Hashtable).Count)
            adl.Close()
        End Using
    End Sub

    <Fact>
    Public Sub AFinishedTaskGivesUpItsSlotAndExitStartsNoMoreTasks()
        Using server As PageServer = NewServer()
            ' Its charset makes the page be read again; the second read finds it gone and is
            ' cancelled, and its task ends without reporting.
            server.Files("latin.html") = Text.Encoding.ASCII.GetBytes("<html><head><meta http-equiv=""Content-Type"" content=""text/html; charset=iso-8859-1""></head><body>x</body></html>")
            ' latin.html is served once, then answers 404.
            server.Once.Add("latin.html")
            NewWorkFolder()
            Dim f As New Form1
            f.LoadSiteTree()
            Dim adl As New AutoDownloader
            adl.mainForm = f
            ' Explore tasks use six parallel lists, including the AutoChase flag. This explore row
            ' precedes the six zip downloads.
            adl.AEXlinks.Add(server.Root & "latin.html") : adl.AEXlabels.Add("L") : adl.AEXfullPaths.Add("")
            adl.AEXsiteIDs.Add("DefaultSite") : adl.AEXSiteTitle.Add("T") : adl.AEXAutoChase.Add(False)
            For i As Integer = 0 To 5
                server.Files("f" & i & ".zip") = server.Files("pack.zip")
                adl.ADLlinks.Add(server.Root & "f" & i & ".zip") : adl.ADLlabels.Add("L") : adl.ADLfullPaths.Add("")
                adl.ADLsiteIDs.Add("DefaultSite") : adl.ADLSiteTitle.Add("T")
            Next
            adl.Show()
            ' With a single slot, f0.zip can complete only after the latin.html task, which ends
            ' without reporting, gives up its slot.
            adl.NumThreads = 1
            Dim answer As Timer = Answering("MessageBoxForm", Sub(box) box.DialogResult = DialogResult.Cancel)
            CallMember(adl, "Button1_Click", Nothing, Nothing)
            Dim freed As Boolean = PumpUntil(Function() Status(Row(adl, server.Root & "f0.zip")) = "Completed", 30000)
            ' After exit, 1.5 seconds of pumping must not start further tasks, so f5.zip stays
            ' Waiting.
            CallMember(adl, "ButtonExit_Click", Nothing, Nothing)
            PumpUntil(Function() False, 1500)
            answer.Stop()
            adl.Timer1.Stop()
            Assert.True(freed)
            Assert.Equal("Waiting", Status(Row(adl, server.Root & "f5.zip")))
            adl.Close()
        End Using
    End Sub

    <Fact>
    Public Sub TheEditionCapsTheTasksStartedInARun()
        Using server As PageServer = NewServer()
            NewWorkFolder()
            Dim f As New Form1
            f.LoadSiteTree()
            ' Sixty-five links, indices 0 to 64.
            Dim links(64) As String
            For i As Integer = 0 To 64
                server.Files("f" & i & ".zip") = server.Files("pack.zip")
                links(i) = server.Root & "f" & i & ".zip"
            Next
            Dim adl As AutoDownloader = Downloader(f, links)
            ' The run stops at 64 completed tasks. The 65th row stays Waiting with -1 in column
            ' 17.
            RunUntil(adl, Function() (From item As ListViewItem In Rows(adl) Where Status(item) = "Completed").Count() = 64)
            Assert.Equal("Waiting -1", Status(Rows(adl)(64)) & " " & Rows(adl)(64).SubItems(17).Text)
            adl.Close()

            ' The Standard edition raises the cap to 256 tasks.
            f.theVersion = Form1.theProduct.Standard
            adl = Downloader(f, server.Root & "pack.zip")
            Assert.Equal(256, GetMember(adl, "maxTasks"))
            adl.Close()
        End Using
    End Sub
End Class
