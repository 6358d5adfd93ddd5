' Drives page loading and clipping for the main form. PageController acts as a state machine keyed
' by a PageRequest value, and it is fed by buttons, by browser document-complete events, and by
' the wp page fetcher's WebAction callback through GotPage. The shared flags OnBrowsing,
' OnClipping, OnExplore and OnMacro work with URLToSync (the page wanted), URLReady (the page last
' fetched or loaded) and URLOnBrowser. Together they decide whether a request reuses the browser's
' current Document or starts a fresh fetch. Once the pages match, FillTextClipper fills the
' Clipper panels, and the other handlers edit that text, copy pictures and links via the
' clipboard, and keep the keyword list.
Imports System.IO
Imports System.Security
Imports mshtml
Imports SHDocVw
Imports System.Text
Imports System.Runtime.InteropServices.Marshal
Imports System.Runtime.InteropServices
Imports System.Runtime.Serialization.Formatters.Soap.SoapFormatter
Imports System.Runtime.Serialization.Formatters.Soap
Imports System.Windows.Forms.Clipboard
Imports Microsoft.Win32


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every page-related action is routed through here. The TextClipDone and LinkExpDone cases
    ''' ignore url, so callers may pass Nothing for them.
    ''' </summary>
    Private Sub PageController(ByVal url As String, ByVal req As Integer)
        ' Recorded before any case runs, so it holds the browser location current when the request
        ' arrived; the DocComplete case clears it if the document can't be read.
        PrevURL = WebBrowser1.LocationURL


        Select Case req

            Case PageRequest.NewURL
                ' Text typed into the keyword box is saved before leaving the page; AddKeyWord
                ' itself skips empty or already known words.
                If ComboBoxKeyWord.Text IsNot Nothing Then
                    AddKeyWord()
                End If
                KeywordChanged = False

                ' Passing Nothing for sender and e reuses the button handlers to drop highlighted
                ' ranges and return to the browser view.
                ButtonUndoSelectedRanges_Click(Nothing, Nothing)
                ButtonBackToBrowser_Click(Nothing, Nothing)
                SourceHighlighted = False

                Debug.WriteLine("PageRequest.NewURL" & url)
                ' The flags are tested again after Ask4Quitting, so navigation only starts once
                ' both clipping and link exploring have ended.
                If OnClipping Then
                    Ask4Quitting("clipping")
                End If
                If OnExplore Then
                    Ask4Quitting("exploring links")
                End If
                If OnBrowsing = True Then
                    WebBrowser1.Stop()
                End If
                If Not OnClipping AndAlso Not OnExplore Then
                    URLToSync = url
                    StartBrowse(URLToSync)
                End If
                SiteTreeView.SelectedNode = Nothing


            ' Raised through GotPage when wp has decoded a page it fetched. An encoding declared
            ' in the page wins over the preset one.
            Case PageRequest.WPGcompleteOK
                Debug.WriteLine("PageRequest.WPGcompleteOK")

                ButtonClip.Enabled = True
                ButtonExplorer.Enabled = True

                URLReady = url
                If wp.EncodingOnPage Is Nothing Then
                    TheSite.Encoding = wp.PresetEncoding
                Else
                    TheSite.Encoding = wp.EncodingOnPage
                End If
                TextBoxPageEncoding.Text = TheSite.Encoding

                If wp.PageTitle IsNot Nothing Then
                    Me.Text = "Internet My-way - " & TheSite.Title
                Else
                    Me.Text = "Internet My-way"
                End If

                ' A newer page was requested while this fetch ran, so that one is fetched next.
                If URLReady <> URLToSync Then
                    StartThread(URLToSync)
                End If

                If OnClipping Then
                    FillTextClipper()
                End If

                If OnExplore Then
                    FillLinks()
                End If


            ' A cancelled fetch ends all three modes and brings the browser view back.
            Case PageRequest.WPGcompleteCancel
                Debug.WriteLine("PageRequest.WPGcompleteCancel")

                ButtonClip.Enabled = True
                ButtonExplorer.Enabled = True

                OnClipping = False
                OnExplore = False
                OnBrowsing = False

                PanelBrowserControl.Show()
                WebBrowser1.Show()


            ' Raised when the browser finishes a document. If reading the body's markup throws,
            ' the event is dropped and PrevURL cleared, leaving the flags and buttons as they
            ' were.
            Case PageRequest.DocComplete
                Debug.WriteLine("PageRequest.DocComplete")
                Try
                    Dim hasBody As Boolean
                    Doc = WebBrowser1.Document
                    If Doc.body.outerHTML IsNot Nothing Then
                        hasBody = True
                    End If
                Catch ex As Exception
                    PrevURL = Nothing
                    Exit Sub
                End Try

                LabelSiteID.Text = Doc.Title


                SourceHighlighted = False
                ButtonUndoSelectedRanges_Click(Nothing, Nothing)


                ButtonClip.Enabled = True
                OnBrowsing = False
                ButtonExplorer.Enabled = True
                If url <> URLReady Then
                    URLReady = url
                End If


                ' Queued actions are discarded on every completed document.
                ActionQue.Clear()

                ' Macro and clipping work runs only when the loaded page is the one last
                ' requested, so a late event from an earlier navigation goes no further.
                If URLToSync = URLReady Then
                    If OnMacro = True Then 'MACRO
                        ExecuteMacro()
                    End If

                    If OnClipping = True Then
                        FillTextClipper()
                    End If
                End If


            ' Clipping starts from the browser's live document if it already holds the requested
            ' URL. Otherwise wp fetches the page, and the WPGcompleteOK case calls FillTextClipper
            ' once done.
            Case PageRequest.TextClip
                ButtonDone.Visible = True
                Debug.WriteLine("PageRequest.TextClip")
                OnClipping = True
                OnBrowsing = False

                URLToSync = url
                If URLReady = URLToSync Then

                    Doc = WebBrowser1.Document
                    WebPageTitle = Doc.Title
                    ' wp is reset and refilled from the live document instead of being fetched
                    ' again.
                    wp.Initialize()
                    wp.URL = url
                    wp.PresetEncoding = cp.Encoding
                    wp.PageHTML = Doc.documentElement.outerHTML
                    wp.BodyHTML = Doc.body.outerHTML
                    FillTextClipper()

                Else
                    StartThread(URLToSync)
                End If


            ' Same flow as TextClip, but ending in FillLinks.
            Case PageRequest.LinkExplorer
                ButtonDone.Visible = True
                Debug.WriteLine("PageRequest.LinkExplorer" & url)
                OnExplore = True
                OnBrowsing = False

                URLToSync = url
                If URLReady = URLToSync Then
                    Doc = WebBrowser1.Document
                    WebPageTitle = Doc.Title
                    wp.Initialize()
                    wp.URL = url
                    wp.PresetEncoding = cp.Encoding
                    wp.PageHTML = Doc.documentElement.outerHTML
                    wp.BodyHTML = Doc.body.outerHTML
                    FillLinks()

                Else
                    StartThread(URLToSync)
                End If

            ' ExecuteMacro runs at once when the browser already shows url. Otherwise it runs from
            ' the DocComplete case after navigation, because OnMacro stays set.
            Case PageRequest.ExecuteMacro
                Debug.WriteLine("PageRequest.ExecuteMacro" & url)

                If OnClipping Then
                    Ask4Quitting("clipping")
                End If
                If OnExplore Then
                    Ask4Quitting("exploring links")
                End If
                If Not OnClipping AndAlso Not OnExplore Then
                    OnMacro = True

                    URLToSync = url
                    If url <> URLOnBrowser Then
                        StartBrowse(URLToSync)
                    Else
                        ExecuteMacro()
                    End If
                End If

            Case PageRequest.TextClipDone
                ButtonDone.Visible = False
                Debug.WriteLine("PageRequest.TextClipDone")
                Doc = WebBrowser1.Document

                OnClipping = False

            Case PageRequest.LinkExpDone
                ButtonDone.Visible = False
                Debug.WriteLine("PageRequest.LinkExpDone")
                Doc = WebBrowser1.Document
                OnExplore = False

            ' Plain navigation, with no clipping or exploring state touched.
            Case PageRequest.BrowserRequest
                Debug.WriteLine("PageRequest.BrowserRequest")

                URLToSync = url
                StartBrowse(URLToSync)
        End Select
    End Sub

    ''' <summary>
    ''' The fetch goes through wp.GetPage, and its result comes back through the WebAction event to
    ''' GotPage.
    ''' </summary>
    Private Sub StartThread(ByVal url As String)
        WPGonMain(url)
    End Sub


    Private Sub WPGonMain(ByVal url As String)
        Debug.WriteLine("Private Sub WPGonMain")
        wp.URL = url
        wp.PresetEncoding = cp.Encoding
        ' An encoding the user typed into the page-encoding box overrides the configured one.
        If TextBoxPageEncoding.Text <> cp.Encoding Then
            wp.PresetEncoding = TextBoxPageEncoding.Text
        End If
        ' Removing before adding keeps a single GotPage subscription no matter how many fetches
        ' are started.
        RemoveHandler wp.WebAction, AddressOf GotPage
        AddHandler wp.WebAction, AddressOf GotPage
        wp.GetPage()

    End Sub

    Private Sub StartBrowse(ByVal url As String)

        ' Asking for the page already shown does nothing.
        If URLOnBrowser = url Then
            Exit Sub
        End If

        Me.Text = "Internet My-way"
        If OnBrowsing = True Then
            ' A navigation in progress is stopped only when it was for another URL, so repeating
            ' the same request lets it continue.
            If PrevBRZrequest <> url Then
                WebBrowser1.Stop()
            End If
        End If

        OnBrowsing = True

        ' Cleared until the new page arrives, so ButtonClip_Click refuses to clip in the meantime.
        URLOnBrowser = Nothing

        Try
            WebBrowser1.Navigate2(url)
            PrevBRZrequest = url
            ' Clip and explore stay disabled until DocComplete or a wp result enables them again.
            ButtonClip.Enabled = False
            ButtonExplorer.Enabled = False
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Navigation error")
        End Try



    End Sub

    ''' <summary>
    ''' Maps wp's two final statuses to the matching request and passes the fetched URL on to
    ''' PageController.
    ''' </summary>
    Private Sub GotPage(ByVal status As Integer)
        Dim req As PageRequest

        If status = WebPage.wpStatus.SiteDecoded Then req = PageRequest.WPGcompleteOK
        If status = WebPage.wpStatus.RequestCancelled Then req = PageRequest.WPGcompleteCancel

        PageController(wp.URL, req)
    End Sub

    Private Sub ButtonFileTypeCancelled_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonFileTypeCancelled.Click
        ClippingFileTypes.Hide()
        PanelPicSelection.Hide()

    End Sub

    Private Sub ButtonFileTypeSelectionDone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonFileTypeSelectionDone.Click
        If Not CheckBoxHTML.Checked AndAlso Not CheckBoxText.Checked AndAlso Not CheckBoxPictures.Checked _
            AndAlso Not CheckBoxLinks.Checked Then
            MsgBox("No clipping objects selected.")
            Exit Sub
        End If
        Dim result As MsgBoxResult

        ' HTML alone is written straight to a file: the body markup wrapped in html tags, at the
        ' path GetClipFilePath leaves in fPath. Choosing Cancel in the message box skips the
        ' write.
        If CheckBoxHTML.Checked = True AndAlso CheckBoxText.Checked = False Then
            Dim body As String
            body = "<html> " & Doc.body.outerHTML & " </html>"
            GetClipFilePath(".htm")
            result = MsgBox("Article saved as: " & fPath, MsgBoxStyle.OKCancel)
            If result = MsgBoxResult.OK Then
                Try
                    Dim fs As FileStream = New FileStream(fPath, FileMode.Create)
                    Dim sw As StreamWriter = New StreamWriter(fs)
                    sw.Write(body)
                    sw.Flush()
                    fs.Close()
                Catch ex As Exception
                    MsgBox("Error saving: " & fPath)
                End Try
            End If
        End If

        ClippingFileTypes.Hide()
        PanelPicSelection.Hide()

        ' Without Text checked the dialog just closes. With it, the browser is hidden, the Clipper
        ' panel is reset to empty text, no links and a loading picture, and a TextClip request is
        ' made for the page on the browser.
        If CheckBoxText.Checked = False Then
            Exit Sub
        End If

        PanelBrowserControl.Hide()
        WebBrowser1.Hide()
        SourceViewer.Hide()


        Clipper.PanelTextClipper.Show()
        PanelButtonBar.Hide()
        Clipper.PanelClipperControl.Show()
        ClippingFileTypes.Hide()

        Clipper.LabelClippedPicture.Text = ""
        Clipper.RichTextBox1.Text = ""

        Clipper.ListBox2.Items.Clear()
        Clipper.PictureBox1.Image = Bitmap.FromFile(HomePath & "Loading.gif")     'back to default
        Clipper.PictureBox1.SizeMode = PictureBoxSizeMode.CenterImage
        ' Repaints so the reset panel shows before the TextClip request runs.
        Me.Refresh()

        PageController(URLOnBrowser, PageRequest.TextClip)

    End Sub

    Private Sub ButtonPicselectionDone_Click1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPicselectionDone.Click
        Dim i As Integer
        wp.DL_FileTypes.Clear()

        ' Known extensions are added in several letter cases, so the list holds each spelling a
        ' page may use.
        If CheckBox1.Checked = True Then
            wp.DL_FileTypes.Add(".JPG")
            wp.DL_FileTypes.Add(".JPEG")
            wp.DL_FileTypes.Add(".jpg")
            wp.DL_FileTypes.Add(".jpeg")
            wp.DL_FileTypes.Add(".Jpg")
            wp.DL_FileTypes.Add(".Jpeg")
        End If
        If CheckBox2.Checked = True Then
            wp.DL_FileTypes.Add(".GIF")
            wp.DL_FileTypes.Add(".gif")
            wp.DL_FileTypes.Add(".Gif")
        End If
        If CheckBox3.Checked = True Then
            wp.DL_FileTypes.Add(".BMP")
            wp.DL_FileTypes.Add(".bmp")
        End If


        Dim linesqty As Integer = OtherFileTypes.Lines.Length

        For i = 0 To linesqty - 1
            ' Lines of one character or less after trimming are ignored, and a missing leading dot
            ' is added. Each custom type is stored twice, upper- then lower-case, so "png" gives
            ' ".PNG" then ".png".
            If OtherFileTypes.Lines(i).Trim.Length > 1 Then
                Dim fileType As String = OtherFileTypes.Lines(i).Trim
                If fileType.StartsWith(".") = False Then
                    fileType = "." & fileType
                End If
                wp.DL_FileTypes.Add(fileType.ToUpper)
                wp.DL_FileTypes.Add(fileType.ToLower)
            End If
        Next


        If wp.DL_FileTypes.Count = 0 Then
            MsgBox("Downloading file type has not been selected.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If Not IsNumeric(TextBoxPicMinH.Text) OrElse Not IsNumeric(TextBoxPicMinW.Text) Then
            MsgBox("Minimum picture size must be a number.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        TheSite.DownloadFifleType = Nothing
        ' The list is stored in TheSite as a String array. The CInt calls come after the IsNumeric
        ' check, and a value such as 12.6 is rounded to 13.
        TheSite.DownloadFifleType = wp.DL_FileTypes.ToArray(GetType(String))
        TheSite.MinimumPictureHeight = CInt(TextBoxPicMinH.Text)
        TheSite.MinimumPictureWidth = CInt(TextBoxPicMinW.Text)
        PanelPicSelection.Hide()
    End Sub

    Private Sub ButtonPicSelectionCancelled_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPicSelectionCancelled.Click
        CheckBoxPictures.Checked = False
        PanelPicSelection.Hide()
    End Sub

    Private Sub CheckBoxPictures_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxPictures.CheckedChanged
        Dim i As Integer
        ' With no saved types the empty selection panel opens; otherwise the panel is rebuilt from
        ' TheSite.DownloadFifleType.
        If CheckBoxPictures.Checked = True Then
            If TheSite.DownloadFifleType Is Nothing OrElse TheSite.DownloadFifleType.Length < 1 Then
                PanelPicSelection.Visible = True
                PanelPicSelection.Show()
            Else
                OtherFileTypes.Clear()
                ' Example with only JPG and a custom "png" saved: indexes 0 to 5 hold the JPG/JPEG
                ' spellings, and the JPEG ones sit at odd indexes 1, 3 and 5, so they are skipped.
                ' ".PNG" at 6 is listed, and ".png" at 7 is skipped.
                For i = 0 To TheSite.DownloadFifleType.Length - 1
                    If TheSite.DownloadFifleType(i).ToUpper = ".JPG" Then
                        CheckBox1.Checked = True
                    ElseIf TheSite.DownloadFifleType(i).ToUpper = ".GIF" Then
                        CheckBox2.Checked = True
                    ElseIf TheSite.DownloadFifleType(i).ToUpper = ".BMP" Then
                        CheckBox3.Checked = True
                    ElseIf i Mod 2 = 0 Then
                        OtherFileTypes.AppendText(TheSite.DownloadFifleType(i).ToUpper & vbCrLf)
                    End If
                Next
            End If
            ' The saved minimum sizes are shown whether or not any types were saved.
            TextBoxPicMinW.Text = CStr(TheSite.MinimumPictureWidth)
            TextBoxPicMinH.Text = CStr(TheSite.MinimumPictureHeight)
            PanelPicSelection.Show()
        End If

    End Sub

    Private Sub ButtonClip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClip.Click, BtnClip.Click

        If URLOnBrowser Is Nothing Then
            Exit Sub
        End If

        ClippingFileTypes.Visible = True
        ClippingFileTypes.Show()

        ' When pictures are wanted and types are already saved, wp.DL_FileTypes is reloaded from
        ' TheSite; with none saved, the picture panel asks for them first.
        If CheckBoxPictures.Checked = True Then
            If TheSite.DownloadFifleType Is Nothing OrElse TheSite.DownloadFifleType.Length < 1 Then
                PanelPicSelection.Visible = True
                PanelPicSelection.Show()
            Else
                wp.DL_FileTypes.Clear()

                Dim I As Integer
                For I = 0 To TheSite.DownloadFifleType.Length - 1

                    wp.DL_FileTypes.Add(TheSite.DownloadFifleType(I))
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reads Doc, so Doc must already hold the clipped page's document. The current selection is
    ''' turned into a text range to get what the user highlighted.
    ''' </summary>
    Private Sub FillTextClipper()
        Dim tr As IHTMLTxtRange
        Dim str As String
        tr = CType(Doc.selection.createRange, mshtml.IHTMLTxtRange)

        str = tr.text

        With Clipper

            If CheckBoxText.Checked = True Then

                ' In VB, comparing a String with Nothing treats Nothing as empty, so both a
                ' missing and an empty selection load the whole body text.
                If str <> Nothing Then
                    .RichTextBox1.Text = str
                Else
                    .RichTextBox1.Text = Doc.body.innerText
                End If '>>>>>>>>>>>>>>>>>> Nothing Selected screen text loaded

                .RichTextBox1.Text = (.RichTextBox1.Text.Trim)
                .RichTextBox1.AllowDrop = True
                FontSizefactor = 1
                .RichTextBox1.Show()
            End If

            If CheckBoxPictures.Checked = True Then
                ' FindSRCimages fills SrcLinkItems. PicturePosition starts at 0 for the
                ' next/previous buttons, and the first qualifying picture is loaded.
                FindSRCimages(True)
                PicturePosition = 0
                If SrcLinkItems.Count > 0 Then
                    .ButtonPicNext.Enabled = True
                    .ButtonPicPrev.Enabled = True
                    .PictureBox1.Enabled = True
                    GetPictureFromWeb(SrcLinkItems(PicturePosition).ToString)
                Else
                    Clipper.PictureBox1.Image = Nothing
                    .ButtonPicNext.Enabled = False
                    .ButtonPicPrev.Enabled = False
                    .PictureBox1.Enabled = False
                End If
            Else
                Clipper.PictureBox1.Image = Nothing
                .ButtonPicNext.Enabled = False
                .ButtonPicPrev.Enabled = False
                .PictureBox1.Enabled = False
            End If

            If CheckBoxLinks.Checked = True Then
                ' Works on copies of wp's parallel link lists, so compacting them leaves wp
                ' unchanged.
                HyperLinkItems = New ArrayList(wp.LinkHREFs)
                HyperLinkText = New ArrayList(wp.LinkText)
                .ListBox2.Items.Clear()

                Dim j As Integer = 0
                Dim i As Integer
                For i = 0 To HyperLinkItems.Count - 1
                    ' Only links with non-empty text are listed, and both lists keep only those, so
                    ' a list index is also the link's index.
                    If HyperLinkText(i).ToString <> "" Then
                        HyperLinkItems(j) = HyperLinkItems(i)
                        HyperLinkText(j) = HyperLinkText(i)
                        .ListBox2.Items.Add(HyperLinkText(j))
                        j += 1
                    End If
                Next
                ' Trailing slots left after compaction are removed. With 5 links whose texts at
                ' indexes 1 and 3 are empty, j ends at 3 and the last 2 entries of each list go.
                HyperLinkItems.RemoveRange(j, HyperLinkItems.Count - j)
                HyperLinkText.RemoveRange(j, HyperLinkText.Count - j)
            End If

        End With
    End Sub

    ''' <summary>
    ''' Collects IMG sources strictly larger than the site's minimum width and height, skipping .GIF
    ''' files. Each source's width and height go to the same position in PictureWidth and
    ''' PictureHeight.
    ''' </summary>
    Private Sub FindSRCimages(ByVal noGIF As Boolean)
        MinimumPictureHeight = TheSite.MinimumPictureHeight
        MinimumPictureWidth = TheSite.MinimumPictureWidth
        SrcLinkItems = New ArrayList()
        Dim ele As HTMLImgClass
        Dim img As IHTMLElementCollection
        PictureWidth = New ArrayList()
        PictureHeight = New ArrayList()

        img = Doc.getElementsByTagName("IMG")
        For Each ele In img
            ' The comparison is strict, so with minimums of 100 a 100×300 image is left out.
            If ele.width > MinimumPictureWidth And ele.height > MinimumPictureHeight Then
                If Path.GetExtension(ele.src).ToUpper = ".GIF" Then

                Else
                    SrcLinkItems.Add(ele.src)
                    PictureWidth.Add(ele.width)
                    PictureHeight.Add(ele.height)
                End If
            End If
        Next
    End Sub


    Private Sub ButtonTextFlip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        With Clipper
            ' The button caption doubles as the state: "Show Web Page" means the editor is
            ' currently visible.
            If .ButtonTextFlip.Text = "Show Web Page" Then
                .ButtonTextFlip.Text = "Show Clip Editor"
                .PanelTextEditor.Hide()
                .PanelPictureLinks.Hide()

                WebBrowser1.Show()
            Else
                .ButtonTextFlip.Text = "Show Web Page"
                .PanelTextEditor.Show()
                .PanelPictureLinks.Show()

                WebBrowser1.Hide()
            End If
        End With
    End Sub

    Private Sub ButtonTextCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Clipper.PanelTextClipper.Hide()

        Clipper.PanelClipperControl.Hide()

        PanelBrowserControl.Show()
        WebBrowser1.Show()

        ' The link lists are dropped before TextClipDone ends clipping mode.
        HyperLinkItems = Nothing
        HyperLinkText = Nothing
        PageController(Nothing, PageRequest.TextClipDone)
    End Sub

    Private Sub ButtonFormatBar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        With Clipper.PanelTextFormat
            If .Visible = False Then
                .Visible = True
                .Show()
            Else
                .Visible = False
                .Hide()
            End If
        End With
    End Sub

    Private Sub ButtonDeleteToTop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClipMenuDeletetoTOP.Click
        Dim pos As Integer
        Dim txt As String
        With Clipper
            ' locX and locY are the last mouse-down point stored by RichTextBox1_MouseDown. Text
            ' before that character is removed, so clicking at index 6 of "Hello world" leaves
            ' "world".
            pos = .RichTextBox1.GetCharIndexFromPosition(New System.Drawing.Point(locX, locY))
            txt = .RichTextBox1.Text.Remove(0, pos)
            ' The text before the cut is kept for a one-level undo.
            unDoText = .RichTextBox1.Text
            .RichTextBox1.Text = txt
        End With
    End Sub

    Private Sub ButtonDeleteToEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClipMenuDeletetoEnd.Click
        Dim pos As Integer
        Dim txt As String
        With Clipper
            pos = .RichTextBox1.GetCharIndexFromPosition(New System.Drawing.Point(locX, locY))
            ' Keeps only the text before the clicked character, so clicking at index 6 of "Hello
            ' world" leaves "Hello ".
            txt = .RichTextBox1.Text.Remove(pos, .RichTextBox1.TextLength - pos)
            unDoText = .RichTextBox1.Text
            .RichTextBox1.Text = txt
        End With
    End Sub

    Private Sub ButtonUndoDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Restores only the text saved by the last delete-to-top or delete-to-end.
        Clipper.RichTextBox1.Text = unDoText
    End Sub

    Private Sub RichTextBox1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        locX = e.X
        locY = e.Y
        Clipper.RichTextBox1.Focus()
    End Sub

    Private Sub SourceViewer_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles SourceViewer.MouseDown
        posX = e.X
        posY = e.Y
    End Sub

    Private Sub PictureBox1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' Any held button starts a copy drag of the shown picture. The bitmap is also put on the
        ' clipboard so the drop handler can paste it.
        If e.Button = MouseButtons.None Then Exit Sub

        Dim bmp As Bitmap = CType(Clipper.PictureBox1.Image, Bitmap)
        SetDataObject(bmp)
        Dim eff As DragDropEffects
        eff = DragDropEffects.Copy
        eff = Clipper.RichTextBox1.DoDragDrop(bmp, eff)
    End Sub

    Private Sub RichTextBox1_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)
        If e.Data.GetDataPresent(DataFormats.Text, True) Then
            e.Effect = (e.AllowedEffect And DragDropEffects.Copy)
        ElseIf e.Data.GetDataPresent(DataFormats.Bitmap, True) Then
            e.Effect = (e.AllowedEffect And DragDropEffects.Copy)
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub RichTextBox1_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)
        ' A dropped bitmap is inserted by pasting from the clipboard, which PictureBox1_MouseMove
        ' filled before the drag began.
        If e.Data.GetDataPresent(DataFormats.Bitmap, True) Then
            Clipper.RichTextBox1.Paste()
        End If
    End Sub

    Private Sub ButtonCopyPicture_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim d As New DataObject()
        d.SetData(DataFormats.Bitmap, Clipper.PictureBox1.Image)
        ' True keeps the clipboard data available after the application exits.
        SetDataObject(d, True)
    End Sub

    Private Sub ButtonPastePicture_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Clipper.RichTextBox1.Paste()
    End Sub

    Private Sub ButtonCopyLinks_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim d As New DataObject()
        If Clipper.ListBox2.SelectedIndex < 0 Then Exit Sub
        ' The list index maps straight to HyperLinkItems because FillTextClipper compacted both
        ' lists together. Building a Uri requires an absolute address.
        Dim uri As Uri = New Uri(HyperLinkItems(Clipper.ListBox2.SelectedIndex).ToString)
        d.SetData(DataFormats.Text, True, uri.ToString)
        SetDataObject(d, True)
    End Sub

    Private Sub ButtonPasteLinks_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Clipper.RichTextBox1.Paste()
    End Sub

    ''' <summary>
    ''' A new keyword typed in the box is kept in KeyWordHash, in the box's list and in the default
    ''' site's FavoriteLabels, with a FavoriteLinks slot so the two arrays keep one length.
    ''' </summary>
    Private Sub AddKeyWord()
        Dim kw As String = ComboBoxKeyWord.Text
        If kw Is Nothing OrElse kw = "" OrElse KeyWordHash.ContainsKey(kw) Then Exit Sub
        KeyWordHash.Add(kw, "KeyWord")
        ComboBoxKeyWord.Items.Add(kw)
        If DefaultSite Is Nothing Then Exit Sub
        Dim n As Integer = 0
        If Not DefaultSite.FavoriteLabels Is Nothing Then n = DefaultSite.FavoriteLabels.Length
        ' Dim labels(n) gives n+1 slots, so the keyword goes in the last one, and links gets the
        ' same length. With 2 saved labels, both arrays have 3 slots, kw sits at index 2 and
        ' links(2) stays Nothing.
        Dim labels(n) As String
        Dim links(n) As String
        If n > 0 Then DefaultSite.FavoriteLabels.CopyTo(labels, 0)
        If Not DefaultSite.FavoriteLinks Is Nothing Then Array.Copy(DefaultSite.FavoriteLinks, links, Math.Min(n, DefaultSite.FavoriteLinks.Length))
        labels(n) = kw
        DefaultSite.FavoriteLabels = labels
        DefaultSite.FavoriteLinks = links
    End Sub

    Private Sub ButtonKeyWord_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonKeyWord.Click, BtnSetKeyWord.Click
        If Not Doc Is Nothing Then
            ' Selected page text, if there is any, replaces the box text before it becomes the
            ' keyword.
            Dim selected As String = Doc.selection.createRange().text
            If selected <> "" Then ComboBoxKeyWord.Text = selected
        End If
        KeyWord = ComboBoxKeyWord.Text
        AddKeyWord()
        KeywordChanged = True
    End Sub

    Private Sub ButtonClearKeyWord_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClearKeyWord.Click, BtnClearKeyWord.Click
        ' Clears only the current keyword; saved keywords stay in the list and in KeyWordHash.
        ComboBoxKeyWord.Text = Nothing
        KeyWord = Nothing
    End Sub

    Private Sub ComboBoxKeyWord_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxKeyWord.SelectedIndexChanged
        ' Picking an existing keyword marks it changed without adding it again.
        KeyWord = ComboBoxKeyWord.Text
        KeywordChanged = True
    End Sub

End Class
