' Holds four settings in properties: retry count, buffer size, thread count and the OneTaskPSV
' flag. They are persisted as registry values under the current user, one key per form name.
' Setting a property only changes the field. Callers load with RetrieveParameters, adjust the
' properties, then write all four with SaveParameters.
Option Explicit On 
Option Strict On

Imports Microsoft.Win32

Friend Class ParamSettingStore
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
    ''' <summary>
    ''' No range is enforced, so zero or negative values are stored as given.
    ''' </summary>
    Public Property RetryCount() As Integer
        Get
            Return _RetryCount
        End Get
        Set(ByVal Value As Integer)
            _RetryCount = Value
        End Set
    End Property
    Public Property BufferSize() As Integer
        Get
            Return _BufferSize
        End Get
        Set(ByVal Value As Integer)
            _BufferSize = Value
        End Set
    End Property
    Public Property NumThreads() As Integer
        Get
            Return _NumThreads
        End Get
        Set(ByVal Value As Integer)
            _NumThreads = Value
        End Set
    End Property
    Public Property OneTaskPSV() As Boolean
        Get
            Return _OneTaskPSV
        End Get
        Set(ByVal Value As Boolean)
            _OneTaskPSV = Value
        End Set
    End Property

    Public Sub New(ByVal registryPath As String, ByVal formName As String)
        _RegPath = registryPath
        _FormName = formName
        ' The path is joined with no separator, so registryPath needs its own trailing backslash.
        ' Kept for the user, where one without administrator rights can write them.
        Key = Registry.CurrentUser.CreateSubKey(_RegPath & _FormName)
    End Sub

    Public Sub SaveParameters()
        Key.SetValue("RetryCount", _RetryCount)
        Key.SetValue("BufferSize", _BufferSize)
        Key.SetValue("NumThreads", _NumThreads)
        ' A Boolean is not a registry type, so SetValue stores it as the string "True" or "False".
        Key.SetValue("OneTaskPSV", _OneTaskPSV)
    End Sub

    Public Sub RetrieveParameters()
        ' Each missing value falls back on its own to its default: 2048, 6, 2 or False. Values are
        ' read by name, so the order differs from SaveParameters without harm.
        _BufferSize = CType(Key.GetValue("BufferSize", 2048), Integer)
        _NumThreads = CType(Key.GetValue("NumThreads", 6), Integer)
        _RetryCount = CType(Key.GetValue("RetryCount", 2), Integer)
        ' VB's CType turns the stored string "True" back into the Boolean True.
        _OneTaskPSV = CType(Key.GetValue("OneTaskPSV", False), Boolean)

    End Sub
End Class
