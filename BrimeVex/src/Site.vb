' Describes one site as serializable data: its address, text encoding name, title and top folder;
' for each of the Clip, ADL and AEX groups, three subfolder choices and a file-naming choice; plus
' a date pattern, minimum picture size, file type list, favorites and macros. Every property is a
' plain wrapper over a private field with no checks. Sites hang off categories through their Sites
' arrays and carry their own IC_Macro array, while Parent and FullPath are stored as plain strings
' rather than links to other objects.
Imports System.Xml.Serialization
Public Class Site
    Private _ID As String
    Private _URL As String
    ''' <summary>
    ''' Stored as text; it is not a System.Text.Encoding object, and inside this class the name
    ''' Encoding refers to the property, not to that type.
    ''' </summary>
    Private _Encoding As String
    Private _Title As String
    Private _TopFolder As String
    ''' <summary>
    ''' The nine subfolder slots form a 3 by 3 grid: the sb1, sb2 and sb3 prefixes give the first,
    ''' second and third level, and the Clip, ADL and AEX suffixes give the group; for example
    ''' AutoDL2ndSubFolder reads _sb2ADL.
    ''' </summary>
    Private _sb1Clip As SiteProperty.SubFolder
    Private _sb2Clip As SiteProperty.SubFolder
    Private _sb3Clip As SiteProperty.SubFolder
    Private _sb1ADL As SiteProperty.SubFolder
    Private _sb2ADL As SiteProperty.SubFolder
    Private _sb3ADL As SiteProperty.SubFolder
    Private _sb1AEX As SiteProperty.SubFolder
    Private _sb2AEX As SiteProperty.SubFolder
    Private _sb3AEX As SiteProperty.SubFolder
    ''' <summary>
    ''' One file-naming value per group, matching the Clip, ADL and AEX suffixes of the subfolder
    ''' fields.
    ''' </summary>
    Private _FileNamingClip As SiteProperty.FIleNaming
    Private _FileNamingADL As SiteProperty.FIleNaming
    Private _FileNamingAEX As SiteProperty.FIleNaming
    Private _DateFormat As SiteProperty.DatePattern
    ''' <summary>
    ''' Both limits default to 0 until set; nothing here rejects negative values.
    ''' </summary>
    Private _MinimumPictureWidth As Integer
    Private _MinimumPictureHeight As Integer

    Private _DownloadFileType() As String
    ''' <summary>
    ''' FavoriteLinks and FavoriteLabels are separate arrays; nothing in this class keeps their
    ''' lengths equal or their items in step.
    ''' </summary>
    Private _FavoriteLinks() As String
    Private _FavoriteLabels() As String
    ''' <summary>
    ''' Parent and FullPath are plain strings, not references to Category or Site objects, and
    ''' nothing in this class fills or checks them.
    ''' </summary>
    Private _Parent As String
    Private _FullPath As String
    Private _Macros() As IC_Macro


    <XmlAttribute(AttributeName:="id")> Public Property ID() As String
        Get
            Return _ID
        End Get
        Set(ByVal Value As String)
            _ID = Value
        End Set
    End Property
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
    Public Property Title() As String
        Get
            Return _Title
        End Get
        Set(ByVal Value As String)
            _Title = Value
        End Set
    End Property
    Public Property TopFolder() As String
        Get
            Return _TopFolder
        End Get
        Set(ByVal Value As String)
            _TopFolder = Value
        End Set
    End Property
    ''' <summary>
    ''' These property names do not follow the field names, and XmlSerializer names each element
    ''' after the property, so renaming any of them changes the saved format.
    ''' </summary>
    Public Property AutoClip1stSubFolder() As SiteProperty.SubFolder
        Get
            Return _sb1Clip
        End Get
        Set(ByVal Value As SiteProperty.SubFolder)
            _sb1Clip = Value
        End Set
    End Property
    Public Property AutoClip2ndSubFolder() As SiteProperty.SubFolder
        Get
            Return _sb2Clip
        End Get
        Set(ByVal Value As SiteProperty.SubFolder)
            _sb2Clip = Value
        End Set
    End Property
    Public Property AutoClip3rdSubFolder() As SiteProperty.SubFolder
        Get
            Return _sb3Clip
        End Get
        Set(ByVal Value As SiteProperty.SubFolder)
            _sb3Clip = Value
        End Set
    End Property
    Public Property AutoDL1stSubFolder() As SiteProperty.SubFolder
        Get
            Return _sb1ADL
        End Get
        Set(ByVal Value As SiteProperty.SubFolder)
            _sb1ADL = Value
        End Set
    End Property
    Public Property AutoDL2ndSubFolder() As SiteProperty.SubFolder
        Get
            Return _sb2ADL
        End Get
        Set(ByVal Value As SiteProperty.SubFolder)
            _sb2ADL = Value
        End Set
    End Property
    Public Property AutoDL3rdSubFolder() As SiteProperty.SubFolder
        Get
            Return _sb3ADL
        End Get
        Set(ByVal Value As SiteProperty.SubFolder)
            _sb3ADL = Value
        End Set
    End Property

    Public Property AutoEX1stSubFolder() As SiteProperty.SubFolder
        Get
            Return _sb1AEX
        End Get
        Set(ByVal Value As SiteProperty.SubFolder)
            _sb1AEX = Value
        End Set
    End Property

    Public Property AutoEX2ndSubFolder() As SiteProperty.SubFolder
        Get
            Return _sb2AEX
        End Get
        Set(ByVal Value As SiteProperty.SubFolder)
            _sb2AEX = Value
        End Set
    End Property
    Public Property AutoEX3rdSubFolder() As SiteProperty.SubFolder
        Get
            Return _sb3AEX
        End Get
        Set(ByVal Value As SiteProperty.SubFolder)
            _sb3AEX = Value
        End Set
    End Property
    Public Property FileNamingClip() As SiteProperty.FIleNaming
        Get
            Return _FileNamingClip
        End Get
        Set(ByVal Value As SiteProperty.FIleNaming)
            _FileNamingClip = Value
        End Set
    End Property
    Public Property FileNamingADL() As SiteProperty.FIleNaming
        Get
            Return _FileNamingADL
        End Get
        Set(ByVal Value As SiteProperty.FIleNaming)
            _FileNamingADL = Value
        End Set
    End Property
    Public Property FileNamingAEX() As SiteProperty.FIleNaming
        Get
            Return _FileNamingAEX
        End Get
        Set(ByVal Value As SiteProperty.FIleNaming)
            _FileNamingAEX = Value
        End Set
    End Property

    Public Property DateFormat() As SiteProperty.DatePattern
        Get
            Return _DateFormat
        End Get
        Set(ByVal Value As SiteProperty.DatePattern)
            _DateFormat = Value
        End Set
    End Property
    Public Property MinimumPictureWidth() As Integer
        Get
            Return _MinimumPictureWidth
        End Get
        Set(ByVal Value As Integer)
            _MinimumPictureWidth = Value
        End Set
    End Property
    Public Property MinimumPictureHeight() As Integer
        Get
            Return _MinimumPictureHeight
        End Get
        Set(ByVal Value As Integer)
            _MinimumPictureHeight = Value
        End Set
    End Property
    ''' <summary>
    ''' This exact property name is the XML element name, so renaming it makes existing files lose
    ''' this value when read.
    ''' </summary>
    Public Property DownloadFifleType() As String()
        Get
            Return _DownloadFileType
        End Get
        Set(ByVal Value As String())
            _DownloadFileType = Value
        End Set
    End Property
    Public Property FavoriteLinks() As String()
        Get
            Return _FavoriteLinks
        End Get
        Set(ByVal Value As String())
            _FavoriteLinks = Value
        End Set
    End Property

    Public Property FavoriteLabels() As String()
        Get
            Return _FavoriteLabels
        End Get
        Set(ByVal Value As String())
            _FavoriteLabels = Value

        End Set
    End Property

    Public Property FullPath() As String
        Get
            Return _FullPath
        End Get
        Set(ByVal Value As String)
            _FullPath = Value
        End Set
    End Property

    Public Property Parent() As String
        Get
            Return _Parent
        End Get
        Set(ByVal Value As String)
            _Parent = Value
        End Set
    End Property
    ''' <summary>
    ''' Arrays have a fixed length, so adding a macro means assigning a larger array to this
    ''' property; the array is kept by reference.
    ''' </summary>
    Public Property Macros() As IC_Macro()
        Get
            Return _Macros
        End Get
        Set(ByVal Value As IC_Macro())
            _Macros = Value
        End Set
    End Property
    ''' <summary>
    ''' Sets only the id, address, encoding name and title; subfolders, naming, limits and arrays
    ''' keep their defaults, the arrays being null.
    ''' </summary>
    Public Sub New(ByVal id As String, ByVal url As String, ByVal encode As String, ByVal title As String)
        Me.ID = id
        Me.URL = url
        Me.Encoding = encode
        Me.Title = title
    End Sub

    ''' <summary>
    ''' XmlSerializer calls this parameterless constructor before filling properties from XML.
    ''' </summary>
    Public Sub New()
    End Sub
End Class
