' Stand-in for the mshtml interop library (Microsoft.mshtml, IE's HTML document object model).
' No COM or IE here: this is a plain .NET reading of the page's HTML text, with regular expressions,
' holding only the members BrimeVex calls. It also holds the loader the AxWebBrowser stand-in and
' the pictures use (http(s) through HttpWebRequest, files from disk).
Option Strict On

Imports System.Collections
Imports System.Collections.Generic
Imports System.Drawing
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Text.RegularExpressions

Namespace mshtml

    Public Interface IHTMLElement
        ReadOnly Property outerHTML As String
        ReadOnly Property innerHTML As String
        ReadOnly Property innerText As String
    End Interface

    Public Interface IHTMLElementCollection
        Inherits IEnumerable
    End Interface

    Public Interface IHTMLTxtRange
        ReadOnly Property text As String
        ReadOnly Property htmlText As String
    End Interface

    Public Interface IHTMLSelectionObject
        Function createRange() As IHTMLTxtRange
    End Interface

    Public Interface IHTMLDocument
        ReadOnly Property title As String
        ReadOnly Property body As IHTMLElement
        ReadOnly Property documentElement As IHTMLElement
        ReadOnly Property selection As IHTMLSelectionObject
        ReadOnly Property links As IHTMLElementCollection
        Function getElementsByTagName(v As String) As IHTMLElementCollection
    End Interface

    ''' <summary>An element: its markup as it stands in the page, and its readable text.</summary>
    Public Class HTMLGenericElementClass
        Implements IHTMLElement

        Private ReadOnly _outer As String
        Private ReadOnly _inner As String
        Private _text As String

        Friend Sub New(outer As String, inner As String)
            _outer = outer
            _inner = inner
        End Sub

        Public ReadOnly Property outerHTML As String Implements IHTMLElement.outerHTML
            Get
                Return _outer
            End Get
        End Property

        Public ReadOnly Property innerHTML As String Implements IHTMLElement.innerHTML
            Get
                Return _inner
            End Get
        End Property

        Public ReadOnly Property innerText As String Implements IHTMLElement.innerText
            Get
                If _text Is Nothing Then _text = Html.ToText(_inner)
                Return _text
            End Get
        End Property
    End Class

    ''' <summary>An &lt;a href&gt; of the page; href is absolute.</summary>
    Public Class HTMLAnchorElement
        Inherits HTMLGenericElementClass

        Friend Sub New(outer As String, inner As String, href As String)
            MyBase.New(outer, inner)
            Me.href = href
        End Sub

        Public ReadOnly Property href As String
    End Class

    ''' <summary>An &lt;img&gt; of the page: absolute src; width and height from the tag, else the picture's own.</summary>
    Public Class HTMLImgClass
        Inherits HTMLGenericElementClass

        Private ReadOnly _attrWidth As Integer
        Private ReadOnly _attrHeight As Integer
        Private _own As Size?

        Friend Sub New(outer As String, src As String, attrWidth As Integer, attrHeight As Integer)
            MyBase.New(outer, "")
            Me.src = src
            _attrWidth = attrWidth
            _attrHeight = attrHeight
        End Sub

        Public ReadOnly Property src As String

        Public ReadOnly Property width As Integer
            Get
                If _attrWidth > 0 Then Return _attrWidth
                If _attrHeight > 0 Then Return Scale(OwnSize.Width, _attrHeight, OwnSize.Height)
                Return OwnSize.Width
            End Get
        End Property

        Public ReadOnly Property height As Integer
            Get
                If _attrHeight > 0 Then Return _attrHeight
                If _attrWidth > 0 Then Return Scale(OwnSize.Height, _attrWidth, OwnSize.Width)
                Return OwnSize.Height
            End Get
        End Property

        Private Shared Function Scale(value As Integer, given As Integer, own As Integer) As Integer
            If own = 0 Then Return 0
            Return CInt(Math.Round(value * given / own))
        End Function

        ' The picture is fetched the first time its size is needed; 0 x 0 when it can't be read.
        Private ReadOnly Property OwnSize As Size
            Get
                If Not _own.HasValue Then
                    Try
                        Using ms As New MemoryStream(Loader.Fetch(New Uri(src), Nothing, Nothing, Nothing)),
                              img As Image = Image.FromStream(ms)
                            _own = img.Size
                        End Using
                    Catch ex As Exception
                        _own = Size.Empty
                    End Try
                End If
                Return _own.Value
            End Get
        End Property
    End Class

    Friend Class ElementCollection
        Inherits List(Of HTMLGenericElementClass)
        Implements IHTMLElementCollection
    End Class

    Friend Class TxtRange
        Implements IHTMLTxtRange

        Private ReadOnly _text As String

        Friend Sub New(text As String)
            _text = If(text, "")
        End Sub

        Public ReadOnly Property text As String Implements IHTMLTxtRange.text
            Get
                Return _text
            End Get
        End Property

        ' The view shows plain text only, so the selection's markup is its text.
        Public ReadOnly Property htmlText As String Implements IHTMLTxtRange.htmlText
            Get
                Return _text
            End Get
        End Property
    End Class

    Friend Class Selection
        Implements IHTMLSelectionObject

        Private ReadOnly _selected As Func(Of String)

        Friend Sub New(selected As Func(Of String))
            _selected = selected
        End Sub

        Public Function createRange() As IHTMLTxtRange Implements IHTMLSelectionObject.createRange
            Return New TxtRange(If(_selected Is Nothing, "", _selected()))
        End Function
    End Class

    ''' <summary>The loaded page. Built from its HTML and the address it came from (for absolute links).</summary>
    Public Class HTMLDocumentClass
        Implements IHTMLDocument

        Private ReadOnly _page As String
        Private ReadOnly _clean As String
        Private ReadOnly _base As Uri
        Private ReadOnly _selection As IHTMLSelectionObject

        ''' <param name="address">where the page came from; Nothing for an empty document</param>
        ''' <param name="selected">gives the text the user has selected in the view</param>
        Friend Sub New(page As String, address As Uri, selected As Func(Of String))
            _page = If(page, "")
            _clean = Html.WithoutHidden(_page)
            _selection = New Selection(selected)
            _base = address
            Dim baseTag = Regex.Match(_clean, "<base\b[^>]*>", Html.Opts)
            Dim baseHref = If(baseTag.Success, Html.Attr(baseTag.Value, "href"), Nothing)
            If address IsNot Nothing AndAlso Not String.IsNullOrWhiteSpace(baseHref) Then
                Dim u As Uri = Nothing
                If Uri.TryCreate(address, baseHref.Trim(), u) Then _base = u
            End If

            Dim t = Regex.Match(_clean, "<title\b[^>]*>(.*?)</title\s*>", Html.Opts)
            Title = If(t.Success, Html.Collapse(WebUtility.HtmlDecode(t.Groups(1).Value)), "")

            Dim bodyInner As String
            Dim bodyOuter As String
            Dim open = Regex.Match(_page, "<body\b[^>]*>", Html.Opts)
            If open.Success Then
                Dim start = open.Index + open.Length
                Dim close = _page.LastIndexOf("</body", StringComparison.OrdinalIgnoreCase)
                If close < start Then
                    bodyInner = Regex.Replace(_page.Substring(start), "</html\s*>\s*$", "", Html.Opts)
                    bodyOuter = open.Value & bodyInner & "</body>"
                Else
                    Dim closeEnd = _page.IndexOf(">"c, close)
                    closeEnd = If(closeEnd < 0, _page.Length, closeEnd + 1)
                    bodyInner = _page.Substring(start, close - start)
                    bodyOuter = _page.Substring(open.Index, closeEnd - open.Index)
                End If
            Else
                ' No <body> tag: the body is what is left without the doctype, <html> and <head>.
                bodyInner = Regex.Replace(_page, "<!doctype[^>]*>|</?html\b[^>]*>|<head\b.*?</head\s*>", "", Html.Opts).Trim()
                bodyOuter = "<body>" & bodyInner & "</body>"
            End If
            body = New HTMLGenericElementClass(bodyOuter, bodyInner)

            Dim root = Regex.Match(_page, "<html\b[^>]*>(.*)</html\s*>", Html.Opts)
            documentElement = New HTMLGenericElementClass(_page, If(root.Success, root.Groups(1).Value, _page))
        End Sub

        Public ReadOnly Property Title As String Implements IHTMLDocument.title
        Public ReadOnly Property body As IHTMLElement Implements IHTMLDocument.body
        Public ReadOnly Property documentElement As IHTMLElement Implements IHTMLDocument.documentElement

        Public ReadOnly Property selection As IHTMLSelectionObject Implements IHTMLDocument.selection
            Get
                Return _selection
            End Get
        End Property

        ''' <summary>Every &lt;a&gt; with an href, href made absolute.</summary>
        Public ReadOnly Property links As IHTMLElementCollection Implements IHTMLDocument.links
            Get
                Dim all As New ElementCollection()
                For Each m As Match In Regex.Matches(_clean, "<a\b([^>]*)>(.*?)</a\s*>", Html.Opts)
                    Dim href = Html.Attr(m.Groups(1).Value, "href")
                    If href IsNot Nothing Then all.Add(New HTMLAnchorElement(m.Value, m.Groups(2).Value, Absolute(href)))
                Next
                Return all
            End Get
        End Property

        ''' <summary>IMG gives HTMLImgClass items; any other name the elements of that tag, as found in the text.</summary>
        Public Function getElementsByTagName(v As String) As IHTMLElementCollection Implements IHTMLDocument.getElementsByTagName
            Dim all As New ElementCollection()
            If String.Equals(v, "img", StringComparison.OrdinalIgnoreCase) Then
                For Each m As Match In Regex.Matches(_clean, "<img\b[^>]*>", Html.Opts)
                    Dim src = Html.Attr(m.Value, "src")
                    all.Add(New HTMLImgClass(m.Value, Absolute(If(src, "")),
                                             Html.Pixels(Html.Attr(m.Value, "width")), Html.Pixels(Html.Attr(m.Value, "height"))))
                Next
            Else
                Dim name = Regex.Escape(v)
                For Each m As Match In Regex.Matches(_clean, "<" & name & "\b[^>]*>(?:(.*?)</" & name & "\s*>)?", Html.Opts)
                    all.Add(New HTMLGenericElementClass(m.Value, m.Groups(1).Value))
                Next
            End If
            Return all
        End Function

        Private Function Absolute(href As String) As String
            Dim u As Uri = Nothing
            If _base IsNot Nothing AndAlso Uri.TryCreate(_base, href.Trim(), u) Then Return u.AbsoluteUri
            Return href
        End Function
    End Class

    ''' <summary>The regular-expression HTML reading the document uses.</summary>
    Friend Module Html
        Friend Const Opts As RegexOptions = RegexOptions.IgnoreCase Or RegexOptions.Singleline
        Private ReadOnly AttrRx As New Regex("([\w:.-]+)\s*=\s*(?:""([^""]*)""|'([^']*)'|([^\s>]+))", Opts)
        Private ReadOnly BlockRx As New Regex("</?(?:p|div|h[1-6]|li|ul|ol|dl|dt|dd|tr|table|blockquote|pre|hr|form|center|address|section|article|header|footer|nav|title)\b[^>]*>|<br\b[^>]*>", Opts)

        ''' <summary>The page without comments, scripts and styles, which are not part of what is shown.</summary>
        Function WithoutHidden(page As String) As String
            Dim s = Regex.Replace(page, "<!--.*?-->", "", Opts)
            Return Regex.Replace(s, "<(script|style|noscript)\b.*?</\1\s*>", "", Opts)
        End Function

        ''' <summary>The value of an attribute of a start tag, decoded; Nothing when the tag has none.</summary>
        Function Attr(tag As String, name As String) As String
            For Each m As Match In AttrRx.Matches(tag)
                If String.Equals(m.Groups(1).Value, name, StringComparison.OrdinalIgnoreCase) Then
                    Return WebUtility.HtmlDecode(m.Groups(2).Value & m.Groups(3).Value & m.Groups(4).Value)
                End If
            Next
            Return Nothing
        End Function

        ''' <summary>A width or height attribute in pixels ("120" or "120px"); 0 when absent or relative.</summary>
        Function Pixels(value As String) As Integer
            Dim m = Regex.Match(If(value, ""), "^\s*(\d+)\s*(px)?\s*$", Opts)
            Dim n As Integer
            If m.Success AndAlso Integer.TryParse(m.Groups(1).Value, n) Then Return n
            Return 0
        End Function

        Function Collapse(text As String) As String
            Return Regex.Replace(text, "\s+", " ").Trim()
        End Function

        ''' <summary>Readable text of some HTML: no scripts, styles or tags, lines broken at block tags.</summary>
        Function ToText(markup As String) As String
            Dim s = Regex.Replace(WithoutHidden(markup), "\s+", " ")
            s = BlockRx.Replace(s, vbLf)
            s = Regex.Replace(s, "</t[dh]\s*>", " ", Opts)
            s = Regex.Replace(s, "<[^>]*>", "")
            s = WebUtility.HtmlDecode(s)
            Dim lines As New List(Of String)
            For Each line In s.Split(ControlChars.Lf)
                line = Regex.Replace(line, " {2,}", " ").Trim(" "c)
                ' At most one blank line in a row.
                If line <> "" OrElse (lines.Count > 0 AndAlso lines(lines.Count - 1) <> "") Then lines.Add(line)
            Next
            Return String.Join(vbCrLf, lines).Trim()
        End Function
    End Module

    ''' <summary>Fetches what an address names, and turns page bytes into text.</summary>
    Friend Module Loader
        ''' <summary>
        ''' An address as the browser takes it: http(s) or file: URL, else a file path (backslashes allowed,
        ''' a #anchor after it dropped), else a host name to which http:// is added.
        ''' </summary>
        Function ToUri(address As String) As Uri
            Dim a = address.Trim()
            For Each scheme In {"http://", "https://", "file:"}
                If a.StartsWith(scheme, StringComparison.OrdinalIgnoreCase) Then Return New Uri(a)
            Next
            Dim p = If(Path.DirectorySeparatorChar = "/"c, a.Replace("\"c, "/"c), a)
            Dim hash = p.IndexOf("#"c)
            If hash >= 0 AndAlso Not File.Exists(p) Then p = p.Substring(0, hash)
            If File.Exists(p) OrElse Path.IsPathRooted(p) Then Return New Uri(Path.GetFullPath(p))
            Return New Uri("http://" & a)
        End Function

        ''' <summary>
        ''' The bytes at an address. finalUri gets the address answered (after redirects), contentType the
        ''' Content-Type header ("" for a file); started gets the web request, so that it can be aborted.
        ''' </summary>
        Function Fetch(address As Uri, ByRef finalUri As Uri, ByRef contentType As String, started As Action(Of WebRequest)) As Byte()
            finalUri = address
            contentType = ""
            If address.IsFile Then Return File.ReadAllBytes(address.LocalPath)
            If address.Scheme <> Uri.UriSchemeHttp AndAlso address.Scheme <> Uri.UriSchemeHttps Then
                Throw New NotSupportedException("Unsupported address: " & address.ToString())
            End If
            Dim request = DirectCast(WebRequest.Create(address), HttpWebRequest)
            request.UserAgent = "Mozilla/4.0 (compatible; MSIE 6.0; Windows NT 5.1)"
            request.Timeout = 30000
            started?.Invoke(request)
            Using response = DirectCast(request.GetResponse(), HttpWebResponse),
                  stream = response.GetResponseStream(),
                  copy As New MemoryStream()
                stream.CopyTo(copy)
                finalUri = response.ResponseUri
                contentType = If(response.ContentType, "")
                Return copy.ToArray()
            End Using
        End Function

        ''' <summary>Page text: charset from the Content-Type, else the page's meta charset, else UTF-8 (a BOM wins).</summary>
        Function Decode(bytes As Byte(), contentType As String) As String
            Dim charset = Regex.Match(If(contentType, ""), "charset\s*=\s*[""']?([\w.:-]+)", Html.Opts)
            If Not charset.Success Then
                Dim head = Encoding.ASCII.GetString(bytes, 0, Math.Min(bytes.Length, 4096))
                charset = Regex.Match(head, "<meta\b[^>]*charset\s*=\s*[""']?\s*([\w.:-]+)", Html.Opts)
            End If
            Dim enc As Encoding = New UTF8Encoding(False)
            If charset.Success Then
                Try
                    enc = Encoding.GetEncoding(charset.Groups(1).Value)
                Catch ex As ArgumentException
                End Try
            End If
            Using reader As New StreamReader(New MemoryStream(bytes), enc, True)
                Return reader.ReadToEnd()
            End Using
        End Function
    End Module

End Namespace
