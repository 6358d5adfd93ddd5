' Runs one download task per instance, chosen by the DlType given to the constructor. Depending on
' the type, it saves a web page with its src and href values made absolute, hands rich-text
' clipping to an ACLThread, explores a page through a WebPage and queues the links whose extension
' matches the site's download types, or saves a single file or picture with retries. dlStart
' dispatches on the type, and each path records its progress in DLDstatus and reports an outcome
' by raising dlCompleted. FileDownloader and PictureGetter share the CopyData helpers, which
' stream the body in BuffSize chunks and keep FileSize, BytesDLD and DownloadSpeed current. After
' completion, callers read follow-up work from the NewFiles and URLtoChase queues.
Imports System.Web
Imports System.Web.UI
Imports System.Text.RegularExpressions
Imports System.Threading
Imports Microsoft.VisualBasic

Public Class dlThread
    ''' <summary>
    ''' ChaseNext and ExploreHTM both run AutoExplore; ChaseNext additionally queues the link whose
    ''' text equals LinkLabel.
    ''' </summary>
    Public Enum DlType
        ClipRTF
        ClipHTM
        FileDownload
        ExploreHTM
        ChaseNext
    End Enum
    ''' <summary>
    ''' Waiting is the value set by the constructor; the download paths end on values such as
    ''' Completed, Failed, SiteNotResponding, InvalidFormat or PictureTooSmall.
    ''' </summary>
    Public Enum DLstatus
        Started
        Connecting
        Connected
        Downloading
        TextClipped
        DownloadingFiles
        Completed
        PictureTooSmall
        InvalidFormat
        SiteNotResponding
        Failed
        DuplicateURL
        Retry
        Analyzing
        Expanding
        Chasing
        Waiting
        Queued
    End Enum
    ''' <summary>
    ''' The arguments carry ID, LVline and DldType, so one handler can tell which task ended.
    ''' </summary>
    Public Event dlCompleted(ByVal sender As Object, ByVal e As dlCompletedEventArgs)
    Private _threadID As Integer
    ''' <summary>
    ''' Row number handed back unchanged in dlCompletedEventArgs.
    ''' </summary>
    Private _LVline As Integer
    Private _dlType As dlType
    Private _url, _referer, _linkLabel, _filePath As String
    Private _site As Site
    Private _dlStatus As DLstatus
    Private _dlDone As Boolean
    ''' <summary>
    ''' _fileSize holds the response ContentLength, and CopyData reports success only when _bytesDLD
    ''' reaches it; _bytesDLD grows chunk by chunk while a copy runs.
    ''' </summary>
    Private _fileSize, _bytesDLD As Integer
    Private _Dlspeed As Double
    ''' <summary>
    ''' Chunk size for each CopyData read; the constructor leaves it at zero, so it must be set
    ''' before a download that expects data.
    ''' </summary>
    Private _buffSize As Integer
    Private _pictureWidth, _pictureHeight As Integer
    Private _timeOut As Integer
    ''' <summary>
    ''' _maxTries bounds connection attempts and failed reads; _tries reports how many were used.
    ''' </summary>
    Private _tries, _maxTries As Integer
    Private _readOK As Boolean

    ''' <summary>
    ''' Stored as the first item of every NewFiles entry, so each queued link carries the value the
    ''' caller put here.
    ''' </summary>
    Private _AEXref As String
    'Property for post-processing
    Private _newFiles As New Queue
    ''' <summary>
    ''' Filled only for ChaseNext, with at most one HREF per explore: the first link whose text
    ''' equals LinkLabel.
    ''' </summary>
    Private _URLtoChase As New Queue

    Public Property ID() As Integer
        Get
            Return _threadID
        End Get
        Set(ByVal Value As Integer)
            _threadID = Value
        End Set
    End Property
    Public Property LVline() As Integer
        Get
            Return _LVline
        End Get
        Set(ByVal Value As Integer)
            _LVline = Value
        End Set
    End Property
    Public Property DldType() As dlType
        Get
            Return _dlType
        End Get
        Set(ByVal Value As dlType)
            _dlType = Value
        End Set
    End Property
    Public Property URL() As String
        Get
            Return _url
        End Get
        Set(ByVal Value As String)
            _url = Value
        End Set
    End Property
    Public Property LinkLabel() As String
        Get
            Return _linkLabel
        End Get
        Set(ByVal Value As String)
            _linkLabel = Value
        End Set
    End Property
    Public Property Referer() As String
        Get
            Return _referer
        End Get
        Set(ByVal Value As String)
            _referer = Value
        End Set

    End Property
    Public Property FilePath() As String
        Get
            Return _filePath
        End Get
        Set(ByVal Value As String)
            _filePath = Value
        End Set
    End Property
    Public Property DLSite() As Site
        Get
            Return _site
        End Get
        Set(ByVal Value As Site)
            _site = Value
        End Set
    End Property
    Public Property DLDstatus() As DLstatus
        Get
            Return _dlStatus
        End Get
        Set(ByVal Value As DLstatus)
            _dlStatus = Value
        End Set
    End Property
    ReadOnly Property FileSize() As Integer
        Get
            Return _fileSize
        End Get
    End Property
    ReadOnly Property DownloadSpeed() As Double
        Get
            Return _Dlspeed
        End Get
    End Property
    ReadOnly Property TryCount() As Integer
        Get
            Return _tries
        End Get
    End Property
    ReadOnly Property PictureWidth() As Integer
        Get
            Return _pictureWidth
        End Get
    End Property
    ReadOnly Property PictureHeight() As Integer
        Get
            Return _pictureHeight
        End Get
    End Property
    Public Property DlDone() As Boolean
        Get
            Return _dlDone
        End Get
        Set(ByVal Value As Boolean)
            _dlDone = Value
        End Set
    End Property
    ReadOnly Property BytesDLD() As Integer
        Get
            Return _bytesDLD
        End Get
    End Property
    Property BuffSize() As Integer
        Get
            Return _buffSize
        End Get
        Set(ByVal Value As Integer)
            _buffSize = Value
        End Set
    End Property
    Property TimeOut() As Integer
        Get
            Return _timeOut
        End Get
        Set(ByVal Value As Integer)
            _timeOut = Value
        End Set
    End Property
    Property MaxTries() As Integer
        Get
            Return _maxTries
        End Get
        Set(ByVal Value As Integer)
            _maxTries = Value
        End Set
    End Property

    ''' <summary>
    ''' SyncLock Me covers only returning the reference; enqueue and dequeue calls on the returned
    ''' Queue are not done under this lock.
    ''' </summary>
    ReadOnly Property URLtoChase() As Queue
        Get
            SyncLock Me
                Return _URLtoChase
            End SyncLock
        End Get
    End Property
    ReadOnly Property NewFiles() As Queue
        Get
            SyncLock Me
                Return _newFiles
            End SyncLock
        End Get
    End Property

    Property AEXref() As String
        Get
            Return _AEXref
        End Get
        Set(ByVal Value As String)
            _AEXref = Value
        End Set
    End Property

    ''' <summary>
    ''' Maps the type text to DlType by exact match; any other text leaves _dlType at its default,
    ''' ClipRTF. BuffSize and MaxTries stay zero here, and a MaxTries of zero still allows one
    ''' connection attempt.
    ''' </summary>
    Sub New(ByVal id As Integer, ByVal dlType As String, ByVal row As Integer)
        MyBase.New()
        _threadID = id
        _LVline = row
        If dlType = "ClipRTF" Then _dlType = dlThread.DlType.ClipRTF
        If dlType = "ClipHTM" Then _dlType = dlThread.DlType.ClipHTM
        If dlType = "ChaseNext" Then _dlType = dlThread.DlType.ChaseNext
        If dlType = "ExploreHTM" Then _dlType = dlThread.DlType.ExploreHTM
        If dlType = "FileDownload" Then _dlType = dlThread.DlType.FileDownload

        _dlStatus = DLstatus.Waiting
        _dlDone = False
        _tries = 0
        _fileSize = 0
        _bytesDLD = 0
        _timeOut = 100000

    End Sub
    ''' <summary>
    ''' Only the ClipRTF branch returns before the work is done: it shows the ACLThread, and
    ''' completion arrives later through rtfCompleted.
    ''' </summary>
    Sub dlStart()
        Dim aRTFcliphtml As ACLThread
        Dim ext As String
        System.Diagnostics.Debug.WriteLine("Task ID :" & _threadID & ", " & _linkLabel & ", " & _
        System.IO.Path.GetFileName(FilePath) & " entering thread")
        Select Case _dlType
            Case DlType.ChaseNext
                AutoExplore()
            Case DlType.ClipHTM
                ClipHTM()
            Case DlType.ClipRTF
                aRTFcliphtml = New ACLThread
                aRTFcliphtml.ID = _threadID
                aRTFcliphtml.ACLurl = _url
                aRTFcliphtml.ACLfPath = _filePath
                aRTFcliphtml.ACLsite = _site
                aRTFcliphtml.LVline = _LVline
                AddHandler aRTFcliphtml.ACLCompleted, AddressOf rtfCompleted
                aRTFcliphtml.tc = Me
                aRTFcliphtml.Show()
            Case DlType.ExploreHTM
                AutoExplore()
            Case DlType.FileDownload
                ext = System.IO.Path.GetExtension(_url).ToUpper

                If ext = ".JPG" Or ext = ".GIF" Or ext = ".BMP" Or ext = ".JPEG" Then
                    'Pictures are downloaded based on the size paramatered in the sites section
                    PictureGetter(_site.MinimumPictureWidth, _site.MinimumPictureHeight)
                Else
                    FileDownloader()
                End If
        End Select

    End Sub

    ''' <summary>
    ''' The id and line arguments are ignored; the event always carries this task's own ID and row.
    ''' </summary>
    Sub rtfCompleted(ByVal id As Integer, ByVal line As Integer)
        'Importing from aRTFcliphtm -> dlThread is complete
        RaiseEvent dlCompleted(Me, New dlCompletedEventArgs(_threadID, _LVline, _dlType))
    End Sub

    ''' <summary>
    ''' Fetches the page into memory, decodes it, rewrites relative src and then href values against
    ''' the page URL, and writes the result to FilePath. Any exception inside the Try shows a
    ''' message box, sets Failed and still raises dlCompleted.
    ''' </summary>
    Sub ClipHTM()
        Dim outFile As IO.StreamWriter
        Dim inStream As System.IO.MemoryStream
        Dim s As String
        Dim sr As System.IO.StreamReader
        Dim outStream As System.IO.FileStream

        Dim myWebRequest As System.Net.WebRequest
        Dim myWebResponse As System.Net.WebResponse

        inStream = New System.IO.MemoryStream
        ' The output file is created before the request is sent, so a failed request leaves an
        ' empty file; an exception from File.Open itself is not caught and no dlCompleted is
        ' raised.
        outStream = System.IO.File.Open(_filePath, IO.FileMode.Create, IO.FileAccess.Write)
        Try
            _dlStatus = DLstatus.Connecting
            myWebRequest = System.Net.WebRequest.Create(_url)
            myWebRequest.Method = "GET"
            myWebResponse = myWebRequest.GetResponse()

            ' _fileSize is never set on this path, so its value, zero from the constructor, makes
            ' any body length count as complete; the return value is not checked.
            Call CopyData(myWebResponse.GetResponseStream, inStream)
            inStream.Seek(0, System.IO.SeekOrigin.Begin)
            sr = New System.IO.StreamReader(inStream)
            ' This first pass uses the reader's default decoding, only so that GetPageEncoding can
            ' inspect the text.
            s = sr.ReadToEnd

            Dim sb As New System.Text.StringBuilder

            'Look for file names and build new url based off current address and create new string.
            'Use string builder to handle new string

            'First change all relative links to absolute links
            Dim pageUri As system.Uri
            Dim page As New WebPage(WebPage.wpStatus.LinkExtracted)
            Dim encoding As System.Text.Encoding
            ' If GetPageEncoding throws, s keeps the first decoding and the output is written as
            ' UTF-8.
            Try
                encoding = page.GetPageEncoding(s)

                'Rewind the stream and read the page again
                inStream.Seek(0, System.IO.SeekOrigin.Begin)
                Dim encodedReader As New System.IO.StreamReader(inStream, encoding)
                s = encodedReader.ReadToEnd
                encodedReader.Close()
            Catch ex As Exception
                'GetPageEncoding must have failed. Default to UTF8
                encoding = System.Text.Encoding.UTF8
            End Try
            pageUri = New system.Uri(_url)
            ' Captures only double-quoted src values; single-quoted or unquoted attributes are
            ' left as they are.
            Dim sIMG As String = "src\s*=\s*""(?<match>[^""]+)"""
            Dim rImg As New Regex(sIMG, RegexOptions.IgnoreCase Or RegexOptions.Compiled)
            Dim srcMatch As Match = rImg.Match(s)
            Dim oldpos1 As Integer = 0
            Dim newUrl As Uri
            While srcMatch.Success
                If page.isURL(srcMatch.Groups(1).Value) = False Then
                    newUrl = New Uri(pageUri, srcMatch.Groups(1).Value)
                    Console.WriteLine("{0} - {1}, {2} ==> {3}", srcMatch.Groups(1).Index, srcMatch.Groups(1).Length, srcMatch.Groups(1).Value, newurl)
                    sb.Append(s.Substring(oldpos1, srcMatch.Groups(1).Index - oldpos1) & newUrl.ToString)
                    oldpos1 = srcMatch.Groups(1).Index + srcMatch.Groups(1).Length
                End If
                srcMatch = srcMatch.NextMatch
            End While
            ' Appends everything after the last replaced value, or the whole page if nothing was
            ' replaced.
            sb.Append(s.Substring(oldpos1, s.Length - oldpos1))

            ' s now holds the src-rewritten page, and sb is emptied so that the href pass rebuilds
            ' from it.
            s = Nothing
            s = sb.ToString
            sb.Remove(0, sb.Length)
            'Then relative href to absolute
            Dim oldPos As Integer = 0
            Dim sREF As String = "href\s*=\s*""(?<match>[^""]+)"""
            Dim rRef As New Regex(sREF, RegexOptions.IgnoreCase Or RegexOptions.Compiled)
            Dim refMatch As Match = rRef.Match(s)
            Dim newUrl2 As Uri
            While refMatch.Success
                If page.isURL(refMatch.Groups(1).Value) = False Then
                    newUrl2 = New Uri(pageUri, refMatch.Groups(1).Value)
                    sb.Append(s.Substring(oldpos, refMatch.Groups(1).Index - oldpos) & newUrl2.ToString)
                    oldpos = refMatch.Groups(1).Index + refMatch.Groups(1).Length
                End If
                refMatch = refMatch.NextMatch
            End While
            sb.Append(s.Substring(oldpos, s.Length - oldpos))


            ' Writes with the encoding used for decoding, so the saved bytes follow the page's
            ' detected charset.
            outFile = New System.IO.StreamWriter(outStream, encoding)
            outFile.Write(sb.ToString)
            outFile.Flush()
            outStream.Close()
            inStream.Close()
            _dlStatus = DLstatus.Completed

            RaiseEvent dlCompleted(Me, New dlCompletedEventArgs(_threadID, _LVline, _dlType))

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, _
                  "Error while writing on " & _filePath)
            _dlStatus = DLstatus.Failed
            RaiseEvent dlCompleted(Me, New dlCompletedEventArgs(_threadID, _LVline, _dlType))

        Finally
            If Not outStream Is Nothing Then outStream.Close()
            ' myWebResponse is Nothing when the request failed before a response arrived, so the
            ' check skips the close.
            If Not myWebResponse Is Nothing Then myWebResponse.GetResponseStream.Close()
        End Try


    End Sub
    ''' <summary>
    ''' WebPage used by AutoExplore; its WebAction event is wired through AddHandler inside
    ''' AutoExplore.
    ''' </summary>
    Private WithEvents wp As New WebPage(WebPage.wpStatus.RequestCancelled)
    ''' <summary>
    ''' Starts the page fetch and returns at once; the outcome arrives through AEXwpStatusHandler,
    ''' which raises dlCompleted. AddHandler runs on every call, attaching one more handler each
    ''' time.
    ''' </summary>
    Sub AutoExplore()
        _dlDone = False
        AddHandler wp.WebAction, AddressOf AEXwpStatusHandler
        wp.URL = _url
        wp.PresetEncoding = "Default"

        System.Diagnostics.Debug.WriteLine("_threadID: " & _threadID & "Entering GetPage()")
        wp.GetPage()
    End Sub

    ''' <summary>
    ''' Only SiteDecoded and RequestCancelled end the task; any other status is ignored.
    ''' </summary>
    Sub AEXwpStatusHandler(ByVal status As Integer)
        'Called whenever a wp event is triggered
        If status = WebPage.wpStatus.SiteDecoded Then
            ' Runs on SiteDecoded: it queues the chase link and the matching files, then sets
            ' Completed and raises dlCompleted.
            System.Diagnostics.Debug.WriteLine("_threadID: " & _threadID & "Site decoded")
            Dim Labels As New ArrayList
            Dim HREFs As New ArrayList
            ' The new ArrayLists are replaced by wp's lists, and Labels(i) is treated as the text
            ' of link HREFs(i).
            HREFs = wp.LinkHREFs
            Labels = wp.LinkText

            'First push the appropriate url into the chase queue - relative path is added again.
            If _dlType = DlType.ChaseNext Then
                Dim i As Integer
                ' Only the first exact text match is queued. With labels Prev, Next, Next and
                ' LinkLabel Next, only the HREF at index 1 goes into URLtoChase.
                For i = 0 To Labels.Count - 1
                    System.Diagnostics.Debug.WriteLine("Labels found: " & Labels(i).ToString)
                    If Labels(i).ToString = _linkLabel Then
                        _URLtoChase.Enqueue(HREFs(i).ToString)
                        Exit For
                    End If
                Next
            End If

            If Not HREFs Is Nothing Then
                Dim ext As String
                Dim j, t As Integer
                _dlStatus = DLstatus.Analyzing
                System.Diagnostics.Debug.WriteLine("LinksCount for " & _linkLabel & " = " & HREFs.Count)
                'Complete href are returned as values and can't be used as keys to assess their extension.
                For j = 0 To HREFs.Count - 1
                    ext = IO.Path.GetExtension(HREFs(j).ToString)
                    For t = 0 To _site.DownloadFifleType.Length - 1
                        If _site.DownloadFifleType(t).Trim = ext.Trim Then
                            Dim al As ArrayList
                            al = New ArrayList
                            al.Add(_AEXref)
                            al.Add(HREFs(j))
                            _newFiles.Enqueue(al)
                        End If
                    Next
                Next

            End If

            ' Applies the same filter and the same entry format to wp.SrcLinks.
            If Not wp.SrcLinks Is Nothing Then
                Dim ext As String
                Dim i, t As Integer
                _dlStatus = DLstatus.Analyzing
                System.Diagnostics.Debug.WriteLine("SRC count = " & wp.SrcLinks.Count)
                'Complete href are returned as values and can't be used as keys to assess their extension.
                For i = 0 To wp.SrcLinks.Count - 1
                    ext = IO.Path.GetExtension(wp.SrcLinks(i).ToString)
                    For t = 0 To _site.DownloadFifleType.Length - 1
                        If _site.DownloadFifleType(t).Trim = ext.Trim Then
                            Dim al As ArrayList
                            al = New ArrayList
                            al.Add(_AEXref)
                            al.Add(wp.SrcLinks(i))
                            _newFiles.Enqueue(al)
                        End If
                    Next
                Next

            End If

            ' Completed is set even when no link matched; callers read NewFiles and URLtoChase
            ' after this event.
            _dlStatus = DLstatus.Completed
            System.Diagnostics.Debug.WriteLine("_threadID: " & _threadID & " exitintg thread.")
            RaiseEvent dlCompleted(Me, New dlCompletedEventArgs(_threadID, _LVline, _dlType))
        ElseIf status = WebPage.wpStatus.RequestCancelled Then
            ' A cancelled request ends the task as Failed, and the queues are left as they were.
            _dlStatus = DLstatus.Failed
            System.Diagnostics.Debug.WriteLine("_threadID: " & _threadID & " exitintg from back door.")
            RaiseEvent dlCompleted(Me, New dlCompletedEventArgs(_threadID, _LVline, _dlType))
        End If
    End Sub

    ''' <summary>
    ''' Uses two retry loops. The inner loop seeks a response and sleeps one second after each
    ''' failure; respTry is never reset, so MaxTries+1 bounds connection attempts across all rounds.
    ''' The outer loop repeats after a short read, up to MaxTries+1 read failures, with a 30-second
    ''' pause. Example with MaxTries 2: connect, short read, reconnect, short read, reconnect, short
    ''' read; readError reaches 3, and the task ends Failed. dlCompleted is raised at the end in
    ''' every case that reaches it.
    ''' </summary>
    Sub FileDownloader()
        _dlStatus = DLstatus.Connecting
        System.Diagnostics.Debug.WriteLine("Task #" & _threadID & "passed FileDownloader")
        Dim inFile As IO.FileStream 'sent out to CopyData
        Dim myHttpWebRequest As System.Net.HttpWebRequest
        Dim myHttpWebResponse As System.Net.HttpWebResponse
        Dim respTry, readError As Integer
        Dim respOK, readDone As Boolean

        respOK = False
        readDone = False
        respTry = 0
        readError = 0
        Do While readDone = False And readError <= _maxTries
            Do While respOK = False And respTry <= _maxTries
                Try
                    respTry += 1
                    myHttpWebRequest = System.Net.WebRequest.Create(_url)
                    myHttpWebRequest.KeepAlive = False
                    myHttpWebRequest.Referer = _referer
                    myHttpWebRequest.Method = "GET"
                    myHttpWebResponse = myHttpWebRequest.GetResponse()
                    respOK = True
                    _dlStatus = DLstatus.Connected
                    Exit Do
                Catch ex As Exception
                    System.Diagnostics.Debug.WriteLine(ex.Message & "while getting (file) Resp from " & _url)
                End Try
                Thread.Sleep(1000)
                myHttpWebRequest.Timeout *= 1
            Loop
            'This is either timed out or actually got a response
            _tries = respTry
            If respOK = False Then
                'This site is not responding properly, and will be ignored
                _dlStatus = DLstatus.SiteNotResponding
                Exit Do

            Else
                ' This compares the ContentLength kept from the previous round, which is -1 when a
                ' response gave no length. A retry after such a response therefore ends as
                ' InvalidFormat.
                If _fileSize < 0 Then
                    'Site is sending bad parameters
                    _dlStatus = DLstatus.InvalidFormat
                    Exit Do
                Else
                    _fileSize = myHttpWebResponse.ContentLength
                    _bytesDLD = 0
                    _dlStatus = DLstatus.DownloadingFiles
                    Try
                        ' If the file cannot be opened, readError is set to MaxTries, so the next
                        ' read failure lifts it past the limit and no further round runs.
                        inFile = IO.File.Open(_filePath, IO.FileMode.Create, IO.FileAccess.Write)
                    Catch ex As Exception
                        MsgBox(ex.Message & "Error while writing to " & _filePath)
                        readError = _maxTries
                        _dlStatus = DLstatus.Failed
                    End Try
                    ' Closes the file and the response only on a complete copy; Exit Do leaves the
                    ' outer loop with Completed.
                    If CopyData(myHttpWebResponse.GetResponseStream, inFile) Then
                        inFile.Close()
                        myHttpWebResponse.Close()
                        _readOK = True
                        _dlStatus = DLstatus.Completed
                        Exit Do
                    Else
                        If Not inFile Is Nothing Then inFile.Close()
                        System.Diagnostics.Debug.WriteLine("Read failed")

                        ' The partial file is deleted before the next round. The 30-second pause
                        ' happens even after the last allowed failure.
                        If IO.File.Exists(_filePath) Then IO.File.Delete(_filePath)
                        If Not myHttpWebResponse Is Nothing Then myHttpWebResponse.Close()
                        respOK = False
                        _dlStatus = DLstatus.Retry
                        readError += 1
                        _tries = respTry + readError
                        Thread.Sleep(30000)
                    End If
                End If
            End If
        Loop

        ' Retry here means the read failures used up their budget, so it is reported as Failed.
        If _dlStatus = DLstatus.Retry Then _dlStatus = DLstatus.Failed

        System.Diagnostics.Debug.WriteLine("Task #" & _threadID & "exiting PictureGetter - " & CInt(_dlStatus))
        If Not myHttpWebResponse Is Nothing Then myHttpWebResponse.Close()
        RaiseEvent dlCompleted(Me, New dlCompletedEventArgs(_threadID, _LVline, _dlType))
    End Sub


    ''' <summary>
    ''' Uses the same two retry loops as FileDownloader, but copies the body to memory and to the
    ''' file together, then decodes the memory copy as a Bitmap to check its size. minW and minH
    ''' come from the site's minimum picture size. A failed connection sleeps two seconds, a failed
    ''' read retries at once, and readDone ends the loop after a full copy.
    ''' </summary>
    Private Sub PictureGetter(Optional ByVal minW As Integer = 0, Optional ByVal minH As Integer = 0)
        _dlStatus = DLstatus.Connecting
        System.Diagnostics.Debug.WriteLine("Task #" & _threadID & "passed PictureGetter")
        Dim inStream As System.IO.MemoryStream
        Dim outFile As System.IO.FileStream
        Dim im As Bitmap
        Dim myHttpWebRequest As System.Net.HttpWebRequest
        Dim myHttpWebResponse As System.Net.HttpWebResponse
        Dim respTry, readError As Integer
        Dim respOK, readDone As Boolean

        respOK = False
        readDone = False
        respTry = 0
        readError = 0
        Do While readDone = False And readError <= _maxTries
            Do While respOK = False And respTry <= _maxTries
                Try
                    respTry += 1
                    myHttpWebRequest = System.Net.WebRequest.Create(_url)
                    myHttpWebRequest.KeepAlive = False
                    myHttpWebRequest.Referer = _referer
                    myHttpWebRequest.Method = "GET"
                    myHttpWebResponse = myHttpWebRequest.GetResponse()
                    _dlStatus = DLstatus.Connected
                    respOK = True
                    Exit Do
                Catch ex As Exception
                    System.Diagnostics.Debug.WriteLine(ex.Message & "while getting (pic) Resp from " & _url)
                    Thread.Sleep(2000)
                End Try
                myHttpWebRequest.Timeout *= 1
            Loop
            'This is either timed out or actually got a response
            _tries = respTry
            If respOK = False Then
                'This site is not respoding properly, and will be ignored
                _dlStatus = DLstatus.SiteNotResponding
                Exit Do

            Else
                If _fileSize < 0 Then
                    _dlStatus = DLstatus.InvalidFormat
                    Exit Do
                Else
                    _fileSize = myHttpWebResponse.ContentLength
                    _bytesDLD = 0
                    _dlStatus = DLstatus.DownloadingFiles
                    inStream = New System.IO.MemoryStream
                    ' An exception opening the file is not caught here, so the method exits
                    ' without raising dlCompleted.
                    outFile = System.IO.File.Open(_filePath, System.IO.FileMode.Create, System.IO.FileAccess.Write)
                    If CopyData(myHttpWebResponse.GetResponseStream, inStream, outFile) Then
                        outFile.Close()
                        readDone = True
                        'create the stream data into an image
                        Try
                            ' Rewinds the memory copy so that the Bitmap reads from the first
                            ' byte.
                            inStream.Position = 0
                            im = New System.Drawing.Bitmap(inStream)
                            _pictureWidth = im.Width : _pictureHeight = im.Height
                        Catch ex As Exception
                            ' A body that does not decode as an image has its file deleted and
                            ' ends InvalidFormat; Exit Do leaves the outer loop as well.
                            System.Diagnostics.Debug.WriteLine(ex.Message & " from ms==>bmp")
                            If IO.File.Exists(_filePath) Then IO.File.Delete(_filePath)
                            _dlStatus = DLstatus.InvalidFormat
                            Exit Do
                        End Try
                        ' Both dimensions must reach the minimums, and with the defaults of 0 any
                        ' decoded image passes. Example: with minW 200 and minH 150, a 300x100
                        ' image ends PictureTooSmall and its file is deleted, yet PictureWidth and
                        ' PictureHeight still report 300 and 100.
                        If im.Width >= minW AndAlso im.Height >= minH Then
                            _dlStatus = DLstatus.Completed
                        Else
                            If IO.File.Exists(_filePath) Then IO.File.Delete(_filePath)
                            _dlStatus = DLstatus.PictureTooSmall
                        End If
                        im.Dispose()
                    Else
                        outFile.Close()
                        System.Diagnostics.Debug.WriteLine("Read failed")

                        If IO.File.Exists(_filePath) Then IO.File.Delete(_filePath)
                        ' The memory stream is closed here and a new one is created on the next
                        ' round.
                        If Not inStream Is Nothing Then inStream.Close()
                        If Not myHttpWebResponse Is Nothing Then myHttpWebResponse.Close()
                        respOK = False
                        _dlStatus = DLstatus.Retry
                        readError += 1
                        _tries = respTry + readError
                    End If
                End If
            End If
        Loop


        ' Converts exhausted read retries into Failed, as FileDownloader does.
        If _dlStatus = DLstatus.Retry Then _dlStatus = DLstatus.Failed

        System.Diagnostics.Debug.WriteLine("Task #" & _threadID & "exiting PictureGetter - " & CInt(_dlStatus))
        If Not inStream Is Nothing Then inStream.Close()
        If Not myHttpWebResponse Is Nothing Then myHttpWebResponse.Close()


        RaiseEvent dlCompleted(Me, New dlCompletedEventArgs(_threadID, _LVline, _dlType))
    End Sub

    ''' <summary>
    ''' Copies FromStream into ToStream in chunks of up to BuffSize bytes, updating BytesDLD and
    ''' DownloadSpeed. Returns False on the first read or write exception or when fewer bytes than
    ''' FileSize arrived, and True otherwise, including a zero-byte body.
    ''' </summary>
    Private Function CopyData(ByVal FromStream As System.IO.Stream, _
                           ByVal ToStream As System.IO.Stream) As Boolean

        Dim iBytesRead As Integer
        ' Buffer(_buffSize) allocates _buffSize+1 bytes, but each read requests at most _buffSize.
        Dim Buffer(_buffSize) As Byte
        Dim osLine As String
        Dim success As Boolean = False
        Dim retryCount As Integer = 0

        Dim beginTime As DateTime = DateTime.Now
        Do
            ' The first read happens before the main loop; any exception from it returns False at
            ' once, leaving retryCount at 1.
            Try
                iBytesRead = FromStream.Read(Buffer, 0, _buffSize)
                success = True
            Catch ex As Exception
                osLine = ex.Message & " - first read from: " & _url & ", Bytes read: " & iBytesRead
                System.Diagnostics.Debug.WriteLine(osLine)
                Return False
            End Try
            retryCount += 1
        Loop While success = False And retryCount <= _maxTries * 2
        _Dlspeed = _bytesDLD / DateTime.Now.Subtract(beginTime).TotalSeconds
        ' And binds tighter than Or, so the loop goes on while the last read returned data, or
        ' while fewer than FileSize bytes have arrived and empty reads keep retryCount under
        ' MaxTries*2. Example: with FileSize 1000 and BuffSize 400, reads of 400, 400 and 200 are
        ' followed by 0, and the loop stops with True. If the server stops at 800, empty reads
        ' repeat until the limit, and the result is False.
        While iBytesRead > 0 Or _bytesDLD < _fileSize And retryCount < _maxTries * 2
            If iBytesRead > 0 Then
                _bytesDLD += iBytesRead
                _Dlspeed = _bytesDLD / DateTime.Now.Subtract(beginTime).TotalSeconds
                Try
                    ToStream.Write(Buffer, 0, iBytesRead)
                Catch ex As Exception
                    MsgBox(ex.Message & "Error while writing to " & _filePath)
                    Return False
                End Try
            End If

            Try
                iBytesRead = FromStream.Read(Buffer, 0, _buffSize)
            Catch ex As Exception
                osLine = ex.Message & " - subsq read from: " & _url & ", Bytes read: " & _bytesDLD
                System.Diagnostics.Debug.WriteLine(osLine)
                Return False
            End Try
            ' Only empty reads count toward the retry limit; a read that returns data leaves
            ' retryCount unchanged.
            If iBytesRead <= 0 Then retryCount += 1

        End While
        If iBytesRead > 0 Then
            ToStream.Write(Buffer, 0, iBytesRead)
            _bytesDLD += iBytesRead
            _Dlspeed = _bytesDLD / DateTime.Now.Subtract(beginTime).TotalSeconds
        End If
        ' With FileSize 0, or -1 when no ContentLength was sent, any amount received counts as
        ' complete.
        Return _bytesDLD >= _fileSize
    End Function
    ''' <summary>
    ''' Behaves like the two-argument CopyData, except that each chunk is written to ToStream and
    ''' then to ToStream2; an exception writing to either returns False, so the two copies can
    ''' differ by one chunk.
    ''' </summary>
    Private Function CopyData(ByVal FromStream As System.IO.Stream, _
                           ByVal ToStream As System.IO.Stream, _
                           ByVal ToStream2 As System.IO.Stream) As Boolean

        Dim iBytesRead As Integer
        Dim Buffer(_buffSize) As Byte
        Dim osLine As String
        Dim success As Boolean = False
        Dim retryCount As Integer = 0

        Dim beginTime As DateTime = DateTime.Now
        Do
            Try
                iBytesRead = FromStream.Read(Buffer, 0, _buffSize)
                success = True
            Catch ex As Exception
                osLine = ex.Message & " - first read from: " & _url & ", Bytes read: " & iBytesRead
                System.Diagnostics.Debug.WriteLine(osLine)

                Return False
            End Try
            retryCount += 1
        Loop While success = False And retryCount <= _maxTries * 2
        _Dlspeed = _bytesDLD / DateTime.Now.Subtract(beginTime).TotalSeconds
        ' The loop condition matches the two-stream version: it runs while data arrives, or while
        ' the body is short and empty reads stay under MaxTries*2.
        While iBytesRead > 0 Or _bytesDLD < _fileSize And retryCount < _maxTries * 2
            If iBytesRead > 0 Then
                _bytesDLD += iBytesRead
                _Dlspeed = _bytesDLD / DateTime.Now.Subtract(beginTime).TotalSeconds
                Try
                    ToStream.Write(Buffer, 0, iBytesRead)
                    ToStream2.Write(Buffer, 0, iBytesRead)
                Catch ex As Exception
                    MsgBox(ex.Message & "Error while writing to " & _filePath)
                    Return False
                End Try
            End If

            Try
                iBytesRead = FromStream.Read(Buffer, 0, _buffSize)
            Catch ex As Exception
                osLine = ex.Message & " - subsq read from: " & _url & ", Bytes read: " & _bytesDLD
                System.Diagnostics.Debug.WriteLine(osLine)

                Return False
            End Try
            If iBytesRead <= 0 Then retryCount += 1

        End While
        If iBytesRead > 0 Then
            ToStream.Write(Buffer, 0, iBytesRead)
            ToStream2.Write(Buffer, 0, iBytesRead)
            _bytesDLD += iBytesRead
            _Dlspeed = _bytesDLD / DateTime.Now.Subtract(beginTime).TotalSeconds
        End If
        ' Success depends only on the byte count; PictureGetter checks whether the content is
        ' valid by decoding it afterwards.
        Return _bytesDLD >= _fileSize
    End Function
End Class
