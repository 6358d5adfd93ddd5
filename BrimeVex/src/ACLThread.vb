' Downloads one web page on a hidden form and turns it into a saved rich-text file. The file holds
' the page URL, the page's body text and any pictures that meet the site's size minimums. Loading
' the form hooks the page object's WebAction event to ACLwpStatusHandler, then starts GetPage with
' the preset URL and encoding. The handler builds the document by pasting through the clipboard
' into rtfBox, and fetches each source link through PictureGetter, which uses CopyData. Progress
' goes into the shared tc.DLDstatus, and ACLCompleted reports the end of the task with ID and
' LVline.
Imports System.IO
Imports System.Windows.Forms

Public Class ACLThread
    Inherits Form

#Region "Declarations"
    Event ACLstatusUpdate(ByVal stat As dlThread.DLstatus)
    ''' <summary>
    ''' Raised after DLDstatus is set to Completed or Failed: on success, on any exception while
    ''' building the file, on a cancelled request, and when GetPage throws during Load.
    ''' </summary>
    Event ACLCompleted(ByVal id As Integer, ByVal lvLine As Integer)

    Private WithEvents wp As New WebPage(WebPage.wpStatus.RequestCancelled)
    Private SRCfiles As New ArrayList

    ''' <summary>
    ''' Shared download record that receives each stage in DLDstatus; it must be assigned before the
    ''' form loads, because Load writes Started to it first.
    ''' </summary>
    Public tc As dlThread
    Public ID As Integer
    Public LV_line As Integer
    Public ACLencode As String
    Public ACLurl As String
    Public ACLfPath As String
    Public ACLsite As Site
    Public LVline As Integer
    Public ACLDone As Boolean

    Private DlStatus As dlThread.DLstatus
    Private wStat As WebPage.wpStatus
#End Region

#Region "Form Stuff"
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub
#End Region

    Public Sub AutoClip()
    End Sub

#Region " WebPage Form Event Handlers"
    ' Event handler for webpage download complete
    '1 FileNotFoundException Retrieving File
    '2 PreprocessBrowserCharacters
    '3 GetPage()
    '4 No File Type included
    Public Sub ACLwpStatusHandler(ByVal status As Integer)
        ' Status 3 clips the page; a cancelled request ends the task as Failed. Every other code
        ' leaves ACLDone False and raises nothing.
        Me.ACLDone = False
        If status = WebPage.wpStatus.SiteDecoded Then
            Try
                Dim uriObj As Uri

                uriObj = New Uri(ACLurl)
                Dim FiledataObj As New DataObject()
                Try
                    ' Places the page URL at the top of the box; if the clipboard or paste throws,
                    ' the status never becomes TextClipped, but the body text and pictures are
                    ' still added.
                    FiledataObj.SetData(DataFormats.Rtf, True, uriObj.ToString)
                    Clipboard.SetDataObject(FiledataObj, False)   'copy to clipboard
                    rtfBox.Paste()
                    Me.tc.DLDstatus = dlThread.DLstatus.TextClipped
                Catch excpt As Exception
                End Try

                rtfBox.Text &= vbCrLf & wp.BodyText.Trim
                Me.tc.DLDstatus = dlThread.DLstatus.DownloadingFiles
                Dim i As Integer
                For i = 0 To Me.ACLsite.DownloadFifleType.Length - 1
                    wp.DL_FileTypes.Add(Me.ACLsite.DownloadFifleType(i))
                Next

                If Not wp.SrcLinks Is Nothing Then
                    'Get Pictures
                    For i = 0 To wp.SrcLinks.Count - 1
                        Dim picture As Bitmap = PictureGetter(wp.SrcLinks.Item(i).ToString)
                        ' Failed fetches come back as Nothing and are skipped; others must meet
                        ' both site minimums, e.g. with minimums of 100 by 80, a 120 by 60 picture
                        ' is dropped because of its height.
                        If Not picture Is Nothing AndAlso picture.Width >= Me.ACLsite.MinimumPictureWidth AndAlso picture.Height >= Me.ACLsite.MinimumPictureHeight Then

                            Dim BmpDataObj As New DataObject()
                            Try
                                BmpDataObj.SetData(DataFormats.Bitmap, picture)
                                Clipboard.SetDataObject(BmpDataObj, False)    'copy the bitmap to clipboard
                                rtfBox.Paste()
                            Catch excpt As Exception
                            End Try

                        End If
                        ' The box keeps its own copy of a pasted picture.
                        If Not picture Is Nothing Then picture.Dispose()
                    Next i
                End If

                ' SaveFile with only a path writes rich text, so the pasted pictures are kept in
                ' the file.
                rtfBox.SaveFile(ACLfPath)
                rtfBox = Nothing

                Me.tc.DLDstatus = dlThread.DLstatus.Completed
                Me.ACLDone = True
                RaiseEvent ACLCompleted(ID, LVline)
            Catch excpt As Exception
                ' Any failure from the Uri parse to the save lands here, shows its message
                ' followed by the target path, and still ends the task.
                MsgBox(excpt.Message & Me.ACLfPath)
                Me.tc.DLDstatus = dlThread.DLstatus.Failed
                Me.ACLDone = True
                RaiseEvent ACLCompleted(ID, LVline)
            End Try
        ElseIf status = WebPage.wpStatus.RequestCancelled Then
            Me.tc.DLDstatus = dlThread.DLstatus.Failed
            Me.ACLDone = True
            RaiseEvent ACLCompleted(ID, LVline)
        End If
    End Sub

    Private Function PictureGetter(ByVal url As String, Optional ByVal minW As Integer = 0, Optional ByVal minH As Integer = 0) As Bitmap
        Dim picture As Bitmap
        Dim ms As MemoryStream

        Dim MyHttpWebRequest As System.Net.HttpWebRequest
        Dim MyHttpWebResponse As System.Net.WebResponse


        Try
            MyHttpWebRequest = CType(System.Net.HttpWebRequest.Create(url), System.Net.HttpWebRequest)
            MyHttpWebRequest.Method = "GET"
            MyHttpWebResponse = MyHttpWebRequest.GetResponse
            ms = New MemoryStream()

            CopyData(MyHttpWebResponse.GetResponseStream, ms)
            ms.Position = 0
            picture = New Bitmap(ms)         'VB Doc: The stream must stay alive for the lifetimes of the Image and the Bitmap.

        Catch ex As Exception
            'dont care
        Finally
            ' The memory stream is closed only when no bitmap was made, since a bitmap built from
            ' a stream keeps reading from it.
            If Not ms Is Nothing AndAlso picture Is Nothing Then ms.Close()
            If Not MyHttpWebResponse Is Nothing Then MyHttpWebResponse.GetResponseStream.Close()
        End Try

        Return picture

    End Function

    ''' <summary>
    ''' Copies to the end of FromStream in reads of up to 4096 bytes; a read or write error shows a
    ''' message box and stops early, leaving only the bytes copied so far.
    ''' </summary>
    Private Sub CopyData(ByVal FromStream As IO.Stream, ByVal ToStream As IO.Stream)
        Dim buffer As Byte() = New Byte(4096) {}
        Dim bytesRead As Integer
        Try
            While True
                bytesRead = FromStream.Read(buffer, 0, 4096)
                If (bytesRead <= 0) Then
                    Exit While
                End If
                ToStream.Write(buffer, 0, bytesRead)
            End While

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "-C")
        End Try

    End Sub

#End Region

#Region "ACLThread Form Event Handlers"
    Private Sub ACLThread_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Visible = False
        Me.tc.DLDstatus = dlThread.DLstatus.Started

        ' Attached before GetPage so that a status raised while the request runs is not missed.
        AddHandler wp.WebAction, AddressOf ACLwpStatusHandler

        wp.URL = Me.ACLurl
        wp.PresetEncoding = Me.ACLencode

        Try
            wp.GetPage()
        Catch
            MsgBox("Error reading URL")
            Me.tc.DLDstatus = dlThread.DLstatus.Failed
            Me.ACLDone = True
            RaiseEvent ACLCompleted(ID, LVline)
        End Try

    End Sub

#End Region

End Class
