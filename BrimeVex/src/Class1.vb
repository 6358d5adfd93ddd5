''' <summary>
''' Holds three independent helper classes that share no state. Thread1Status is a boolean flag
''' whose setters lock on the instance. ListViewItemComparer orders ListViewItems by the text of one
''' subitem column, either as decimals or as strings, and can be switched off so that every pair
''' compares equal. CurrentPage is a plain holder for four strings (URL, Encoding, Title and HTML)
''' with no logic of its own.
''' </summary>
Public Class Thread1Status

    ''' <summary>
    ''' Only the two setters below write this field. ThreadStarted returns it, and it starts False.
    ''' </summary>
    Private _thread1Started As Boolean


    Public Sub SetThreadStartedOn()
        ' Locking on Me makes the two setters serialise with each other and with any other code
        ' that locks this same object. The ThreadStarted getter reads the field without taking the
        ' lock.
        SyncLock Me
            _thread1Started = True
        End SyncLock
    End Sub

    Public Sub SetThreadStartedOff()
        SyncLock Me
            _thread1Started = False
        End SyncLock
    End Sub

    Public ReadOnly Property ThreadStarted() As Boolean
        Get
            Return _thread1Started
        End Get
    End Property
End Class

Public Class ListViewItemComparer
    Implements IComparer

    Public Enum ListViewColumnDataTypeSortOrder
        SortByString
    End Enum

    Private _Column As Integer
    ''' <summary>
    ''' Selects the parse path in Compare. It defaults to False, so a comparer built with only a
    ''' column index compares text.
    ''' </summary>
    Private _Numeric As Boolean = False
    Private _StopCompare As Boolean

    Public Property Column() As Integer
        Get
            Return (_Column)
        End Get
        Set(ByVal Value As Integer)
            _Column = Value
        End Set
    End Property

    Public Property Numeric() As Boolean
        Get
            Return (_Numeric)
        End Get
        Set(ByVal Value As Boolean)
            _Numeric = Value
        End Set
    End Property

    Public Property StopCompare() As Boolean
        Get
            Return (_StopCompare)
        End Get
        Set(ByVal Value As Boolean)
            _StopCompare = Value
        End Set
    End Property

    ''' <summary>
    ''' Only the column is set here, so Numeric and StopCompare keep their defaults (False) until
    ''' they are assigned.
    ''' </summary>
    Public Sub New(ByVal columnIndex As Integer)
        Column = columnIndex
    End Sub

    ''' <summary>
    ''' Both arguments are cast to ListViewItem, so any other object type throws
    ''' InvalidCastException. The result comes from the subitem at Column of each item, and a
    ''' negative, zero or positive value puts x before, level with, or after y.
    ''' </summary>
    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
        If Not _StopCompare Then
            Dim TempDecA As Decimal
            Dim TempDecB As Decimal
            Dim TempStrA As String
            Dim TempStrB As String
            Dim listX As ListViewItem
            Dim listY As ListViewItem

            listX = CType(x, ListViewItem)
            listY = CType(y, ListViewItem)

            ' If the text is not a valid decimal, or Column is past the item's last subitem, the
            ' Catch turns the value into 0. For example, "12" against "n/a" compares 12 with 0 and
            ' returns a positive value, and "n/a" against "0" returns 0.
            If Numeric Then
                Try
                    TempDecA = Decimal.Parse(listX.SubItems(Column).Text)
                Catch
                    TempDecA = 0
                End Try
                Try
                    TempDecB = Decimal.Parse(listY.SubItems(Column).Text)
                Catch
                    TempDecB = 0
                End Try
                Compare = Decimal.Compare(TempDecA, TempDecB)
            Else
                ' A missing subitem becomes a single space rather than an exception, so such items
                ' usually sort near the top. String.Compare with two arguments uses the current
                ' culture and is case-sensitive.
                Try
                    TempStrA = listX.SubItems(Column).Text
                Catch ex As Exception
                    TempStrA = " "
                End Try
                Try
                    TempStrB = listY.SubItems(Column).Text
                Catch ex As Exception
                    TempStrB = " "
                End Try
                Compare = String.Compare(TempStrA, TempStrB)
            End If
        Else
            ' Nothing converts to 0 for an Integer result, so while StopCompare is True every pair
            ' counts as equal and the order after a sort is not defined.
            Return Nothing
        End If

    End Function
End Class

''' <summary>
''' Each property simply stores and returns its string with no checks, and all four start as
''' Nothing.
''' </summary>
Public Class CurrentPage

    Private _URL As String
    Private _Encoding As String
    Private _Title As String
    Private _HTML As String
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

    Public Property HTML() As String
        Get
            Return _HTML
        End Get
        Set(ByVal Value As String)
            _HTML = Value
        End Set
    End Property

End Class
