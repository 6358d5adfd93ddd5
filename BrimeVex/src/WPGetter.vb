' Fetches one page at a time through a WebPage instance. DownloadPage passes it the stored URL and
' encoding, calls GetPage, then copies back the page's encoding and title. wpStatusHandler turns
' WebPage status reports into a PageDownloaded event carrying the URL and a success flag.
Imports SHDocVw
Imports mshtml

Public Class WPGetter
    Event PageDownloaded(ByVal url As String, ByVal result As Boolean)
    Public WithEvents wp As New WebPage(WebPage.wpStatus.RequestCancelled)
    Public PageTitle As String
    Private _URL As String
    Private _Encoding As String
    Private status As Integer
    Public Property URL() As String
        Get
            Return _URL
        End Get
        Set(ByVal Value As String)
            _URL = Value
        End Set
    End Property

    Public Property Encoding() As String
        Get
            Return _Encoding
        End Get
        Set(ByVal Value As String)
            _Encoding = Value
        End Set
    End Property


    Public Sub DownloadPage()
        ' The handler is attached once however often a page is downloaded.
        RemoveHandler wp.WebAction, AddressOf wpStatusHandler
        AddHandler wp.WebAction, AddressOf wpStatusHandler
        wp.PresetEncoding = _Encoding
        wp.URL = _URL
        wp.GetPage()
        ' The encoding wp reports replaces the stored one, so the next DownloadPage presets it.
        _Encoding = wp.EncodingOnPage
        PageTitle = wp.PageTitle
    End Sub

    Public Sub wpStatusHandler(ByVal status As Integer)
        ' Only SiteDecoded (true) and RequestCancelled (false) raise PageDownloaded; any other
        ' status is ignored.
        If status = WebPage.wpStatus.SiteDecoded Then
            RaiseEvent PageDownloaded(_URL, True)
        End If
        If status = WebPage.wpStatus.RequestCancelled Then
            RaiseEvent PageDownloaded(_URL, False)
        End If
    End Sub

End Class
