Imports System.Net

''' <summary>
''' Fetches one picture on thread1 for the clip editor and raises DownloadFinished when bmp holds it.
''' </summary>
Public Class DownLoadPicture
    Public URL As String
    Public bmp As Bitmap
    Public Event DownloadFinished()

    Public Sub GetPicture()
        Dim wc As New WebClient
        Try
            Using ms As New System.IO.MemoryStream(wc.DownloadData(URL))
                bmp = New Bitmap(ms)
            End Using
        Catch ex As Exception
            bmp = New Bitmap(1, 1)
        Finally
            wc.Dispose()
        End Try
        RaiseEvent DownloadFinished()
    End Sub
End Class

''' <summary>
''' Thread safe code to set the picture of a PictureBox, as ListViewUpdater does for rows.
''' </summary>
Public Class PictureUpdater
    Private _bmp As Bitmap
    Private _ControlToUpdate As PictureBox

    Public Sub New(ByVal controlToUpdate As PictureBox)
        Me._ControlToUpdate = controlToUpdate
    End Sub

    Public Sub AddPicture(ByVal bmp As Bitmap)
        SyncLock Me
            Me._bmp = bmp
            Me._ControlToUpdate.Invoke(New MethodInvoker(AddressOf ThreadSafePictureUpdate))
        End SyncLock
    End Sub

    Private Sub ThreadSafePictureUpdate()
        Me._ControlToUpdate.Image = Me._bmp
    End Sub
End Class
