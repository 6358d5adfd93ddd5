''' <summary>
''' WPGetter fetches a page through its WebPage and reports each download by PageDownloaded.
''' </summary>
Public Class PageGetterTests

    <Fact>
    Public Sub EachDownloadIsReportedOnceAndAMissingPageRetriedThenCancelledAsCancelled()
        Dim folder As String = NewWorkFolder()
        File.WriteAllText(Path.Combine(folder, "page.html"), "<html><head><title>One</title></head><body>One</body></html>")
        Dim g As New WPGetter
        Dim results As New Collections.Generic.List(Of Boolean)
        AddHandler g.PageDownloaded, Sub(url As String, result As Boolean) results.Add(result)
        g.URL = Path.Combine(folder, "page.html")
        g.DownloadPage()
        ' A second download of the same URL is reported again, one True for each call.
        g.DownloadPage()
        Assert.Equal(New Boolean() {True, True}, results.ToArray())

        Dim answers As New Collections.Generic.Queue(Of DialogResult)(New DialogResult() {DialogResult.Retry, DialogResult.Cancel})
        ' The answers are dequeued in turn, Retry and then Cancel; a third dialog would find the
        ' queue empty and throw.
        Dim answer As Timer = Answering("MessageBoxForm", Sub(box) box.DialogResult = answers.Dequeue())
        g.URL = Path.Combine(folder, "gone.html")
        g.DownloadPage()
        answer.Stop()
        ' The missing page, retried once and then cancelled, adds one False.
        Assert.Equal(New Boolean() {True, True, False}, results.ToArray())
    End Sub
End Class
