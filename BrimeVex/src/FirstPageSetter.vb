' Remembers one string per form, the path of the page to open first, in a value named FirstPage
' under the current user's registry hive. The constructor opens or creates the key, so the save
' and retrieve calls work only after it. FirstNode is only held in memory and is never written to
' the registry.
Imports System.Windows.Forms
Imports Microsoft.Win32

Public Class FirstPageSetter
    Private _nodePath As String
    Private _node As TreeNode
    Private _RegPath As String
    Private _FormName As String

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
    Public Property FirstNode() As TreeNode
        Get
            Return _node
        End Get
        Set(ByVal Value As TreeNode)
            _node = Value
        End Set
    End Property
    Public Property FirstNodePath() As String
        Get
            Return _nodePath
        End Get
        Set(ByVal Value As String)
            _nodePath = Value
        End Set
    End Property

    Public Sub New(ByVal registryPath As String, ByVal formName As String)
        _RegPath = registryPath
        _FormName = formName
        ' The first page is the user's own, so it is kept where a user without administrator rights
        ' can write it.
        Key = Registry.CurrentUser.CreateSubKey(_RegPath & _FormName)
    End Sub

    ''' <summary>
    ''' Set FirstNodePath before calling this, because RegistryKey.SetValue rejects a Nothing value.
    ''' </summary>
    Public Sub SaveFirstNodePth()
        Key.SetValue("FirstPage", _nodePath)
    End Sub

    Public Sub RetrieveFirstNodePth()
        ' If no value is stored, the default Nothing passes through CType and clears any path that
        ' was set earlier.
        _nodePath = CType(Key.GetValue("FirstPage", Nothing), String)
    End Sub
End Class
