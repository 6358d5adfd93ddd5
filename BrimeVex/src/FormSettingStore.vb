' Saves a form's size and position as four registry values under the current user, one key per
' form name. SaveSettings writes Height, Width, Left and Top. ApplySettings reads them back, and
' any value that is missing falls back to the form's current figure. On a first run, with nothing
' stored, the form stays unchanged.
Imports System.Windows.Forms
Imports Microsoft.Win32

Public Class FormSettingStore
    Private _RegPath As String
    Private _FormName As String
    Private _RetryCount As Integer
    Private _BufferSize As Integer
    Private _NumThreads As Integer
    Private _OneTaskPSV As Boolean

    Private Key As RegistryKey

    Public ReadOnly Property RegistryPath() As String
        Get
            Return _RegPath
        End Get
    End Property
    Public ReadOnly Property FormName() As String
        Get
            Return _FormName
        End Get
    End Property

    Public Sub New(ByVal registryPath As String, ByVal formName As String)
        _RegPath = registryPath
        _FormName = formName
        ' The path is joined with no separator, so registryPath needs its own trailing backslash.
        ' Kept for the user, where one without administrator rights can write them.
        Key = Registry.CurrentUser.CreateSubKey(_RegPath & _FormName)
        ' Debug.WriteLine only runs in builds with DEBUG defined, so release builds print nothing.
        System.Diagnostics.Debug.WriteLine(_RegPath & _FormName)
    End Sub

    Public Sub SaveSettings(ByVal form As Form)
        Key.SetValue("Height", form.Height)
        Key.SetValue("Width", form.Width)
        Key.SetValue("Left", form.Left)
        Key.SetValue("Top", form.Top)
    End Sub

    Public Sub ApplySettings(ByVal form As Form)
        ' SetValue stores each Integer as a DWORD, so CInt reads it back directly. For example, a
        ' stored Height of 600 is applied, while a missing Width leaves the form at its current
        ' width, say 800.
        form.Height = CInt(Key.GetValue("Height", form.Height))
        form.Width = CInt(Key.GetValue("Width", form.Width))
        form.Left = CInt(Key.GetValue("Left", form.Left))
        form.Top = CInt(Key.GetValue("Top", form.Top))
    End Sub
End Class
