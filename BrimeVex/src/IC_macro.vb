' Stores the settings of one macro as serializable data: a page address, two text markers that
' bound a selection, action switches, and limits such as buffer size, retries and threads. The
' class runs nothing itself; each property only reads or writes its field, with no range or null
' checks. XmlSerializer writes the id as an attribute and every other public property as an
' element named after the property, so the property names, not the field names, fix the stored
' format.
Imports System.Xml.Serialization
Public Class IC_Macro
    Private _ID As String
    Private _PageUrl As String
    ''' <summary>
    ''' The start and the end of the selection are each described by three values: a search string,
    ''' a find-next count and a moves count; nothing here requires both ends to be set or the counts
    ''' to be non-negative.
    ''' </summary>
    Private _SelectionStartSearchString As String
    Private _SelectionStartFindNext As Integer
    Private _SelectionStartMoves As Integer
    Private _SelectionEndSearchString As String
    Private _SelectionEndFindNext As Integer
    Private _SelectionEndMoves As Integer
    ''' <summary>
    ''' The switch fields default to False and the integer fields to 0 until set, so a macro read
    ''' from XML that lacks these elements has every switch off.
    ''' </summary>
    Private _DLAll As Boolean
    Private _AutoClip As Boolean
    Private _ClipAsRTF As Boolean
    Private _AutoEXP As Boolean
    Private _AutoChase As Boolean
    Private _OneTaskPerServer As Boolean
    Private _BufferSize As Integer
    Private _numRetries As Integer
    Private _numThreads As Integer
    Private _macroKeyWord As String
    <XmlAttribute(AttributeName:="id")> Public Property ID() As String
        Get
            Return _ID
        End Get
        Set(ByVal Value As String)
            _ID = Value
        End Set
    End Property
    Public Property PageURL() As String
        Get
            Return _PageUrl
        End Get
        Set(ByVal Value As String)
            _PageUrl = Value
        End Set
    End Property
    Public Property SelectionStartSearchString() As String
        Get
            Return _SelectionStartSearchString
        End Get
        Set(ByVal Value As String)
            _SelectionStartSearchString = Value
        End Set
    End Property

    Public Property SelectionStartFindNext() As Integer
        Get
            Return _SelectionStartFindNext
        End Get
        Set(ByVal Value As Integer)
            _SelectionStartFindNext = Value
        End Set
    End Property

    Public Property SelectionStartMoves() As Integer
        Get
            Return _SelectionStartMoves
        End Get
        Set(ByVal Value As Integer)
            _SelectionStartMoves = Value
        End Set
    End Property

    Public Property SelectionEndSearchString() As String
        Get
            Return _SelectionEndSearchString
        End Get
        Set(ByVal Value As String)
            _SelectionEndSearchString = Value
        End Set
    End Property
    Public Property SelectionEndFindNext() As Integer
        Get
            Return _SelectionEndFindNext
        End Get
        Set(ByVal Value As Integer)
            _SelectionEndFindNext = Value
        End Set
    End Property
    Public Property SelectionEndMoves() As Integer
        Get
            Return _SelectionEndMoves
        End Get
        Set(ByVal Value As Integer)
            _SelectionEndMoves = Value
        End Set
    End Property
    ''' <summary>
    ''' The property name differs from its field name, and the XML element follows the property, so
    ''' renaming it breaks files already saved.
    ''' </summary>
    Public Property MacroActionDownloadAll() As Boolean
        Get
            Return _DLAll
        End Get
        Set(ByVal Value As Boolean)
            _DLAll = Value
        End Set
    End Property
    Public Property MacroActionAutoClip() As Boolean
        Get
            Return _AutoClip
        End Get
        Set(ByVal Value As Boolean)
            _AutoClip = Value
        End Set
    End Property
    Public Property MacroClipAsRTF() As Boolean
        Get
            Return _ClipAsRTF
        End Get
        Set(ByVal Value As Boolean)
            _ClipAsRTF = Value
        End Set
    End Property
    Public Property MacroActionAutoExplore() As Boolean
        Get
            Return _AutoEXP
        End Get
        Set(ByVal Value As Boolean)
            _AutoEXP = Value
        End Set
    End Property

    Public Property MacroActionAutoChase() As Boolean
        Get
            Return _AutoChase
        End Get
        Set(ByVal Value As Boolean)
            _AutoChase = Value
        End Set
    End Property


    Public Property OneTaskPerServer() As Boolean
        Get
            Return _OneTaskPerServer
        End Get
        Set(ByVal Value As Boolean)
            _OneTaskPerServer = Value
        End Set
    End Property
    ''' <summary>
    ''' Buffer size, retries and threads are stored as given; a value of 0 or below is not rejected
    ''' here.
    ''' </summary>
    Public Property BufferSize() As Integer
        Get
            Return _BufferSize
        End Get
        Set(ByVal Value As Integer)
            _BufferSize = Value
        End Set
    End Property
    Public Property NumberOfRetries() As Integer
        Get
            Return _numRetries
        End Get
        Set(ByVal Value As Integer)
            _numRetries = Value
        End Set
    End Property
    Public Property NumberOfThreads() As Integer
        Get
            Return _numThreads
        End Get
        Set(ByVal Value As Integer)
            _numThreads = Value
        End Set
    End Property
    Public Property MacroKeyWord() As String
        Get
            Return _macroKeyWord
        End Get
        Set(ByVal Value As String)
            _macroKeyWord = Value
        End Set
    End Property
    ''' <summary>
    ''' Sets only the id and page address; every other member keeps its default value.
    ''' </summary>
    Public Sub New(ByVal id As String, ByVal url As String)
        Me.ID = id
        Me.PageURL = url
    End Sub

    ''' <summary>
    ''' XmlSerializer calls this parameterless constructor before filling properties from XML.
    ''' </summary>
    Public Sub New()
    End Sub
End Class
