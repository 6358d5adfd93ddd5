Imports System.Net
Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions
'Declare a class that will contain the data to be retrieved from the web.
Public Class WebPage
    Public Sub New(ByVal ws As wpStatus)
        _DL_FileTypes = New ArrayList
    End Sub

#Region " Properties "

    'Declare variables used for URL-based file.
    Private _URL As String              'Site Address = Name of the web page (file) for temporarly sites.
                                        'This address is saved upon exit.
    Public BaseUri As Uri = Nothing     'Base part of the URL from file/web/ftp address.  Add relative address to Baseuri
    Public BaseURL As String = Nothing 'Base URL.
    Public BaseRefURL As String         'Base URL extracted from base tag in <head> section.
    Public BaseRefUri As Uri            'Base URL extracted from base tag in <head> section.

    Private _pageHTML As String         'HTML text of the page.
    Private _uncommentedHTML As String   'HTML text with comments removed text.
    Private _bodyHTML As String         'HTML text of the body section.
    Private _bodyText As String         'Body text without html tags
    Private _webStatus As wpStatus      'Status of the web page
    Private _linkHREFs As New ArrayList 'List of link URLs in the body section: HREF=
    Private _linkText As New ArrayList  'List of hyperlink text.
    Private _HyperLinks As New ArrayList    'List of Hyperlinks
    Private _SRC_Links As New ArrayList 'List of SRC links
    Private _DL_FileTypes As New ArrayList  '  for storing a list of down-loadable file types for a client.

    'Encoding and page information.
    Private _PageEncoding As String         'Code page encoding contained in an HTML document.
    Private encode_page As Encoding         'Encoding object from code page contained in an HTML document.
    Private _PresetEncoding As String         'Code page encoding contained in an HTML document.
    Private encode_preset As Encoding       'Preset Encoding object
    Private _PageTitle As String            'Title of the web page read.
    Private HasLinkExtracted As Boolean = False 'Flag to indicate links were extracted
    Private _linkSearchStart As String      'Start and end tags when searching for links.
    Private _linkSearchEnd As String
    Public SiteFound As Boolean = False
    Public RequestCancelled As Boolean = False
    Public PageRead As Boolean = False      'Page reading status
    Public PageDecoded As Boolean = False   'Page decoding status
    Public BodyExtracted As Boolean = False  'Body extraction status.
    Public TextExtracted As Boolean = False
    Public HrefExtracted As Boolean = False
    Public SrcExtracted As Boolean = False
    Public Event WebAction(ByVal webStatus As Integer)  'Events to notify the requester progress of the action
    Public SiteIsURL As Boolean 'Indicates whether a URL represents a web page or a temporary file.

#End Region

#Region "Methods"

    ''' <summary>
    ''' Clears only the text stages; URL, encodings and link lists are kept.
    ''' </summary>
    Public Sub Initialize()
        'Clear all text data except URL
        _pageHTML = Nothing : _uncommentedHTML = Nothing : _bodyHTML = Nothing : _bodyText = Nothing
    End Sub

    'Method which sets _pageHTML field using either a file or a URL.
    Public Sub GetPage()

        'Initialize...
        _pageHTML = Nothing : _uncommentedHTML = Nothing : _bodyHTML = Nothing : _bodyText = Nothing
        BaseRefURL = Nothing : BaseRefUri = Nothing
        RequestCancelled = False
        ' In VB an empty string also equals Nothing, so an empty preset falls back to UTF-8 just
        ' as "Default" does.
        If _PresetEncoding = Nothing Or _PresetEncoding = "Default" Then
            _PresetEncoding = "UTF-8" : encode_preset = Encoding.GetEncoding("UTF-8")
        Else
            Try
                encode_preset = Encoding.GetEncoding(_PresetEncoding)
            Catch ex As System.Exception
                encode_preset = Encoding.GetEncoding("UTF-8")
            End Try
        End If

        'Read the page from the web site or from a file.
        If SiteIsURL Then
            _pageHTML = GetPageFromWeb(_URL, encode_preset)
        Else    'Read the page from a file.
            _pageHTML = GetPageFromFile(_URL, encode_preset)
        End If

        'Check the status of the web/file
        If RequestCancelled Then
            _webStatus = wpStatus.RequestCancelled
            RaiseEvent WebAction(_webStatus)
            Exit Sub
        Else
            _webStatus = wpStatus.SiteResponded
            ' The charset declaration is plain ASCII, so it can be read from the first decode even
            ' when the rest of the page was decoded with the wrong preset.
            encode_page = GetPageEncoding(_pageHTML)
            If encode_page Is Nothing Then
                _PageEncoding = Nothing
            Else
                _PageEncoding = encode_page.BodyName
            End If
            ' OrElse keeps encode_page.Equals from running when no charset was found. A declared
            ' encoding equal to the preset skips the second read.
            If _PageEncoding = Nothing OrElse encode_page.Equals(encode_preset) Then
                FindBaseHref(_pageHTML)
                PageDecoded = True
                _PageTitle = GetTitle()
                _webStatus = wpStatus.SiteDecoded
                RaiseEvent WebAction(_webStatus)
                Exit Sub
            Else    'Reload the page with a correct Encoding
                'Read page using a correct encoding from Web site.
                If SiteIsURL Then   'Read the page from the web site.
                    ' The page is fetched or read again because the first text was already decoded
                    ' with the preset and the bytes were not kept.
                    _pageHTML = GetPageFromWeb(_URL, encode_page)
                Else    'Read the page from a file.
                    _pageHTML = GetPageFromFile(_URL, encode_page)
                End If
                'Check the status of the web/file
                If RequestCancelled Then
                    _webStatus = wpStatus.RequestCancelled
                    RaiseEvent WebAction(_webStatus)
                    Exit Sub
                Else        'Found a web site.
                    ' After either read, a <base href> in the page replaces BaseURL and BaseUri,
                    ' which later link resolution and the Referer use.
                    FindBaseHref(_pageHTML)
                    PageDecoded = True
                    _PageTitle = GetTitle()
                    _webStatus = wpStatus.SiteDecoded
                    RaiseEvent WebAction(_webStatus)
                End If
            End If
        End If

    End Sub

    'Method to retrieve a saved web page from my disk drive.
    Public Sub GetPageFromStream(ByVal bs As Stream)
        'Establish an encoding set to UTF-8
        Dim encodeSaved As Encoding
        If _PresetEncoding = "Default" Then
            encodeSaved = Encoding.GetEncoding("utf-8")
        Else
            encodeSaved = encode_preset
        End If

        Try
            ' The stream is decoded with encode_preset, so PresetEncoding or an earlier GetPage
            ' must have set it; no charset detection is done on this path, and errors go to a
            ' message box instead of the caller.
            Dim SR As New StreamReader(bs, encode_preset)
            _pageHTML = SR.ReadToEnd()
            PageDecoded = True
            _PageTitle = GetTitle()
            _webStatus = wpStatus.SiteDecoded
            RaiseEvent WebAction(_webStatus)
        Catch ex As System.Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error reading from Web Stream")
        End Try
    End Sub

    'Read page from the web site specified in the URL
    Private Function GetPageFromWeb(ByVal url As String, ByVal encode As Encoding) As String
        Dim pageHTML As String = Nothing, SiteResponded As Boolean
        Dim request As HttpWebRequest = CType(Net.WebRequest.Create(_URL), HttpWebRequest)
        Dim response As HttpWebResponse
        Dim sr As StreamReader      'Stream reader for receiving page from the site
        Dim PageRead As Boolean = False
        Dim i, j As Integer         'Counter and retry times allowed for connection

        SiteResponded = False   'Initialize the response status of globle variable for each page request
        i = 0 : j = 0

        ' Passes run while i <= 3: the third and fourth failed passes each ask the user, Cancel
        ' sets RequestCancelled, and after the fourth the loop ends whatever the answer, a page
        ' not read counting as cancelled.
        While PageRead = False And i <= 3
            'Retry for several time until one connects to the web site
            While SiteResponded = False And j <= 3
                Try
                    request.KeepAlive = False
                    ' The folder part of the page address, or the base href once found, is sent as
                    ' Referer.
                    request.Referer = BaseURL               'Set Referer
                    Debug.WriteLine("BaseURL as referer: " & BaseURL)
                    request.Method = "GET"
                    response = CType(request.GetResponse, HttpWebResponse)
                    _webStatus = wpStatus.SiteResponded
                    SiteResponded = True
                Catch ex As System.Exception
                    Debug.WriteLine(ex.Message + "while getting (file) Resp from " + _URL)
                    ' An error status carries a response that holds the connection until closed.
                    If TypeOf ex Is WebException AndAlso CType(ex, WebException).Response IsNot Nothing Then CType(ex, WebException).Response.Close()
                    j = j + 1
                    'Failed to receive a response from the page.  Try again.
                    ' A request that failed cannot be sent again, so each retry sends a new one.
                    request = CType(Net.WebRequest.Create(_URL), HttpWebRequest)
                    request.Timeout = request.Timeout * 1
                End Try
            End While

            ' Establish the PageRead flag.
            If SiteResponded Then      'For both normal data and binary data.
                Try
                    ' Only encode decodes the body, apart from a byte order mark, which
                    ' StreamReader honours; the charset in the HTTP headers is not read.
                    sr = New StreamReader(response.GetResponseStream(), encode)
                    pageHTML = sr.ReadToEnd
                    PageRead = True
                    SiteFound = True
                    sr.Close()
                    response.Close()
                    Exit While
                Catch ex As System.Exception
                    Debug.WriteLine(ex.Message + "while reading from " + _URL)
                End Try
            End If

            i = i + 1
            If i >= 3 Then  'Site not responsive.  Exit the while loop.
                Dim msgResponse As MsgBoxResult = MsgBox(url & " is not responding", MsgBoxStyle.RetryCancel)
                If msgResponse = MsgBoxResult.Cancel Then  'Exit from Public Sub
                    RequestCancelled = True
                    Exit While
                Else
                    If SiteResponded Then   'Reinitialize the retry counters.
                        j = 0
                    Else
                        j = 0 : j = 0
                    End If
                End If
            End If
        End While

        'After retry fails, terminate connection establishment.
        If SiteResponded And Not PageRead Then  'Terminate and exit
            MsgBox("Error reading from " + url)
            RequestCancelled = True     'Indicate a request has been canceled.
        ElseIf Not PageRead Then    'No response even after the last Retry.
            RequestCancelled = True
        End If

        'Close the open Web response and return the page.
        If response IsNot Nothing Then response.Close()
        Return pageHTML

    End Function 'GetPageFromWeb

    'Read page from the file specified in the URL
    Private Function GetPageFromFile(ByVal path As String, ByVal encode As Encoding) As String
        Dim pageHTML As String = Nothing
        Dim fr As StreamReader 'File reader to read from path
        ' The loop repeats only on IOException when the user picks Retry; any other exception
        ' cancels at once. A read that never succeeds returns Nothing.
        SiteFound = False   'A page found by an earlier read does not end this loop.
        Do
            Try
                fr = New StreamReader(path, encode) 'path is a string containing a file name
                pageHTML = fr.ReadToEnd()
                fr.Close()
                SiteFound = True
            Catch ex As IOException 'File not found. 
                Dim msgResponse As MsgBoxResult = MsgBox(path & " is not found", MsgBoxStyle.RetryCancel, ex.Message)
                If msgResponse = MsgBoxResult.Cancel Then
                    RequestCancelled = True   'Quit requesting from web.
                End If
            Catch ex As System.Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical)
                RequestCancelled = True   'Retrying cannot help; stop requesting.
            End Try
        Loop Until RequestCancelled Or SiteFound
        Return pageHTML
    End Function 'GetPageFromFile

    'Method intended to extract the encoding form html documents.
    Public Function GetPageEncoding(ByVal html As String) As Encoding
        If html = Nothing Then Return Nothing

        Dim encoder As Encoding
        ' The value runs from "=", or from a quote right after it, to the next quote, so
        ' content="text/html; charset=Shift_JIS" and charset="Shift_JIS" both yield Shift_JIS;
        ' only the first match is used.
        Dim pattern As String = "CHARSET\s*=\s*[""']?([^""']+)[""']"
        Dim MyRegEx As New Regex(pattern, RegexOptions.IgnoreCase Or RegexOptions.Compiled)
        Dim Matchdoc As Match = MyRegEx.Match(html)
        If Matchdoc.Success Then
            Try
                ' Names the platform does not know make GetEncoding throw; Nothing is then
                ' returned and GetPage keeps the preset decode.
                encoder = Encoding.GetEncoding(Matchdoc.Groups(1).Value)
            Catch e As System.Exception
                encoder = Nothing
            End Try
        Else
            Return Nothing  ' The page must be in UTF-8 format.
        End If
        Return encoder
    End Function

    'Finds Base Href from current Page.
    Private Sub FindBaseHref(ByVal htmlDoc As String)
        Dim mc As Match, MyRegEx As Regex
        MyRegEx = New Regex("<base href=[""|'](?<match>[^""']+)[""|']", RegexOptions.IgnoreCase Or RegexOptions.Compiled)
        mc = MyRegEx.Match(htmlDoc)
        If mc.Success Then
            ' Groups(1) is the named group "match", the only group in the pattern.
            BaseRefURL = mc.Groups(1).Value
            Debug.WriteLine("Base Ref = " + BaseRefURL)
            BaseRefUri = New Uri(BaseUri, BaseRefURL)    'A relative address is taken against the page address.
            'baseURL is used as Referer.  BaseRefURL is used in decide hyperlink URL based on BaseRef in HTML text.
            BaseURL = BaseRefURL
            BaseUri = BaseRefUri
        Else
            Debug.WriteLine("BaseRef not found.")
        End If
    End Sub 'FindBaseHref

    'Subroutine intended to determine if a text string is a URL or a local filename.
    Public Function isURL(ByVal url As String) As Boolean
        isURL = False   'Initialize...
        Dim sHEAD As String
        If url.Length > 8 Then
            sHEAD = Uri.UriSchemeHttp + "://" : If url.Substring(0, sHEAD.Length) = sHEAD Then Return True
            sHEAD = Uri.UriSchemeHttps + "://" : If url.Substring(0, sHEAD.Length) = sHEAD Then Return True
            sHEAD = Uri.UriSchemeFile + "://" : If url.Substring(0, sHEAD.Length) = sHEAD Then Return True
            sHEAD = Uri.UriSchemeMailto + ":" : If url.Substring(0, sHEAD.Length) = sHEAD Then Return True
        End If
    End Function

    'Extract page title and save it in the _PageTitle field.
    Private Function GetTitle() As String
        If _pageHTML = Nothing Then Return Nothing 'Do nothing

        Dim Matchdoc As Match, MyRegEx As Regex
        ' Without Singleline, "." stops at line breaks, so a title split over lines is not found;
        ' on one line the greedy ".+" runs to the last "</title>".
        MyRegEx = New Regex("<title>(.+)</title>", RegexOptions.IgnoreCase Or RegexOptions.Compiled)
        Matchdoc = MyRegEx.Match(_pageHTML)
        If Matchdoc.Success Then
            Return Matchdoc.Groups(1).Value
        Else
            Return Nothing
        End If
    End Function

    'Extract URLs between the HREF and TEXT in the body section <body> ... </body>, html text.
    'Saves the URLs, link text and hyperlinks in ArrayList fields.
    Private Sub ExtractLinks()  'Saves in _links() ArrayList variable.
        _linkHREFs = New ArrayList
        _linkText = New ArrayList
        _HyperLinks = New ArrayList

        '1. Eliminate CR and LF characters.
        Dim removeCRLF As Regex = New Regex("\x0D") : _bodyHTML = removeCRLF.Replace(_bodyHTML, "")    'Carriage Return
        ' With CR and LF gone, "." in the patterns below can span what were separate lines;
        ' _bodyHTML itself is left without them.
        removeCRLF = New Regex("\n") : _bodyHTML = removeCRLF.Replace(_bodyHTML, "")        'Line feed
        HasLinkExtracted = True


        '2. Find text containing between HREF and TEXT.
        'Pattern strings to find Hyperlinks
        Dim search_link_start As String = "<A\s"            'Start of a link <A with anything followed by <A<space> tag.
        Dim search_link_end As String = "</A\s*>"           'End of a link <A tag.
        Dim search_link_Href As String = "<a\s+.*href\s*=\s*[""|']?(?<match>[^""'>]+)[""'>]"
        Dim search_SRC_img As String = ".+<img.+src\s*=\s*""(?<match>[^""]+)"""
        Dim search_JS_or_mailto As String = ".*JAVASCRIPT|mailto:"
        Dim MyRegEx_start As New Regex(search_link_start, RegexOptions.IgnoreCase Or RegexOptions.Compiled)
        Dim MyRegEx_end As New Regex(search_link_end, RegexOptions.IgnoreCase Or RegexOptions.Compiled)
        Dim MyRegEx_Href As New Regex(search_link_Href, RegexOptions.IgnoreCase Or RegexOptions.Compiled)
        Dim MyRegEx_JSmailto As New Regex(search_JS_or_mailto, RegexOptions.IgnoreCase Or RegexOptions.Compiled)
        Dim MyRegEx_src As New Regex(search_SRC_img, RegexOptions.IgnoreCase Or RegexOptions.Compiled)

        'Find the first ">" end of a tag.
        Dim forward_tag As New Regex(">")    'find character from current stating point

        ' Start matches need whitespace after "<A", so tags such as <abbr> are not taken as links.
        Dim MyMatches_start As MatchCollection = MyRegEx_start.Matches(_bodyHTML)
        Dim MyMatches_end As MatchCollection = MyRegEx_end.Matches(_bodyHTML)

        'Find the starting point of a <a ... > tag from _bodyHTML text and find its url.
        Dim iaftertag As Integer 'end in case when Matches_end is not found
        Dim counteralltag As Integer = 0     'instead of While alltag... loop
        Dim ialltag As Integer = 0           'starting point for the next <a tag
        Dim ifirsttag As Integer = 0         'starting point of the first <a tag
        Dim inextialltag As Integer = 0      'starting point of the next <a tag
        Dim iLastEndTag As Integer = -1      'position indicator of the nearest beginning of a <a tag preceeding the current <a tag 
        Dim tempHTML As String              'temp. referencing html text

        '3. Set preliminary parametors.
        If MyMatches_end.Count > 0 Then
            ' ifirsttag holds the index of the ">" that closes the current "</a>"; it starts at
            ' the first end tag, or at the last index of the body when there are no end tags.
            Dim MtchEndTag As Match = forward_tag.Match(_bodyHTML, MyMatches_end(counteralltag).Index)
            If MtchEndTag.Success Then      'a tag began before the endtag
                ifirsttag = MtchEndTag.Index
            Else
                ifirsttag = inextialltag
            End If
        Else
            ifirsttag = _bodyHTML.Length - 1
        End If

        'Extract links for every start of <A tag
        For count As Integer = 0 To MyMatches_start.Count - 1
            'There is a tag.
            ialltag = MyMatches_start(count).Index()  'tag began

            'Search the position of end tag '>' if the current tag extends past the closest nextend tag.
            If ialltag > iLastEndTag Then
                'Find the nearest end of the tag (">").
                While ialltag > ifirsttag
                    ' Advance through end tags until one closes at or after the current "<a", so
                    ' each link pairs with the nearest following "</a>".
                    counteralltag += 1
                    If counteralltag < MyMatches_end.Count Then
                        Dim MtchEndTag As Match = forward_tag.Match(_bodyHTML, MyMatches_end(counteralltag).Index)
                        If MtchEndTag.Success Then      'a tag began before the endtag
                            ifirsttag = MtchEndTag.Index
                        Else        'Do nothing
                            ifirsttag = inextialltag
                        End If
                    Else    'There is no end to the tag.  end the currentsearch
                        ifirsttag = _bodyHTML.Length - 1
                    End If
                End While

                '3. Check validity of the start of the next link <a...
                'Sometime the last tag is not returned during the extraction of Links.
                'Process to satisfy both (the next A... and > ) conditions to applied indpendently. 
                'This change is intended to by-pass <A ...> ... missing </A> tags
                If count < MyMatches_start.Count - 1 Then
                    ' When the next "<a" begins before that end, the check below cuts the link
                    ' back to the first ">" after its own start, which is the opening tag alone.
                    iaftertag = MyMatches_start(count + 1).Index
                Else
                    iaftertag = _bodyHTML.Length - 1
                End If
                'Correction process for missing '>' character before '<' in the next tag before ">".  
                'Handles the case when >< missed in next tag e.g. <table><tr> with >< missing
                If iaftertag < ifirsttag Then ifirsttag = _bodyHTML.IndexOf(">"c, ialltag)
                ' IndexOf gives -1 when no ">" follows; the link then runs to the last character.
                If ifirsttag < 0 Then ifirsttag = _bodyHTML.Length - 1

                '4. Build a link(a string value) starting from '<' of '<a' and ended by '>'. 
                'Extract a link <a tag from the body text, search for href.
                Dim strChosenLink As String
                ' The span includes both ends. Example: "<a href=""x"">Hi</a>" at index 0 has its
                ' end tag at 14 and the closing ">" at 17, giving Substring(0, 18), the whole
                ' element.
                strChosenLink = _bodyHTML.Substring(ialltag, ifirsttag - ialltag + 1)
                ' Any "<a" at or before this position lies inside the link just taken and is
                ' skipped by the check above.
                iLastEndTag = ifirsttag 'Establish a new nearest end of the tag.

                '5. Search for HREF= in a link and save values of href in an arraylist.
                Dim Mymatchalltag As Match = MyRegEx_Href.Match(strChosenLink)
                If Mymatchalltag.Success Then
                    ' Groups(1) is the named group "match" only because it is the sole group in
                    ' the pattern; adding an unnamed group would renumber it.
                    Dim TempResult As String = Mymatchalltag.Groups(1).Value
                    Dim pos As Integer = TempResult.IndexOf("#", 0)
                    Dim mtchJSmailto As Match = MyRegEx_JSmailto.Match(TempResult)

                    '6. Save values of href in an arraylist if an href does not begin with a hash mark.
                    If pos <> 0 And Not mtchJSmailto.Success Then   'JSmailto mailto
                        ' Each accepted link adds exactly one entry to _HyperLinks, _linkHREFs and
                        ' _linkText, so the three lists stay index-aligned; every branch below
                        ' must keep adding one item to each.
                        _HyperLinks.Add(strChosenLink)  'Save a link without eliminating JS

                        'Check the URL starts with "http" or not, then convert to absolute else save as is.
                        If isURL(TempResult) Then   'This is a URL with http:// header.
                            _linkHREFs.Add(TempResult)
                        Else
                            Try
                                ' When the href cannot be combined with BaseUri, the raw text is
                                ' kept so the lists stay aligned. Example: a base ending in
                                ' /docs/index.html with "a.html" gives /docs/a.html.
                                _linkHREFs.Add(New Uri(BaseUri, TempResult).ToString())
                            Catch ex As System.Exception
                                _linkHREFs.Add(TempResult)  'Add the link as is.
                            End Try

                        End If

                        '7. Every other link denotes text after removing "<>".
                        tempHTML = RemoveHTMLtags(strChosenLink) : tempHTML = ConvertSymbols(tempHTML)  'Remove tags and convert symbols
                        tempHTML = tempHTML.Replace("\", "") : tempHTML = tempHTML.Replace("/", "") 'Strip additional symbols.
                        ' In VB an empty string equals Nothing, so this covers links whose text is
                        ' empty after stripping, such as image-only links.
                        If tempHTML = Nothing Then   'Use the image source when the link has no text.
                            Dim mtchImgSrc As Match = MyRegEx_src.Match(strChosenLink)
                            If mtchImgSrc.Success Then tempHTML = mtchImgSrc.Groups(1).Value
                        End If
                        _linkText.Add(ConvertSymbols(tempHTML))      'Add link text to the ArrayList
                    End If       'Pos <> 0 and not JS
                End If           'Mymatchalltag.Success
            End If               'ialltag > iLastEndTag
        Next count               'loop for a series of links in the body

        _webStatus = wpStatus.LinkExtracted
    End Sub


    'Extracts body section from HTML document in _pageHTML
    'Method to remove html tags and other unnecessary text.
    Private Sub ExtractBodyText() 'Extracts text from an html document.
        ' ExtractBody returns at once while _bodyHTML is non-empty, so text set by a HyperLinks,
        ' LinkHREFs or LinkText overload is what gets rendered here; this method also rewrites
        ' _bodyHTML in place.
        ExtractBody()   'Extract only body.
        '1. Eliminate CR and LF characters.
        Dim line_feed As String = vbCrLf
        Dim tabspace As String = vbTab

        ' Original line breaks are dropped so only the tags below decide where breaks and tabs
        ' appear.
        Dim removeCRLF As Regex = New Regex("\x0D") : _bodyHTML = removeCRLF.Replace(_bodyHTML, "")    'Carriage Return
        removeCRLF = New Regex("\n") : _bodyHTML = removeCRLF.Replace(_bodyHTML, "")        'Line feed

        '2. Substitute variables for specific html tags to return readable text.
        Dim myRegexLineFeed As Regex  'LinFeed emabled text
        'Add CR and LF
        myRegexLineFeed = New Regex("<p", RegexOptions.IgnoreCase) : _bodyHTML = myRegexLineFeed.Replace(_bodyHTML, line_feed + "<p")
        myRegexLineFeed = New Regex("</p", RegexOptions.IgnoreCase) : _bodyHTML = myRegexLineFeed.Replace(_bodyHTML, line_feed + "</p")
        myRegexLineFeed = New Regex("<BR>", RegexOptions.IgnoreCase) : _bodyHTML = myRegexLineFeed.Replace(_bodyHTML, line_feed)
        ' Every heading level is rewritten as H1; the tags are stripped later, so only the
        ' inserted line break matters.
        myRegexLineFeed = New Regex("<H\d", RegexOptions.IgnoreCase) : _bodyHTML = myRegexLineFeed.Replace(_bodyHTML, line_feed + "<H1")
        myRegexLineFeed = New Regex("</H\d", RegexOptions.IgnoreCase) : _bodyHTML = myRegexLineFeed.Replace(_bodyHTML, line_feed + "</H1")

        '3. Insert carriage returns (Line feeds) at the start of the body tag </TR ...
        myRegexLineFeed = New Regex("</TR", RegexOptions.IgnoreCase)
        _bodyHTML = myRegexLineFeed.Replace(_bodyHTML, line_feed + "</TR")
        myRegexLineFeed = New Regex("<TD", RegexOptions.IgnoreCase)
        _bodyHTML = myRegexLineFeed.Replace(_bodyHTML, tabspace + "<TD")

        'Clean up the html text.
        ' Tags are removed before symbols are converted, so a decoded "<" in the text is kept.
        _bodyText = ConvertSymbols(RemoveHTMLtags(_bodyHTML))
        _bodyHTML = ConvertSymbols(_bodyHTML)
        _webStatus = wpStatus.TextExtracted
    End Sub

    'This subroutine converts symbols into an ASCII text in an html doc.
    Private Function ConvertSymbols(ByVal htmlText As String) As String

        Dim MyRegEx As Regex
        '160 to 255 symbols 
        MyRegEx = New Regex("&nbsp;", RegexOptions.IgnoreCase) : htmlText = MyRegEx.Replace(htmlText, " ")

        ' &amp; is decoded first, so "&amp;lt;" becomes "&lt;" and then "<" through a later
        ' replacement in the same call. Matching ignores case; entities not listed stay unchanged.
        MyRegEx = New Regex("&amp;|&#38;", RegexOptions.IgnoreCase) : htmlText = MyRegEx.Replace(htmlText, "&") '&, Decimal
        MyRegEx = New Regex("&quot;|&#34;", RegexOptions.IgnoreCase) : htmlText = MyRegEx.Replace(htmlText, Chr(34)) '", Decimal
        MyRegEx = New Regex("&#35;", RegexOptions.IgnoreCase) : htmlText = MyRegEx.Replace(htmlText, "#")
        MyRegEx = New Regex("&#36;", RegexOptions.IgnoreCase) : htmlText = MyRegEx.Replace(htmlText, "$")
        MyRegEx = New Regex("&#37;", RegexOptions.IgnoreCase) : htmlText = MyRegEx.Replace(htmlText, "%")
        MyRegEx = New Regex("&gt;|&#62;", RegexOptions.IgnoreCase) : htmlText = MyRegEx.Replace(htmlText, Convert.ToChar(62))
        MyRegEx = New Regex("&lt;|&#60;", RegexOptions.IgnoreCase) : htmlText = MyRegEx.Replace(htmlText, Convert.ToChar(60))
        ' Convert.ToChar(n) yields the character with code point n, so each named and numeric form
        ' maps to the same Latin-1 character.
        MyRegEx = New Regex("&iexcl;|&#161;", RegexOptions.IgnoreCase) : htmlText = MyRegEx.Replace(htmlText, Convert.ToChar(161))
        MyRegEx = New Regex("&cent;|&#162;", RegexOptions.IgnoreCase) : htmlText = MyRegEx.Replace(htmlText, Convert.ToChar(162))
        MyRegEx = New Regex("&pound;|&#163;", RegexOptions.IgnoreCase) : htmlText = MyRegEx.Replace(htmlText, Convert.ToChar(163))
        MyRegEx = New Regex("&curren;|&#164;", RegexOptions.IgnoreCase) : htmlText = MyRegEx.Replace(htmlText, Convert.ToChar(164))
        MyRegEx = New Regex("&yen;|&#165;", RegexOptions.IgnoreCase) : htmlText = MyRegEx.Replace(htmlText, Convert.ToChar(165))
        MyRegEx = New Regex("&brvbar;|&#166;", RegexOptions.IgnoreCase) : htmlText = MyRegEx.Replace(htmlText, Convert.ToChar(166))
        MyRegEx = New Regex("&sect;|&#167;", RegexOptions.IgnoreCase) : htmlText = MyRegEx.Replace(htmlText, Convert.ToChar(167))
        MyRegEx = New Regex("&uml;|&#168;", RegexOptions.IgnoreCase) : htmlText = MyRegEx.Replace(htmlText, Convert.ToChar(168))
        MyRegEx = New Regex("&copy;|&#169;", RegexOptions.IgnoreCase) : htmlText = MyRegEx.Replace(htmlText, Convert.ToChar(169))
        MyRegEx = New Regex("&laquo;|&#171;", RegexOptions.IgnoreCase) : htmlText = MyRegEx.Replace(htmlText, Convert.ToChar(171))
        MyRegEx = New Regex("&not;|&#172;", RegexOptions.IgnoreCase) : htmlText = MyRegEx.Replace(htmlText, Convert.ToChar(172))
        MyRegEx = New Regex("&shy;|&#173;", RegexOptions.IgnoreCase) : htmlText = MyRegEx.Replace(htmlText, Convert.ToChar(173))
        MyRegEx = New Regex("&reg;|&#174;", RegexOptions.IgnoreCase) : htmlText = MyRegEx.Replace(htmlText, Convert.ToChar(174))
        MyRegEx = New Regex("&marc;|&#175;", RegexOptions.IgnoreCase) : htmlText = MyRegEx.Replace(htmlText, Convert.ToChar(175))
        MyRegEx = New Regex("&deg;|&#176;", RegexOptions.IgnoreCase) : htmlText = MyRegEx.Replace(htmlText, Convert.ToChar(176))
        MyRegEx = New Regex("&plusmn;|&#177;", RegexOptions.IgnoreCase) : htmlText = MyRegEx.Replace(htmlText, Convert.ToChar(177))
        MyRegEx = New Regex("&micro;|&#181;", RegexOptions.IgnoreCase) : htmlText = MyRegEx.Replace(htmlText, Convert.ToChar(181))
        MyRegEx = New Regex("&para;|&#182;", RegexOptions.IgnoreCase) : htmlText = MyRegEx.Replace(htmlText, Convert.ToChar(182))
        MyRegEx = New Regex("&middot;|&#183;", RegexOptions.IgnoreCase) : htmlText = MyRegEx.Replace(htmlText, Convert.ToChar(183))
        MyRegEx = New Regex("&cedil;|&#184;", RegexOptions.IgnoreCase) : htmlText = MyRegEx.Replace(htmlText, Convert.ToChar(184))
        MyRegEx = New Regex("&sup1;|&#185;", RegexOptions.IgnoreCase) : htmlText = MyRegEx.Replace(htmlText, Convert.ToChar(185))
        MyRegEx = New Regex("&sup2;|&#178;", RegexOptions.IgnoreCase) : htmlText = MyRegEx.Replace(htmlText, Convert.ToChar(178))
        MyRegEx = New Regex("&sup3;|&#179;", RegexOptions.IgnoreCase) : htmlText = MyRegEx.Replace(htmlText, Convert.ToChar(179))
        MyRegEx = New Regex("&ordm;|&#186;", RegexOptions.IgnoreCase) : htmlText = MyRegEx.Replace(htmlText, Convert.ToChar(186))
        MyRegEx = New Regex("&raquo;|&#187;", RegexOptions.IgnoreCase) : htmlText = MyRegEx.Replace(htmlText, Convert.ToChar(187))

        Return htmlText
    End Function 'ConvertSymbols

    'Extract SRC (File link) from bodyHTML
    Private Sub ExtractSRCs() 'Extracts URLs from SRC tag
        ExtractBody()   'Extract only body.

        _SRC_Links = New ArrayList
        'Pattern strings to find SRC links.  SRC="..."
        Dim tmpStr, tmpURL, search_SRC_link As String
        ' Only double-quoted src values are found, and they are taken from every tag in the body,
        ' not only <img>.
        search_SRC_link = "src=""(?<match>[^""]+)"""
        Dim MyRegEx As New Regex(search_SRC_link, RegexOptions.IgnoreCase Or RegexOptions.Compiled)

        '2. Search for SRC in the body text.
        Dim MyMatch As Match = MyRegEx.Match(_bodyHTML)
        While MyMatch.Success
            tmpURL = MyMatch.Groups(1).Value           'Store a link in a variable
            tmpStr = GetFileExtension(tmpURL)          'returns only the extension
            If isURL(tmpURL) Then                         'Valid a fully qulified Url
                _SRC_Links.Add(tmpURL)
            Else
                ' Relative sources are resolved against BaseUri; if that fails the raw value is
                ' kept.
                Try
                    'Validate and convert a relative URL to an absolute URL
                    _SRC_Links.Add(New Uri(BaseUri, tmpURL).ToString())
                Catch ex As System.Exception
                    _SRC_Links.Add(tmpURL)
                End Try
            End If
            MyMatch = MyMatch.NextMatch()
        End While 'Extrast all matches
        _webStatus = wpStatus.TextExtracted
    End Sub

    'This subroutine obtains the file name extension of a path.
    Public Function GetFileExtension(ByVal path As String) As String
        ' The result keeps the dot and everything after the last one: "img/logo.png" gives ".png",
        ' "page.php?a=1" gives ".php?a=1", and no dot gives Nothing.
        Dim pointer As Integer = path.LastIndexOf(".")
        If pointer < 0 Then Return Nothing Else Return path.Substring(pointer)
    End Function

    '1. Extract body section from an html document.
    Private Sub ExtractBody()
        ' _bodyHTML acts as a cache: a non-empty value is kept as is, so callers set it to Nothing
        ' to force a new extraction.
        If _bodyHTML <> Nothing Then Exit Sub   'Body already extracted.
        If _uncommentedHTML = Nothing Then RemoveComments() 'Remove comments.

        Dim start_body_tag As String = "<BODY", end_body_tag As String = "</BODY", forward_tag As String = ">"
        Dim MyRegex_start As New Regex(start_body_tag, RegexOptions.IgnoreCase)
        Dim MyRegex_end As New Regex(end_body_tag, RegexOptions.IgnoreCase)
        Dim MyRegex_forward As New Regex(forward_tag)    'find character from current stating point
        Dim temp_start_body, temp_end_body, temp_close_body As Integer
        Dim MtchStartBody, MtchEndBody, MtchCloseBody As Match
        MtchStartBody = MyRegex_start.Match(_uncommentedHTML)
        MtchEndBody = MyRegex_end.Match(_uncommentedHTML)
        ' When no end tag exists MtchEndBody.Index is 0; this match is only used when both body
        ' tags were found.
        MtchCloseBody = MyRegex_forward.Match(_uncommentedHTML, MtchEndBody.Index)

        '2. Form body section
        temp_start_body = MtchStartBody.Index
        temp_end_body = MtchEndBody.Index
        temp_close_body = MtchCloseBody.Index

        Dim iaftertag As Integer = 0

        If MtchStartBody.Success AndAlso MtchEndBody.Success Then
            ' The body runs from "<BODY" through the ">" after the first "</BODY". Example: start
            ' 100, end tag at 500 and ">" at 506 give Substring(100, 407).
            _bodyHTML = _uncommentedHTML.Substring(temp_start_body, temp_close_body - temp_start_body + 1)
        ElseIf MtchStartBody.Success Then   '2nd, use a start tag and disregard the end tag.
            'Returns the position to the end of the body, even though the end tag is not found.
            _bodyHTML = _uncommentedHTML.Substring(temp_start_body, _uncommentedHTML.Length - temp_start_body)
        Else
            ' With no "<BODY", the whole comment- and script-free page is used.
            _bodyHTML = _uncommentedHTML  'No body tag
        End If
    End Sub 'ExtractBody
    'Removes all comments from an html document.
    'Remove comments from script, on the basis. i.e., We don't need javascript comments.
    'code may contain "//" for comments.
    Private Sub RemoveComments()
        If _uncommentedHTML <> Nothing Then Exit Sub        'Comments eliminated
        Dim MyRegEx_cStart As Regex, MyRegEx_cEnd As Regex, MyRegEx_sStart As Regex, MyRegEx_sEnd As Regex
        Dim MyMatch_cStart As MatchCollection, MyMatch_cEnd As MatchCollection
        Dim MyMatch_sStart As MatchCollection, MyMatch_sEnd As MatchCollection
        ' _pageHTML must already be loaded; with Nothing, reading its Length here throws.
        Dim unCommentedText As New StringBuilder(_pageHTML.Length), counteralltag, alltag, ialltag As Integer

        'Initialize variables
        counteralltag = 0 : alltag = 0 : ialltag = 0

        'Remove all html comments

        'Delimitting start and end patterns
        MyRegEx_cStart = New Regex("<!--") : MyRegEx_cEnd = New Regex("-->")
        MyMatch_cStart = MyRegEx_cStart.Matches(_pageHTML)  'Find all starting patterns
        MyMatch_cEnd = MyRegEx_cEnd.Matches(_pageHTML)  'Find all ending pattern 
        Dim pointerToEndTag As Integer = 0
        If MyMatch_cEnd.Count > 0 Then  'End tag found
            alltag = MyMatch_cEnd(0).Index
        End If

        For count As Integer = 0 To MyMatch_cStart.Count - 1
            counteralltag = MyMatch_cStart(count).Index
            ' Starts lying before the copy position are inside a comment already skipped, so a
            ' "<!--" written within a comment is ignored.
            If ialltag <= counteralltag Then
                While counteralltag > alltag
                    pointerToEndTag = pointerToEndTag + 1   'Search for an Internet browsable text<tag>...or not
                    If pointerToEndTag >= MyMatch_cEnd.Count Then  'Reach the end of the file (page)
                        ' An unterminated comment pushes alltag past the end of the page, so
                        ' everything from that "<!--" onward is dropped and the tail append below
                        ' is skipped.
                        alltag = _pageHTML.Length
                    Else
                        alltag = MyMatch_cEnd(pointerToEndTag).Index
                    End If
                End While
                ' The match index is where "-->" begins, so +2 lands on its closing ">". Example
                ' "ab<!--x-->cd": the comment starts at 2 and "-->" at 7, so alltag becomes 9,
                ' "ab" is copied, and copying resumes at 10 with "cd".
                alltag = alltag + 2     'shifts + 2 to include two char in pattern '<!--.. or --> 
                unCommentedText.Append(_pageHTML.Substring(ialltag, counteralltag - ialltag))
                ialltag = alltag + 1        'Shifts alltag + 1 to the next point after the last comments "-->"
            End If
        Next count
        If alltag < _pageHTML.Length - 1 Then unCommentedText.Append(_pageHTML.Substring(ialltag, _pageHTML.Length - ialltag))

        _uncommentedHTML = unCommentedText.ToString

        'Remove scripts
        counteralltag = 0 : alltag = 0 : ialltag = 0
        ' Scripts are cut from the comment-free text, so a <script> that appeared only inside a
        ' comment no longer counts.
        Dim ThePagesWithoutScript As New StringBuilder(_uncommentedHTML.Length)

        'Delimitting start and end patterns of script
        Dim search_JSscript_start As String = "<SCRIPT", search_JSscript_end As String = "</SCRIPT>"
        ' Script delimiters match in any case, while the comment delimiters above match only
        ' literally.
        MyRegEx_sStart = New Regex(search_JSscript_start, RegexOptions.IgnoreCase)
        MyRegEx_sEnd = New Regex(search_JSscript_end, RegexOptions.IgnoreCase)
        MyMatch_sStart = MyRegEx_sStart.Matches(_uncommentedHTML)
        MyMatch_sEnd = MyRegEx_sEnd.Matches(_uncommentedHTML)
        pointerToEndTag = 0
        If MyMatch_sEnd.Count > 0 Then  'End tag found
            alltag = MyMatch_sEnd(0).Index
        End If

        'Remove all scripts
        For count As Integer = 0 To MyMatch_sStart.Count - 1
            counteralltag = MyMatch_sStart(count).Index
            If ialltag <= counteralltag Then
                While counteralltag > alltag
                    pointerToEndTag = pointerToEndTag + 1   'Search for an Internet browsable text<tag>...or not
                    If pointerToEndTag >= MyMatch_sEnd.Count Then  'Reach the end of the file (page)
                        ' An unterminated script likewise drops the rest of the page.
                        alltag = _uncommentedHTML.Length
                    Else
                        alltag = MyMatch_sEnd(pointerToEndTag).Index
                    End If
                End While
                ' "</SCRIPT>" has nine characters, so +8 lands on its closing ">"; the next line
                ' copies only the text before the script.
                alltag = alltag + 8     'Shifts + 8 to include "</SCRIPT>" 8 characters in pattern
                ThePagesWithoutScript.Append(_uncommentedHTML.Substring(ialltag, counteralltag - ialltag))
                ialltag = alltag + 1    'Shifts alltag + 1 to the next point after the last "</SCRIPT>"
            End If
        Next count
        If alltag < _uncommentedHTML.Length - 1 Then ThePagesWithoutScript.Append(_uncommentedHTML.Substring(ialltag, _uncommentedHTML.Length - ialltag))

        _uncommentedHTML = ThePagesWithoutScript.ToString
        Return
    End Sub

    'Public method for removing tag.
    Public Function RemoveHTMLtags(ByVal html_doc As String) As String
        'Converts from html doc
        Dim tempHTML As String = html_doc
        Dim forward_tag As Integer = 0, aftertag As Integer = 0
        Try
            ' Each "<" through the next ">" is removed, and an unclosed "<" removes the rest of
            ' the text. Example: "a<b>c" gives "ac".
            forward_tag = tempHTML.IndexOf("<", forward_tag, tempHTML.Length - forward_tag)
            While (forward_tag >= 0)
                aftertag = tempHTML.IndexOf(">", forward_tag, tempHTML.Length - forward_tag)  'find character from current stating point
                If aftertag < 0 Then aftertag = tempHTML.Length - 1
                tempHTML = tempHTML.Remove(forward_tag, aftertag - forward_tag + 1)

                ' Stops once the removal has reached the end of the text.
                If forward_tag + 1 > tempHTML.Length Then Exit While
                ' Searching again from the same index is needed because the removal shifted the
                ' following text onto it.
                forward_tag = tempHTML.IndexOf("<", forward_tag, tempHTML.Length - forward_tag)
            End While
        Catch ex As System.Exception
            ' Any exception, including one from a Nothing argument, yields an empty string.
            tempHTML = ""
        End Try
        Return tempHTML
    End Function

    'When disposing, clear all fields
    Public Sub Dispose()
        _URL = Nothing : BaseURL = Nothing : _pageHTML = Nothing : _uncommentedHTML = Nothing : _bodyHTML = Nothing : _bodyText = Nothing
        _linkHREFs = Nothing : _linkText = Nothing : _HyperLinks = Nothing : _SRC_Links = Nothing : _DL_FileTypes = Nothing
        _PageEncoding = Nothing : _PresetEncoding = Nothing : _PageTitle = Nothing
    End Sub 'Dispose

#End Region

#Region " Property Fields "
    Public Property URL() As String
        Get
            Return _URL
        End Get
        Set(ByVal Value As String)
            _URL = Value        'Save a write site
            ' A path ending in "\" is its own base; otherwise the base keeps everything through
            ' the last "/", so ".../docs/page.html" gives ".../docs/". With no "/" the base is
            ' empty, and a Nothing value throws here.
            If _URL.EndsWith("\") Then
                BaseURL = _URL
            Else
                BaseURL = _URL.Substring(0, _URL.LastIndexOf("/", _URL.Length, _URL.Length) + 1)
            End If
            ' New Uri throws for a relative address after _URL and BaseURL have already changed. A
            ' Windows path such as C:\pages\a.html parses, but isURL returns False for it, so
            ' GetPage reads it as a file.
            BaseUri = New Uri(_URL)
            SiteIsURL = isURL(_URL)
        End Set
    End Property
    'Searches a string between the HREF and TEXT in a body section.
    Public ReadOnly Property HyperLinks() As ArrayList    'New ArrayList with body not extracted.
        Get
            ' Clearing the cached body forces ExtractBody to cut it again from the current page.
            _bodyHTML = Nothing
            ExtractBody()           'Extract body section of _pageHTML and save it into_bodyHTML.
            ExtractLinks()  'Private call
            Return _HyperLinks
        End Get
    End Property

    Public ReadOnly Property HyperLinks(ByVal bodySelected As String) As ArrayList  'Accept bodyText or pageText.
        Get
            ' The given text replaces the cached body, so later body-based calls use it until a
            ' parameterless property clears it.
            _bodyHTML = bodySelected
            ExtractLinks()  'Private call
            Return _HyperLinks
        End Get
    End Property

    Public ReadOnly Property HyperLinks(ByVal bkmk As Boolean) As ArrayList
        Get
            ' The Boolean is never read; it only selects this whole-page overload.
            _bodyHTML = _pageHTML   'Use a whole page for a bookmark.
            ExtractLinks()  'Private call
            Return _HyperLinks
        End Get
    End Property
    Public ReadOnly Property LinkHREFs() As ArrayList
        Get
            _bodyHTML = Nothing
            ExtractBody()           'Extract body section of _pageHTML and save it into_bodyHTML.
            ExtractLinks()  'Private call
            Return _linkHREFs
        End Get
    End Property

    Public ReadOnly Property LinkHREFs(ByVal bodySelected As String) As ArrayList
        Get
            _bodyHTML = bodySelected
            ExtractLinks()  'Private call
            Return _linkHREFs
        End Get
    End Property

    Public ReadOnly Property LinkHREFs(ByVal bkmk As Boolean) As ArrayList
        Get
            _bodyHTML = _pageHTML   'Use a whole page for a bookmark.
            ExtractLinks()  'Private call
            Return _linkHREFs
        End Get
    End Property

    Public ReadOnly Property LinkText() As ArrayList
        Get
            ' Like LinkHREFs, this extracts the current page's links on every read; only after
            ' Dispose has cleared the list does it return Nothing.
            If _linkText IsNot Nothing Then
                _bodyHTML = Nothing
                ExtractBody()           'Extract body section of _pageHTML and save it into_bodyHTML.
                ExtractLinks()  'Private call
            End If
            Return _linkText
        End Get
    End Property

    Public ReadOnly Property LinkText(ByVal bodySelected As String) As ArrayList
        Get
            _bodyHTML = bodySelected
            ExtractLinks()  'Private call
            Return _linkText
        End Get
    End Property

    Public ReadOnly Property LinkText(ByVal bkmk As Boolean) As ArrayList
        Get
            _bodyHTML = _pageHTML   'Use a whole page for a bookmark.
            ExtractLinks()  'Private call
            Return _linkText
        End Get
    End Property

    Public ReadOnly Property BodyText() As String   'Extracted from _bodyHTML
        Get
            ExtractBodyText() : Return _bodyText
        End Get
    End Property

    Public ReadOnly Property PageTitle() As String
        Get
            _PageTitle = GetTitle()
            ' The title is read again from the current page, so one assigned through PageHTML
            ' counts too; the placeholder stands in only while the page has no title.
            If _PageTitle Is Nothing Then  'In case, no page title was found.
                _PageTitle = "This web page has no title."
            End If
            Return _PageTitle
        End Get
    End Property

    Public ReadOnly Property SiteURL_Text() As String
        Get
            Return (_URL)
        End Get
    End Property

    Public Property PresetEncoding() As String
        Get
            Return _PresetEncoding
        End Get
        Set(ByVal Value As String)
            _PresetEncoding = Value
            ' An unknown name falls back to UTF-8 for decoding while the property still returns
            ' the name given; GetPage itself maps Nothing, empty and "Default" to UTF-8.
            Try
                encode_preset = Encoding.GetEncoding(Value)
            Catch ex As System.Exception
                encode_preset = Encoding.GetEncoding("UTF-8")
            End Try
        End Set
    End Property


    Public ReadOnly Property EncodingOnPage() As String
        Get
            Return _PageEncoding
        End Get
    End Property
    Public Property DL_FileTypes() As ArrayList
        Get
            Return _DL_FileTypes
        End Get
        Set(ByVal Value As ArrayList)
            _DL_FileTypes = Value
        End Set
    End Property
    Public ReadOnly Property SrcLinks() As ArrayList
        Get
            ExtractSRCs() : Return _SRC_Links
        End Get
    End Property
    Public ReadOnly Property WebStatus() As wpStatus
        Get
            Return _webStatus
        End Get
    End Property
    Public Property PageHTML() As String
        Get
            Return _pageHTML
        End Get
        Set(ByVal Value As String)
            _pageHTML = Value
            ' As after GetPage, a <base href> in the page replaces BaseURL and BaseUri.
            FindBaseHref(_pageHTML)
        End Set
    End Property

    Public Property BodyHTML() As String
        Get
            Return _bodyHTML
        End Get
        Set(ByVal Value As String)
            _bodyHTML = Value
        End Set
    End Property
#End Region

#Region "Enums "
    ''' <summary>
    ''' WebAction passes these values as Integer, numbered from 0 in this order; reordering or
    ''' inserting members changes what handlers receive.
    ''' </summary>
    Enum wpStatus
        SiteResponded
        SiteNotFound
        RequestCancelled
        SiteDecoded
        TextExtracted
        LinkExtracted
        SRCExtracted
    End Enum

#End Region
End Class
