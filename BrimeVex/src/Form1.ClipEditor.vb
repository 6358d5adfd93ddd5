' Handles the clip editor and browser controls of the main form: saving clipped text, HTML or
' pictures, styling the rich text box, stepping through downloaded pictures, and reacting to
' browser navigation events. Every save goes through GetClipFilePath, which fills the ps path
' solver from the first text line, KeyWord or WebPageTitle and stores the result in fPath, so a
' save must call it before reading fPath. Picture browsing shares PicturePosition, SrcLinkItems,
' the ts flag and thread1: GetPictureFromWeb sets the flag and starts downLoader.GetPicture on
' thread1, and GotPicture or the Next and Prev buttons clear it. Exit, close and dispose all lead
' into Termination, which saves sites and settings and ends the process.
Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form
#Region " Windows Form Designer generated code "

#End Region


    ''' <summary>
    ''' Copies the shown image into a new Bitmap, gets a path ending in .jpg from GetClipFilePath
    ''' and writes JPEG there; a failed save shows the path, and the copy is disposed in both cases.
    ''' </summary>
    Private Sub ButtonSavePicture_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Nothing is saved while ts.ThreadStarted is set. The picture handlers treat that state as thread1
        ' still running.
        If ts.ThreadStarted = True Then Exit Sub

        Dim b As New Bitmap(Clipper.PictureBox1.Image)

        GetClipFilePath(".jpg")
        Try
            b.Save(fPath, Imaging.ImageFormat.Jpeg)
        Catch ex As Exception
            MsgBox("Error saving: " & fPath)
        End Try
        b.Dispose()
    End Sub

    ''' <summary>
    ''' The new font carries only this one style and uses the form's font name scaled by
    ''' FontSizefactor, so applying italic after bold leaves the selection italic but not bold.
    ''' </summary>
    Private Sub ButtonTextBold_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles ClipMenuFormatBold.Click
        Dim fnt As New Font(Clipper.RichTextBox1.Font, FontStyle.Bold)

        Clipper.RichTextBox1.SelectionFont = New Font(Me.Font.Name, Me.Font.Size * FontSizefactor, FontStyle.Bold, Me.Font.Unit)
    End Sub

    Private Sub ButtonTextItalic_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles ClipMenuFormatItalic.Click
        Dim fnt As New Font(Clipper.RichTextBox1.Font, FontStyle.Italic)

        Clipper.RichTextBox1.SelectionFont = New Font(Me.Font.Name, Me.Font.Size * FontSizefactor, FontStyle.Italic, Me.Font.Unit)
    End Sub

    Private Sub ButtonTextULine_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles ClipMenuFormatUnderline.Click
        Dim fnt As New Font(Clipper.RichTextBox1.Font, FontStyle.Underline)

        Clipper.RichTextBox1.SelectionFont = New Font(Me.Font.Name, Me.Font.Size * FontSizefactor, FontStyle.Underline, Me.Font.Unit)
    End Sub

    Private Sub ButtonTextLarger_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles ClipMenuFormatLarger.Click
        ' Each click scales the factor by 8/7, e.g. from 1 to about 1.143, then about 1.306;
        ' ButtonTextSmaller divides by the same amount, so one click of each returns to the start
        ' apart from rounding.
        FontSizefactor = FontSizefactor * (1 + 1 / 7)
        With Clipper.RichTextBox1
            ' All text is selected and given the scaled form font with the form's style, which
            ' replaces any bold, italic or underline set on parts of it earlier.
            .SelectAll()
            .SelectionFont = New Font(Me.Font.Name, Me.Font.Size * FontSizefactor, Me.Font.Style, Me.Font.Unit)
        End With
    End Sub

    Private Sub ButtonTextSmaller_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles ClipMenuFormatSmaller.Click
        FontSizefactor = FontSizefactor / (1 + 1 / 7)
        With Clipper.RichTextBox1
            .SelectAll()
            .SelectionFont = New Font(Me.Font.Name, Me.Font.Size * FontSizefactor, Me.Font.Style, Me.Font.Unit)
            ' The selection is collapsed to the start here, while ButtonTextLarger leaves all text
            ' selected.
            .Select(0, 0)
        End With
    End Sub

    Private Sub ButtonFont_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles ClipMenuFont.Click
        ' The dialog opens on the box's current font, and only an OK result replaces the box's
        ' base Font; SelectionFont runs set earlier are not touched by this.
        With Clipper.FontDialog1
            .Font = Clipper.RichTextBox1.Font
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                Clipper.RichTextBox1.Font = .Font
            End If
        End With
    End Sub

    ''' <summary>
    ''' Title and link label come from the first line of the rich text if it has any non-space
    ''' character, else KeyWord, else WebPageTitle, else a fixed text; e.g. a blank first line with
    ''' KeyWord "news" gives "news". Only the first line is tested, and it is used untrimmed.
    ''' </summary>
    Private Sub GetClipFilePath(ByVal ext As String)
        ' In VB an empty String equals Nothing under <>, so an empty combo box keeps the previous
        ' KeyWord instead of clearing it.
        If ComboBoxKeyWord.Text <> Nothing Then KeyWord = ComboBoxKeyWord.Text
        ' Runs before the title choice, so the branches below read KeyWord as it is after this
        ' call.
        CheckKeyWord("Clip")

        If Clipper.RichTextBox1.Lines.Length > 0 AndAlso _
        Clipper.RichTextBox1.Lines(0).Trim.Length > 0 Then
            ps.ArticleTitle = Clipper.RichTextBox1.Lines(0)
            ps.Link_Label = Clipper.RichTextBox1.Lines(0)
        ElseIf KeyWord IsNot Nothing Then
            ps.ArticleTitle = KeyWord
            ps.Link_Label = KeyWord
        ElseIf WebPageTitle IsNot Nothing Then
            ps.ArticleTitle = WebPageTitle
            ps.Link_Label = WebPageTitle
        Else
            ps.ArticleTitle = "Clipped article"
            ps.Link_Label = "Clipped article"
        End If

        If Not KeyWord Is Nothing Then ps.Key_Word = KeyWord

        ps.Extension = ext
        ' ps is read through its default property with the AutoClip action and TheSite only after
        ' title, label, key word and extension are set; callers use fPath only after this returns.
        fPath = ps(PathSolver.Auto_Action.AutoClip, TheSite)

        Debug.WriteLine("FilePath for clipped article: " & fPath)
        Exit Sub

    End Sub

    ''' <summary>
    ''' With the text box checked, saves the rich text to an .rtf path after an OK confirmation;
    ''' with both boxes checked it also writes an .htm copy of the page with relative image and link
    ''' addresses made absolute. It ends by calling ButtonTextCancel_Click.
    ''' </summary>
    Private Sub ButtonTextDone_Click(ByVal Sender As Object, ByVal e As System.EventArgs)
        If CheckBoxText.Checked Then
            GetClipFilePath(".rtf")
            Dim result As MsgBoxResult = MsgBox("Article saved as: " & fPath, MsgBoxStyle.OKCancel)

            If result = MsgBoxResult.Ok Then
                Try
                    ' SaveFile given only a path writes rich text format.
                    Clipper.RichTextBox1.SaveFile(fPath)
                Catch ex As Exception
                    MsgBox("Error saving: " & fPath)
                End Try
            End If

        End If

        ' HTML is written only when both check boxes are set; the HTML box alone writes nothing.
        If CheckBoxHTML.Checked AndAlso CheckBoxText.Checked Then

            Dim sb As New System.Text.StringBuilder
            ' An XML declaration and XHTML Transitional doctype go first, then the body's outer
            ' HTML from Doc and a closing html tag.
            sb.Append("<?xml version=""1.0"" encoding=""UTF-8""?>")
            sb.Append("<!DOCTYPE html PUBLIC ""-//W3C//DTD XHTML 1.0 Transitional//EN""")
            sb.Append(" ""http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd"">")
            sb.Append("<html xmlns=""http://www.w3.org/1999/xhtml"">")
            sb.Append(Doc.body.outerHTML & " </html>")
            Dim s As String = sb.ToString
            ' The builder is emptied so it can collect the rewritten document in the loop below.
            sb.Remove(0, sb.Length)

            ' Relative addresses resolve against the URL the browser shows; the Uri constructor
            ' needs URLOnBrowser to be an absolute address.
            Dim baseURL As New Uri(URLOnBrowser)
            Dim absoluteURL As Uri
            '----------------------- pick up source links --------------------
            Dim src As String = "<img.+?src\s*=\s*""(?<match>[^""]+)"""
            ' Group 1 is the double-quoted src value of an img tag; the lazy .+? stops at the
            ' first src after each tag start, and since . skips line breaks the tag and its src
            ' must share a line. Single-quoted or unquoted values are not matched.
            Dim r As New System.Text.RegularExpressions.Regex(src, _
                System.Text.RegularExpressions.RegexOptions.IgnoreCase Or _
                System.Text.RegularExpressions.RegexOptions.Compiled)

            Dim m As System.Text.RegularExpressions.Match = r.Match(s)
            Dim capEnd As Integer = 0
            Dim url As String

            Do While m.Success
                url = m.Groups(1).Value
                If wp.isURL(url) = False Then
                    absoluteURL = New Uri(baseURL, url)
                    sb.Append(s.Substring(capEnd, m.Groups(1).Index - capEnd) & absoluteURL.ToString)
                    capEnd = m.Groups(1).Index + m.Groups(1).Length
                End If
                m = m.NextMatch
            Loop
            sb.Append(s.Substring(capEnd, s.Length - capEnd))  'preserve the rest of the html doc.
            s = Nothing
            ' The image-fixed document becomes the input of the href pass.
            s = sb.ToString
            sb.Remove(0, sb.Length)
            '----------------------- pick up hyperlinks --------------------

            capEnd = 0
            ' This pattern has no tag prefix, so it rewrites double-quoted href values on any
            ' element, such as a or link.
            Dim href As String = "href\s*=\s*""(?<match>[^""]+)"""
            Dim r1 As New System.Text.RegularExpressions.Regex(href, _
            System.Text.RegularExpressions.RegexOptions.IgnoreCase Or _
            System.Text.RegularExpressions.RegexOptions.Compiled)

            m = r1.Match(s)

            Do While m.Success
                url = m.Groups(1).Value
                If wp.isURL(url) = False Then
                    absoluteURL = New Uri(baseURL, url)
                    sb.Append(s.Substring(capEnd, m.Groups(1).Index - capEnd) & absoluteURL.ToString)
                    capEnd = m.Groups(1).Index + m.Groups(1).Length
                End If
                m = m.NextMatch
            Loop
            ' After this, sb holds the final document that is written below; s is not updated with
            ' the href changes.
            sb.Append(s.Substring(capEnd, s.Length - capEnd))  'preserve the rest of the html doc.

            '------------------ Done changing relative addressses to absolute ones --------------------

            GetClipFilePath(".htm")

            ' fPath was just recomputed for .htm, so this prompt shows a path separate from the
            ' earlier .rtf one.
            Dim result As MsgBoxResult = MsgBox("Article saved as: " & fPath, MsgBoxStyle.OKCancel)

            If result = MsgBoxResult.Ok Then

                Try
                    ' FileMode.Create replaces an existing file at that path, and StreamWriter
                    ' writes UTF-8 by default, which matches the encoding named in the
                    ' declaration.
                    Dim fs As New FileStream(fPath, FileMode.Create)
                    Dim sw As New StreamWriter(fs)
                    sw.Write(sb)
                    sw.Flush()
                    fs.Close()
                Catch ex As Exception
                    MsgBox("Error saving: " & fPath)
                End Try

            End If

        End If

        ' Reached whatever the check boxes or prompts chose, including when nothing was saved.
        ButtonTextCancel_Click(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Done ends the job the button was shown for: the clip is saved while clipping, and the Link
    ''' Explorer is closed while exploring links.
    ''' </summary>
    Private Sub ButtonDone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDone.Click
        ' OnClipping is tested first, so with both flags set only the clip is saved; with neither
        ' set the click does nothing.
        If OnClipping Then
            ButtonTextDone_Click(sender, e)
        ElseIf OnExplore Then
            ButtonLinkDone_Click(sender, e)
        End If
    End Sub

    Private Sub PasteIntoRTF_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Clipper.RichTextBox1.Paste()
    End Sub

    ''' <summary>
    ''' Fits the picture box to the panel below a 55-pixel strip, keeping the ratio stored in
    ''' PictureWidth and PictureHeight at PicturePosition. E.g. a panel 800 by 655 gives an 800 by
    ''' 600 area; a 400 by 200 picture has 2 not greater than 3, so width rules: 800 by 400, top 55
    ''' + (600 - 400) / 2 = 155.
    ''' </summary>
    Private Sub PictureBox1_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        With Clipper.PictureBox1
            Dim width As Integer = Clipper.PanelPicture.Width
            Dim height As Integer = Clipper.PanelPicture.Height - 55
            Dim Xi As Integer = CInt(PictureWidth.Item(PicturePosition))
            Dim Yi As Integer = CInt(PictureHeight.Item(PicturePosition))

            Dim offsetY As Integer = 55
            Dim offsetX As Integer = 0

            Try
                ' / on Integers yields Double in VB, so the two ratios compare without truncation.
                If width / Xi > height / Yi Then
                    'the width could shrink too much, height will be the limiting factor
                    .Height = height
                    .Width = CInt(Xi * height / Yi)
                    ' Only Left is centred in this branch and only Top in the other; the other
                    ' coordinate keeps its earlier value, which GotPicture sets to 0 and 55.
                    .Left = CInt(offsetX + (Clipper.PanelPicture.Width - .Width) / 2)
                Else
                    'the height could shrink too much, width will be the limiting factor
                    .Width = width
                    .Height = CInt(Yi * width / Xi)
                    .Top = CInt(offsetY + (Clipper.PanelPicture.Height - 55 - .Height) / 2)
                End If
                ' Stretching fills the resized box, and since the box already has the picture's
                ' ratio the image keeps its proportions.
                .SizeMode = PictureBoxSizeMode.StretchImage
            Catch ex As Exception
                MsgBox("Problem while resizing the picture")
            End Try
        End With

    End Sub

    ''' <summary>
    ''' Resets the picture box to fill the panel under the 55-pixel strip, passes downLoader.bmp to
    ''' a PictureUpdater, and shows position, count and size in the label. It then clears ts and
    ''' aborts thread1 if alive, ending the download state GetPictureFromWeb began.
    ''' </summary>
    Private Sub GotPicture()
        Debug.WriteLine("Got picture: ")

        'first clear the picturebox, then refresh the image
        With Clipper.PictureBox1
            Try
                .Top = 55
                .Left = 0
                .Width = Clipper.PanelPicture.Width
                .Height = Clipper.PanelPicture.Height - 55

                Dim pu As New PictureUpdater(Clipper.PictureBox1)
                pu.AddPicture(downLoader.bmp)
            Catch ex As Exception
                MsgBox("Error loading picture")
            End Try

        End With

        Try
            ' PicturePosition + 1 gives a 1-based number, e.g. index 0 with 5 links reads "Picture
            ' 1 of 5"; an index past the size lists throws and its message is shown.
            Clipper.LabelClippedPicture.Text = _
                "Picture " + (PicturePosition + 1).ToString + " of " + _
                        SrcLinkItems.Count.ToString + " ready. W: " _
                    + PictureWidth(PicturePosition).ToString + " H: " _
                    + PictureHeight(PicturePosition).ToString
        Catch ex As Exception
            MsgBox(ex.Message + " - while displying picture number")
        End Try

        ' When the picture arrives while ts.ThreadStarted is still set, the flag is cleared and thread1 is
        ' aborted if it is still alive.
        If ts.ThreadStarted = True Then
            ts.SetThreadStartedOff()
            If thread1.IsAlive = True Then
                Try
                    thread1.Abort()
                    Debug.WriteLine("Killing thread1 from GotPicture()")
                Catch ex As Exception
                    Debug.WriteLine("Error following - Killing thread1 from GotPicture()")
                End Try
            End If
        End If

    End Sub

    Private Sub ButtonFileNext_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        ' TypeOf on Nothing gives False, so an unset list exits here as well as a list of another
        ' type; an empty list exits on the next line.
        If TypeOf SrcLinkItems Is ArrayList = False Then Exit Sub
        If SrcLinkItems.Count < 1 Then Exit Sub

        ' While ts.ThreadStarted is set, this click only stops thread1 and does not move to the next picture.
        If ts.ThreadStarted = True Then
            Try
                ts.SetThreadStartedOff()
                ' Any exception from Abort is ignored, and the position stays unchanged, so the
                ' next click moves on.
                thread1.Abort()
            Catch ex As Exception

            End Try
        Else
            PicturePosition += 1
            ' Both bounds are checked so a position left out of range elsewhere still lands on a
            ' valid index; e.g. with 3 items position 2 becomes 3, which wraps to 0.
            If PicturePosition < 0 Then PicturePosition = SrcLinkItems.Count - 1
            If PicturePosition >= SrcLinkItems.Count Then PicturePosition = 0
            GetPictureFromWeb(SrcLinkItems.Item(PicturePosition).ToString)
        End If

    End Sub

    ''' <summary>
    ''' Mirrors ButtonFileNext, stepping back instead: with 3 items position 0 becomes -1 and wraps
    ''' to 2.
    ''' </summary>
    Private Sub ButtonFilePrev_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        If TypeOf SrcLinkItems Is ArrayList = False Then Exit Sub
        If SrcLinkItems.Count < 1 Then Exit Sub

        If ts.ThreadStarted = True Then
            Try
                ts.SetThreadStartedOff()
                thread1.Abort()
            Catch ex As Exception

            End Try
        Else
            PicturePosition -= 1
            If PicturePosition >= SrcLinkItems.Count Then PicturePosition = 0
            If PicturePosition < 0 Then PicturePosition = SrcLinkItems.Count - 1
            GetPictureFromWeb(SrcLinkItems.Item(PicturePosition).ToString)
        End If

    End Sub

    Private Sub ButtonGoBack_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonGoBack.Click
        ' Any exception, such as having no page to go back to, is ignored so the click does
        ' nothing.
        Try
            WebBrowser1.GoBack()
        Catch ex As Exception

        End Try
        'should be OK to not capture the URL here. Capture it after Nav2 or DocumentComplete

    End Sub

    Private Sub ButtonGoForward_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonGoForward.Click
        Try
            WebBrowser1.GoForward()
        Catch ex As Exception

        End Try
        'should be OK to not capture the URL here. Capture it after Nav2 or DocumentComplete
    End Sub

    Private Sub ButtonGoHome_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonGoHome.Click
        WebBrowser1.Navigate(cp.URL)
    End Sub

    Private Sub ButtonWebCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonWebCancel.Click
        WebBrowser1.Stop()
    End Sub

    Private Sub ListBox2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Puts the selected HyperLinkItems entry on the clipboard in HTML format; the True
        ' argument keeps the data there after the program exits.
        Dim iData As DataObject = New DataObject
        iData.SetData(DataFormats.Html, HyperLinkItems(Clipper.ListBox2.SelectedIndex))
        Clipboard.SetDataObject(iData, True)
    End Sub

    Private Sub ListBox2_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim frm As OnePageBrowser = New OnePageBrowser
        ' The form is created before this test but shown only when there are items and a
        ' selection.
        If HyperLinkItems.Count > 0 AndAlso Clipper.ListBox2.SelectedIndex >= 0 Then
            frm.PageToView = CStr(HyperLinkItems(Clipper.ListBox2.SelectedIndex))
            frm.Show()
        End If
    End Sub

    ''' <summary>
    ''' Updates status, address box, caption and URLOnBrowser; NavigateComplete2 does the same and
    ''' also passes PageRequest.DocComplete, and the comparison with PrevURL is the only guard
    ''' between the two handlers.
    ''' </summary>
    Private Sub WebBrowser1_DocumentComplete1(ByVal sender As Object, ByVal e As AxSHDocVw.DWebBrowserEvents2_DocumentCompleteEvent) Handles WebBrowser1.DocumentComplete
        StatusBar1.Text = "DocumentComplete on " & WebBrowser1.LocationURL
        CurrentURL.Text = WebBrowser1.LocationURL
        Me.Text = "Internet My-way - " & WebBrowser1.Document.Title
        URLOnBrowser = WebBrowser1.LocationURL

        If URLOnBrowser <> PrevURL Then
            PageController(URLOnBrowser, PageRequest.DocComplete)
        End If

    End Sub

    Private Sub WebBrowser1_StatusTextChange1(ByVal sender As Object, ByVal e As AxSHDocVw.DWebBrowserEvents2_StatusTextChangeEvent) Handles WebBrowser1.StatusTextChange
        StatusBar1.Text = WebBrowser1.StatusText
        ' Refresh repaints at once so status text shows while a page is still loading.
        Refresh()
    End Sub

    Private Sub WebBrowser1_DownloadBegin(ByVal sender As Object, ByVal e As System.EventArgs) Handles WebBrowser1.DownloadBegin
        StatusBar1.Text = "Download Started"
        Refresh()
    End Sub

    Private Sub WebBrowser1_DownloadComplete(ByVal sender As Object, ByVal e As System.EventArgs) Handles WebBrowser1.DownloadComplete
        StatusBar1.Text = "Download Completed"
        Refresh()
    End Sub

    Private Sub WebBrowser1_NavigateComplete2(ByVal sender As Object, ByVal e As AxSHDocVw.DWebBrowserEvents2_NavigateComplete2Event) Handles WebBrowser1.NavigateComplete2
        StatusBar1.Text = "Navigation completed2."
        CurrentURL.Text = WebBrowser1.LocationURL
        Me.Text = "Internet My-way - " & WebBrowser1.Document.Title
        URLOnBrowser = WebBrowser1.LocationURL
        If URLOnBrowser <> PrevURL Then
            PageController(URLOnBrowser, PageRequest.DocComplete)
        End If

    End Sub

    Private Sub WebBrowser1_UpdatePageStatus(ByVal sender As Object, ByVal e As AxSHDocVw.DWebBrowserEvents2_UpdatePageStatusEvent) Handles WebBrowser1.UpdatePageStatus
        StatusBar1.Text = "UpdatePageStatus."
        Refresh()
    End Sub

    Private Sub ButtonExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonExit.Click, FileMenuExit.Click
        Termination()

    End Sub

    Private Sub Form1_Closed(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Closed
        Termination()
    End Sub

    Private Sub Form1_Disposed(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Disposed
        Termination()
    End Sub

    ''' <summary>
    ''' Saves the site list and form settings, then End stops the process at once; because Closed
    ''' and Disposed also call this, End on the first call means no later handler runs it again.
    ''' </summary>
    Private Sub Termination()
        FileMenuSaveSites_Click(Nothing, Nothing)

        FormSettings.SaveSettings(Me)

        'Here'd better force termination, since the internet connection are 
        'still active and WebBrowser1.stop() is not fast enough to disconnect it before exit
        End
    End Sub

    ''' <summary>
    ''' Builds a Site for the browser's page: Title and ID from the document title, the ID stripped
    ''' of characters unsuited to paths, URL from URLOnBrowser and encoding from wp after GetPage,
    ''' then given defaults by sp.GetDefault.
    ''' </summary>
    Private Function ValidateNewSite() As Site
        Dim ns As New Site
        Dim sp As New SiteProperty

        sp.mainForm = Me

        wp.URL = WebBrowser1.LocationURL
        wp.GetPage()

        ' A Nothing or empty title gives both Title and ID the fixed text.
        If Doc.title Is Nothing Or Doc.title = "" Then
            ns.Title = "New Site with empty title"
            ns.ID = "New Site with empty title"
        Else
            ns.Title = Doc.title
            ns.ID = Doc.title
        End If

        Dim ExcludeCharArray() As Char = System.IO.Path.InvalidPathChars
        Dim n As Integer = ExcludeCharArray.Length

        ' ReDim Preserve to n + 8 gives n + 9 slots, filled by the nine characters below.
        ReDim Preserve ExcludeCharArray(n + 8)
        ExcludeCharArray(n) = CType("&", Char)
        ExcludeCharArray(n + 1) = CType(":", Char)      'InvalidPathChars does not include a colon
        ExcludeCharArray(n + 2) = CType("*", Char)
        ExcludeCharArray(n + 3) = CType(vbCr, Char)
        ExcludeCharArray(n + 4) = CType(vbLf, Char)
        ExcludeCharArray(n + 5) = CType("/", Char)
        ExcludeCharArray(n + 6) = CType("?", Char)
        ExcludeCharArray(n + 7) = CType("\", Char)
        ExcludeCharArray(n + 8) = CType("!", Char)

        Dim Ch As Char
        ' Each listed character is removed from the ID only, e.g. title "News: Today?" gives ID
        ' "News Today" while Title keeps the original.
        For Each Ch In ExcludeCharArray
            ns.ID = ns.ID.Replace(CStr(Ch), "")
        Next

        ns.URL = URLOnBrowser

        ' GetPage must run first so PresetEncoding reflects the current URL.
        ns.Encoding = wp.PresetEncoding
        sp.GetDefault(ns)

        Return ns

    End Function

    Private Sub ButtonAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAdd.Click, FileMenuAddSite.Click
        ' The page shown becomes a site of the category last opened in the tree, or of TheRoot.
        sh.AddSite(OpenedCat, ValidateNewSite())
    End Sub

    Private Sub ButtonOrganize_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonOrganize.Click, FileMenuOrganize.Click
        ' Editions reported as Unspecified stop here; otherwise cs becomes an owned form of this
        ' one and is shown without blocking.
        If theVersion = theProduct.Unspecified Then
            MsgBox("This feature not available for this version")
            Exit Sub
        End If

        cs.mainForm = Me
        AddOwnedForm(cs)
        cs.Show()
    End Sub

    ''' <summary>
    ''' Appends the browser URL and the text box label as a favorite of TheSite. A missing or empty
    ''' list starts as two one-element arrays; otherwise each grows by one, e.g. length 3 to 4 with
    ''' the new entry at index 3.
    ''' </summary>
    Private Sub ButtonLLB_OK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonLLB_OK.Click
        If TheSite.FavoriteLinks Is Nothing OrElse TheSite.FavoriteLinks.Length < 1 Then
            Dim ArrSrcLink(0) As String
            TheSite.FavoriteLinks = ArrSrcLink
            ' ReDim without Preserve allocates a new array, so the labels do not share the links
            ' array.
            ReDim ArrSrcLink(0)
            TheSite.FavoriteLabels = ArrSrcLink

            TheSite.FavoriteLinks(0) = URLOnBrowser
            TheSite.FavoriteLabels(0) = TextBoxLLB.Text
        Else
            'Need to resize the array here and (possibly) create balank strings
            ReDim Preserve TheSite.FavoriteLinks(TheSite.FavoriteLinks.Length)
            ' Each array grows from its own length, so link and label share an index only while
            ' both lengths already match.
            ReDim Preserve TheSite.FavoriteLabels(TheSite.FavoriteLabels.Length)
            TheSite.FavoriteLinks(TheSite.FavoriteLinks.Length - 1) = URLOnBrowser
            TheSite.FavoriteLabels(TheSite.FavoriteLabels.Length - 1) = TextBoxLLB.Text
        End If
        PanelLLBEntry.Hide()

    End Sub

    Private Sub ButtonLLBCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonLLBCancel.Click
        PanelLLBEntry.Hide()
    End Sub

    ''' <summary>
    ''' Switches the window to the Link Explorer: hides the browser panels, clears and sizes the
    ''' list, offers to stop for setup when TheSite has no TopFolder, sets three columns, and asks
    ''' PageController to fill it.
    ''' </summary>
    Private Sub ButtonExplorer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonExplorer.Click, BtnExplore.Click
        ' A click with no page loaded exits, while a call with a Nothing sender continues, since
        ' it uses TheSite.URL instead.
        If URLOnBrowser Is Nothing AndAlso sender IsNot Nothing Then Exit Sub

        PanelBrowserControl.Hide()
        WebBrowser1.Hide()
        SourceViewer.Hide()
        PanelButtonBar.Hide()

        With LExplorer
            .ListView1.Items.Clear()
            ' The splitter sits at two thirds of the panel, e.g. 600 for a 900-pixel panel.
            .Splitter1.Left = CInt((.PanelLinkExplorer.Width * 2) / 3)
            .PanelLinkExplorer.Show()
            .PanelLinkController.Show()

            If TheSite Is Nothing Then
                TheSite = DefaultSite
            End If

            If TheSite.TopFolder Is Nothing Then
                Dim msg As String = "Do you want to complete 'Auto-Save Configuration' NOW to activate Auto-download or Auto-Explorer'?"

                Dim result As MsgBoxResult = MsgBox(msg, MsgBoxStyle.YesNo)
                If result = MsgBoxResult.Yes Then
                    MsgBox("Click 'Organize' button, and on 'Site Organizer' chekmark this site, then click 'Site Setup'.")
                    ' Answering Yes shows the steps and leaves through ButtonLinkDone_Click before
                    ' any columns are set or a page is requested.
                    ButtonLinkDone_Click(Nothing, Nothing)
                    Exit Sub
                End If
            End If
        End With

        Dim lv As ListView = LExplorer.ListView1

        With lv
            .Columns.Clear()
            ' Columns take 6, 1 and 3 tenths of the width; e.g. 500 pixels gives w = 50 and widths
            ' 300, 50 and 150.
            Dim w As Integer = CInt(lv.Width / 10)
            .Columns.Add("Link Label", w * 6, HorizontalAlignment.Left)
            .Columns.Add("Type", w, HorizontalAlignment.Left)
            .Columns.Add("URL", w * 3, HorizontalAlignment.Left)
        End With

        'Go fill it
        Dim pr As PageRequest = PageRequest.LinkExplorer

        ' A Nothing sender means a call from code, which explores the site's own URL; a click
        ' explores the page shown.
        If sender Is Nothing Then
            PageController(TheSite.URL, pr)
        Else
            PageController(URLOnBrowser, pr)
        End If

        FillCount = 0
    End Sub

    ''' <summary>
    ''' ts is set before thread1 starts, so the Next, Prev and Save handlers see a download in
    ''' progress until it is cleared; as a background thread it does not keep the process alive at
    ''' exit.
    ''' </summary>
    Private Sub GetPictureFromWeb(ByVal url As String)
        downLoader.URL = url
        ts.SetThreadStartedOn()
        thread1 = New Threading.Thread(AddressOf downLoader.GetPicture)
        thread1.IsBackground = True
        thread1.Start()
    End Sub

End Class
