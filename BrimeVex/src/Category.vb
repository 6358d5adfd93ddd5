' Holds one node of a tree that XmlSerializer can read and write: each category has an id, a name,
' a product value, a start time, child categories and sites. Every member is a plain property over
' a private field with no checks, so null arrays and empty strings pass through untouched.
Imports System.Xml.Serialization

Public Class Category
    Private _ID As String
    Private _Name As String
    ''' <summary>
    ''' Child categories of this same type, so nesting can go to any depth; the field stays null
    ''' unless a caller sets it.
    ''' </summary>
    Private _Categories() As Category
    Private _Sites() As Site
    Private _Version As Form1.theProduct
    Private _DateStarted As DateTime

    ''' <summary>
    ''' Written as an XML attribute named id rather than as a child element, so renaming this
    ''' property does not change the stored form.
    ''' </summary>
    <XmlAttribute(AttributeName:="id")> Public Property ID() As String
        Get
            Return _ID
        End Get
        Set(ByVal Value As String)
            _ID = Value
        End Set
    End Property
    Public Property Name() As String
        Get
            Return _Name
        End Get
        Set(ByVal Value As String)
            _Name = Value
        End Set
    End Property
    Public Property Categories() As Category()
        Get
            Return _Categories
        End Get
        Set(ByVal Value As Category())
            _Categories = Value
        End Set
    End Property
    Public Property Sites() As Site()
        Get
            Return _Sites
        End Get
        Set(ByVal Value As Site())
            _Sites = Value
        End Set
    End Property

    Public Property ProductVersion() As Form1.theProduct
        Get
            Return _Version
        End Get
        Set(ByVal Value As Form1.theProduct)
            _Version = Value
        End Set
    End Property

    Public Property DateStarted() As DateTime
        Get
            Return _DateStarted
        End Get
        Set(ByVal Value As DateTime)
            _DateStarted = Value
        End Set
    End Property

    ''' <summary>
    ''' Keeps the given arrays by reference, not as copies, so later changes to the caller's arrays
    ''' also show here.
    ''' </summary>
    Public Sub New(ByVal id As String, ByVal name As String, ByVal Categories() As Category, ByVal sites() As Site)
        Me.ID = id
        Me.Name = name
        Me.Categories = Categories
        Me.Sites = sites
    End Sub

    ''' <summary>
    ''' XmlSerializer needs this parameterless constructor to build objects when reading XML.
    ''' </summary>
    Public Sub New()
    End Sub
End Class
