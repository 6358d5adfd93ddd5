' Shows a single web page in an embedded browser control. PageToView must be set before the form
' loads. Load then navigates there, and the caption is set from the page title again each time a
' document completes.
Imports AxSHDocVw
Imports SHDocVw
Imports mshtml

Partial Public Class OnePageBrowser
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private _URL As String
    Property PageToView() As String
        Get
            PageToView = _URL
        End Get
        Set(ByVal Value As String)
            _URL = Value
        End Set

    End Property


    Private Sub OnePageBrowser_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Any failure during navigation or while reading the title is ignored, so the form keeps
        ' its default caption.
        Try
            AxWebBrowser1.Navigate(_URL)
            Me.Text = "OnePageBrowser - " & AxWebBrowser1.Document.Title
        Catch ex As Exception

        End Try

    End Sub


    Private Sub AxWebBrowser1_DocumentComplete(ByVal sender As Object, ByVal e As AxSHDocVw.DWebBrowserEvents2_DocumentCompleteEvent) Handles AxWebBrowser1.DocumentComplete
        Me.Text = "OnePageBrowser - " & AxWebBrowser1.Document.Title

    End Sub


End Class
