Partial Public Class LinkExplorer
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub LinkExplorer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    'LinkLabel is an ArrayList to store LinkLabels.
    Private _linkLabels As System.Collections.ArrayList
    ''' <summary>
    ''' Stays Nothing until a caller sets it.
    ''' </summary>
    Public Property LinkLabels() As Collections.ArrayList
        Get

            Return _linkLabels

        End Get
        Set(ByVal Value As Collections.ArrayList)
            ' Stores the caller's list itself, not a copy, so later changes by either side are
            ' shared.
            _linkLabels = Value
        End Set
    End Property

    Private _linkHrefs As System.Collections.ArrayList
    ''' <summary>
    ''' Also Nothing until set, and held by reference like LinkLabels.
    ''' </summary>
    Public Property LinkHrefs() As Collections.ArrayList
        Get
            Return _linkHrefs
        End Get
        Set(ByVal Value As Collections.ArrayList)
            _linkHrefs = Value
        End Set
    End Property

    Public mainForm As Form1


End Class
