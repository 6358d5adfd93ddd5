' Stand-in for AxSHDocVw, the Windows Forms wrapper of the IE WebBrowser ActiveX control
' (AxWebBrowser and its event-argument classes). No COM or IE here, and no renderer: the control is
' a plain Control (an AxHost can't be shown under Mono) that really loads the page (see mshtml.vb),
' parses it into an mshtml document, and shows the page's title and text in a read-only text box.
Option Strict On

Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Net
Imports System.Threading
Imports System.Windows.Forms
Imports mshtml

Namespace AxSHDocVw

    Public Class DWebBrowserEvents2_DocumentCompleteEvent
        Public pDisp As Object
        Public uRL As Object

        Public Sub New(pDisp As Object, uRL As Object)
            Me.pDisp = pDisp
            Me.uRL = uRL
        End Sub
    End Class

    Public Class DWebBrowserEvents2_NavigateComplete2Event
        Public pDisp As Object
        Public uRL As Object

        Public Sub New(pDisp As Object, uRL As Object)
            Me.pDisp = pDisp
            Me.uRL = uRL
        End Sub
    End Class

    Public Class DWebBrowserEvents2_StatusTextChangeEvent
        Public text As String

        Public Sub New(text As String)
            Me.text = text
        End Sub
    End Class

    ''' <summary>Only declared: the stand-in never raises UpdatePageStatus (IE raises it while printing).</summary>
    Public Class DWebBrowserEvents2_UpdatePageStatusEvent
        Public pDisp As Object
        Public nPage As Object
        Public fDone As Object

        Public Sub New(pDisp As Object, nPage As Object, fDone As Object)
            Me.pDisp = pDisp
            Me.nPage = nPage
            Me.fDone = fDone
        End Sub
    End Class

    Public Delegate Sub DWebBrowserEvents2_DocumentCompleteEventHandler(sender As Object, e As DWebBrowserEvents2_DocumentCompleteEvent)
    Public Delegate Sub DWebBrowserEvents2_NavigateComplete2EventHandler(sender As Object, e As DWebBrowserEvents2_NavigateComplete2Event)
    Public Delegate Sub DWebBrowserEvents2_StatusTextChangeEventHandler(sender As Object, e As DWebBrowserEvents2_StatusTextChangeEvent)
    Public Delegate Sub DWebBrowserEvents2_UpdatePageStatusEventHandler(sender As Object, e As DWebBrowserEvents2_UpdatePageStatusEvent)

    ''' <summary>
    ''' The browser. Navigate and Navigate2 return at once; the page loads on a pool thread, and the events
    ''' come later on the UI thread, in the order DownloadBegin, StatusTextChange, NavigateComplete2,
    ''' DownloadComplete, DocumentComplete. A page that can't be loaded completes with an empty document
    ''' and the reason in StatusText.
    ''' </summary>
    Public Class AxWebBrowser
        Inherits Control
        Implements ISupportInitialize

        Public Event DocumentComplete As DWebBrowserEvents2_DocumentCompleteEventHandler
        Public Event NavigateComplete2 As DWebBrowserEvents2_NavigateComplete2EventHandler
        Public Event StatusTextChange As DWebBrowserEvents2_StatusTextChangeEventHandler
        Public Event UpdatePageStatus As DWebBrowserEvents2_UpdatePageStatusEventHandler
        Public Event DownloadBegin As EventHandler
        Public Event DownloadComplete As EventHandler

        Private ReadOnly _view As New TextBox With {
            .Multiline = True, .ReadOnly = True, .WordWrap = True, .ScrollBars = ScrollBars.Vertical}
        Private ReadOnly _history As New List(Of String)
        Private _historyIndex As Integer = -1
        Private _generation As Integer          ' a new navigation or Stop makes earlier loads stale
        Private _request As WebRequest          ' the web request under way, for Stop
        Private _context As SynchronizationContext
        Private ReadOnly _waiting As New List(Of Action)  ' posted before the handle existed
        Private _ready As Boolean

        Public Sub New()
            Controls.Add(_view)
            _view.Dock = DockStyle.Fill
            ' Mono gives the text box back its own height when its window is made, without laying out again.
            AddHandler _view.SizeChanged, Sub() If _view.Size <> ClientSize Then PerformLayout()
        End Sub

        Public Property ContainingControl As ContainerControl

        ''' <summary>Kept, not used: there is no ActiveX state to restore. Nothing is fine.</summary>
        Public Property OcxState As AxHost.State

        ''' <summary>The mshtml.HTMLDocumentClass of the last page completed; Nothing before any.</summary>
        Public ReadOnly Property Document As Object

        ''' <summary>The address of the last page completed, as it was passed to Navigate; "" before any.</summary>
        Public ReadOnly Property LocationURL As String = ""

        Public ReadOnly Property StatusText As String = ""

        Public Sub Navigate(URL As String)
            Start(URL, True)
        End Sub

        Public Sub Navigate2(URL As Object)
            Start(If(URL Is Nothing, "", URL.ToString()), True)
        End Sub

        Public Sub GoBack()
            If _historyIndex <= 0 Then Throw New InvalidOperationException("There is no page to go back to.")
            _historyIndex -= 1
            Start(_history(_historyIndex), False)
        End Sub

        Public Sub GoForward()
            If _historyIndex < 0 OrElse _historyIndex >= _history.Count - 1 Then
                Throw New InvalidOperationException("There is no page to go forward to.")
            End If
            _historyIndex += 1
            Start(_history(_historyIndex), False)
        End Sub

        ''' <summary>Cancels a load still pending: none of its remaining events fire.</summary>
        Public Sub [Stop]()
            Interlocked.Increment(_generation)
            Interlocked.Exchange(_request, Nothing)?.Abort()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        ''' <summary>
        ''' An address that is not a URL (empty, or one Uri can't parse) is not navigated to: the page shown
        ''' and LocationURL stay, and the reason goes to StatusText.
        ''' </summary>
        Private Sub Start(address As String, addToHistory As Boolean)
            address = If(address, "")
            Dim current = SynchronizationContext.Current
            _context = If(TypeOf current Is WindowsFormsSynchronizationContext, current, Nothing)
            Dim page As Uri
            Try
                page = Loader.ToUri(address)
            Catch ex As UriFormatException
                Post(Volatile.Read(_generation), Sub()
                                                      _StatusText = ex.Message
                                                      RaiseEvent StatusTextChange(Me, New DWebBrowserEvents2_StatusTextChangeEvent(ex.Message))
                                                  End Sub)
                Return
            End Try
            [Stop]()
            Dim generation = Volatile.Read(_generation)
            Post(generation, Sub() RaiseEvent DownloadBegin(Me, EventArgs.Empty))
            ThreadPool.QueueUserWorkItem(Sub(state) Load(address, page, generation, addToHistory))
        End Sub

        ' On a pool thread.
        Private Sub Load(address As String, page As Uri, generation As Integer, addToHistory As Boolean)
            Dim doc As HTMLDocumentClass
            Dim status As String
            Try
                Dim answered As Uri = Nothing
                Dim contentType As String = Nothing
                Dim bytes = Loader.Fetch(page, answered, contentType, Sub(r) _request = r)
                doc = New HTMLDocumentClass(Loader.Decode(bytes, contentType), answered, AddressOf SelectedText)
                status = "Done"
            Catch ex As Exception
                doc = New HTMLDocumentClass("", Nothing, AddressOf SelectedText)
                status = ex.Message
            End Try
            Post(generation, Sub() Complete(address, doc, status, addToHistory))
        End Sub

        Private Sub Complete(address As String, doc As HTMLDocumentClass, status As String, addToHistory As Boolean)
            _request = Nothing
            If addToHistory Then
                _history.RemoveRange(_historyIndex + 1, _history.Count - _historyIndex - 1)
                _history.Add(address)
                _historyIndex = _history.Count - 1
            End If
            _Document = doc
            _LocationURL = address
            _StatusText = status
            Dim text = doc.body.innerText
            If doc.documentElement.outerHTML = "" Then text = status
            _view.Text = If(doc.Title = "", "", doc.Title & vbCrLf & vbCrLf) & text
            _view.Select(0, 0)

            RaiseEvent StatusTextChange(Me, New DWebBrowserEvents2_StatusTextChangeEvent(status))
            RaiseEvent NavigateComplete2(Me, New DWebBrowserEvents2_NavigateComplete2Event(Me, address))
            RaiseEvent DownloadComplete(Me, EventArgs.Empty)
            RaiseEvent DocumentComplete(Me, New DWebBrowserEvents2_DocumentCompleteEvent(Me, address))
        End Sub

        Private Function SelectedText() As String
            Return If(_view.SelectedText, "")
        End Function

        ''' <summary>
        ''' Runs a step of a navigation later on the UI thread, unless the navigation was stopped or
        ''' superseded by then. Through the UI thread's WindowsFormsSynchronizationContext when the
        ''' navigation was started under one; else through this control's handle, and steps posted
        ''' before the handle exists wait for it.
        ''' </summary>
        Private Sub Post(generation As Integer, action As Action)
            Dim run As Action = Sub()
                                    If generation = Volatile.Read(_generation) AndAlso Not IsDisposed Then action()
                                End Sub
            Dim context = _context
            If context IsNot Nothing Then
                context.Post(Sub(state) run(), Nothing)
                Return
            End If
            SyncLock _waiting
                If Not _ready Then
                    _waiting.Add(run)
                    Return
                End If
                Try
                    BeginInvoke(run)
                Catch ex As InvalidOperationException  ' the handle went meanwhile
                End Try
            End SyncLock
        End Sub

        Protected Overrides Sub OnHandleCreated(e As EventArgs)
            MyBase.OnHandleCreated(e)
            SyncLock _waiting
                _ready = True
                For Each run In _waiting
                    BeginInvoke(run)
                Next
                _waiting.Clear()
            End SyncLock
        End Sub

        Protected Overrides Sub OnHandleDestroyed(e As EventArgs)
            SyncLock _waiting
                _ready = False
            End SyncLock
            MyBase.OnHandleDestroyed(e)
        End Sub
    End Class

End Namespace
