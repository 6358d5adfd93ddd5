Imports System.Text             'for StringBuilder
Imports System.Threading         'for Thread.Sleep
Imports mshtml
Imports System.Runtime.Serialization        'for serialization
Imports System.Runtime.Serialization.Formatters.Soap       'Soap is much simpler to use 
Imports System.Security.Cryptography      'for Rijndael encryption
Imports SHDocVw

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer. 
    'Do not modify it using the code editor.

    'Required by the Windows Form Designer

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components is Nothing when the designer created no components, and the base Dispose must
        ' still run so the form's window and controls are released.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

#End Region

    ''' <summary>
    ''' The embedded WebBrowser ActiveX control and Windows Forms need a single-threaded apartment,
    ''' and without this attribute the control cannot be created.
    ''' </summary>
    <STAThread()> _
    Public Shared Sub Main()
        ' Runs the message loop on this thread and returns only after the form is closed.
        Application.Run(New Form1())
    End Sub
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    ''' <summary>
    ''' These field initializers run right after MyBase.New and before InitializeComponent, so none
    ''' of them may touch a control.
    ''' </summary>
    Dim mySites As New Category
    Public KeyWord As String = "KeyWord" ' Will change with every dealing site.  Need to initialized at form load
    Friend aDemo As Boolean = False
    Private Clipper As New TextClipper
    Private LExplorer As New LinkExplorer
    Private wpAccessed As Boolean = False
    Friend TheSite As New Site
    Friend DefaultSite As New Site
    Private TheRoot As New Category     'this has to be here as the hashtable approach depends on works. 
    Private cp As New CurrentPage     'this stores the navigated pages data. (no need to rebind the webbrowser).
    Private KeyWordHash As New Hashtable

    Private ArtTitle As String = "ArticleTitle"     'this is to test if any page is a article page. 
    Private downLoader As New DownLoadPicture

    Dim ts As Thread1Status = New Thread1Status

    Dim SpecialComputer As Boolean = False
    Dim SoecialUser As Boolean = False
    Friend SpecialEmail As Boolean = False
    ''' <summary>
    ''' Until Key and IV are assigned, this object uses randomly generated ones, so data it encrypts
    ''' cannot be decrypted by another instance.
    ''' </summary>
    Private Rijndael As New RijndaelManaged()
    Private Licensee As String = "Licensee"

    Private StopClippingAsked As Boolean = False

    Dim PicturePosition As Integer = 0
    Private ps As New PathSolver
    Private ac As PathSolver.Auto_Action = PathSolver.Auto_Action.AutoClip
    Private cs As New ClipperSites

    Private FillCount As Integer = 0
    Private Sorter As New ListViewItemComparer(ListViewItemComparer.ListViewColumnDataTypeSortOrder.SortByString)

    ''' <summary>
    ''' These non-generic collections hold Object, so items must be cast when read. On the
    ''' hashtables, Add throws on a duplicate key, while reading a missing key returns Nothing.
    ''' </summary>
    Private ActionQue As New Queue
    Private URLtoClip As New Hashtable
    Private URLtoExplore As New Hashtable
    Private NeedsToWaitPageLoad As Boolean = True
    ''' <summary>
    ''' -1 lies below any valid index, so it cannot be mistaken for a found position.
    ''' </summary>
    Private searchedIndex As Integer = -1
    Private AtagForwardCount As Integer = 0
    Private AtagBackwardCount As Integer = 0

    Private sAtagForwardCount As Integer = 0
    Private sAtagBackwardCount As Integer = 0

    Private FindNextCount As Integer = 0

    Private DontConfirmKeyword As Boolean = False
    Private KeywordChanged As Boolean = False


End Class
