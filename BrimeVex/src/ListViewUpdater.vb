' Carries changes to a ListView from worker threads onto the thread that owns the control. Each
' public method stores its arguments in private fields while holding a lock on the instance. It
' then calls Invoke with a private method that reads those fields on the control's thread. Invoke
' blocks until that method returns, and the lock is held the whole time. So while callers go
' through these methods, one call's staged values cannot be replaced by another's before they are
' applied.
Imports System.Threading
Imports System.Windows.Forms

Public Class ListViewUpdater
    ''' <summary>
    ''' Staging slots for one pending update; each public method fills them under the lock, and the
    ''' invoked method reads them on the control's thread.
    ''' </summary>
    Private _Text As String
    Private _row As Integer
    Private _col As Integer
    Private _image As Integer
    Private _color As System.Drawing.Color
    ''' <summary>
    ''' The nineteen values of a row being added: _col0_data becomes the item text, and _col1_data
    ''' to _col18_data become sub-items 1 to 18 in that order.
    ''' </summary>
    Private _col0_data As String
    Private _col1_data As String
    Private _col2_data As String
    Private _col3_data As String
    Private _col4_data As String
    Private _col5_data As String
    Private _col6_data As String
    Private _col7_data As String
    Private _col8_data As String
    Private _col9_data As String
    Private _col10_data As String
    Private _col11_data As String
    Private _col12_data As String
    Private _col13_data As String
    Private _col14_data As String
    Private _col15_data As String
    Private _col16_data As String
    Private _col17_data As String
    Private _col18_data As String

    ''' <summary>
    ''' Set once by the constructor; Invoke needs this control's window handle to exist, so updates
    ''' must wait until the ListView has been created.
    ''' </summary>
    Private _ControlToUpdate As ListView

#Region " Property Accessors"
    ''' <summary>
    ''' The <see cref="Control"/> to update.
    ''' </summary>
    Public ReadOnly Property ControlToUpdate() As ListView
        Get
            Return _ControlToUpdate
        End Get
    End Property

#End Region

    ''' <summary>
    ''' Initializes a new instance of this class.
    ''' </summary>
    ''' <param name="controlToUpdate">The <see cref="Control"/> to update.</param>
    Public Sub New(ByVal controlToUpdate As ListView)

        MyBase.New()
        Me._ControlToUpdate = controlToUpdate
    End Sub

    ''' <summary>
    ''' Thread safe code to update the Text Property of the 
    ''' ControlToUpdate ListView
    ''' </summary>
    Public Overloads Sub UpdateRow(ByVal row As Integer, ByVal col As Integer, ByVal txt As String, ByVal img As Integer, ByVal color As Drawing.Color)
        ' Locking the instance stops another thread from overwriting the staged fields before
        ' Invoke, which blocks until the UI method returns, has applied them.
        SyncLock Me
            Me._Text = txt
            Me._row = row
            Me._col = col
            Me._image = img
            Me._color = color

            ' An exception inside the invoked method, such as a row or column past the end, is
            ' thrown again here, and the lock is released as the block exits.
            Me.ControlToUpdate.Invoke(New MethodInvoker(AddressOf ThreadSafeTextImageUpdateWithBackColor))
        End SyncLock
    End Sub

    ''' <summary>
    ''' Thread safe code to update the Text Property of the 
    ''' ControlToUpdate ListView
    ''' </summary>
    Public Overloads Sub UpdateRow(ByVal row As Integer, ByVal col As Integer, ByVal txt As String, ByVal img As Integer)
        SyncLock Me
            Me._Text = txt
            Me._row = row
            Me._col = col
            Me._image = img

            ' Leaves _color as set by an earlier call; only the text and image are applied.
            Me.ControlToUpdate.Invoke(New MethodInvoker(AddressOf ThreadSafeTextImageUpdate))
        End SyncLock
    End Sub

    ''' <summary>
    ''' Thread safe code to update the Text Property of the 
    ''' ControlToUpdate ListView
    ''' </summary>
    Public Overloads Sub UpdateRow(ByVal row As Integer, ByVal col As Integer, ByVal txt As String)
        SyncLock Me
            Me._Text = txt
            Me._row = row
            Me._col = col

            Me.ControlToUpdate.Invoke(New MethodInvoker(AddressOf ThreadSafeTextUpdate))
        End SyncLock
    End Sub

    ''' <summary>
    ''' Row must be the index the new item receives, because ThreadSafeAddRow adds the item and then
    ''' finds it by _row: with three items present, pass 3; passing 2 would hang the sub-items on
    ''' the previous item.
    ''' </summary>
    Public Overloads Sub AddRow(ByVal row As Integer, _
                            ByVal col0 As String, _
                            ByVal col1 As String, _
                            ByVal col2 As String, _
                            ByVal col3 As String, _
                            ByVal col4 As String, _
                            ByVal col5 As String, _
                            ByVal col6 As String, _
                            ByVal col7 As String, _
                            ByVal col8 As String, _
                            ByVal col9 As String, _
                            ByVal col10 As String, _
                            ByVal col11 As String, _
                            ByVal col12 As String, _
                            ByVal col13 As String, _
                            ByVal col14 As String, _
                            ByVal col15 As String, _
                            ByVal col16 As String, _
                            ByVal col17 As String, _
                            ByVal col18 As String)

        SyncLock Me
            Me._row = row
            Me._col0_data = col0
            Me._col1_data = col1
            Me._col2_data = col2
            Me._col3_data = col3
            Me._col4_data = col4
            Me._col5_data = col5
            Me._col6_data = col6
            Me._col7_data = col7
            Me._col8_data = col8
            Me._col9_data = col9
            Me._col10_data = col10
            Me._col11_data = col11
            Me._col12_data = col12
            Me._col13_data = col13
            Me._col14_data = col14
            Me._col15_data = col15
            Me._col16_data = col16
            Me._col17_data = col17
            Me._col18_data = col18

            Me.ControlToUpdate.Invoke(New MethodInvoker(AddressOf ThreadSafeAddRow))
        End SyncLock
    End Sub

    ''' <summary>
    ''' Set the text through the Invoke method
    ''' </summary>
    Private Sub ThreadSafeTextImageUpdateWithBackColor()
        ' Text goes to one sub-item, while the image and back colour apply to the whole item;
        ' column 0 is the item's own text.
        Me.ControlToUpdate.Items(Me._row).SubItems(Me._col).Text = Me._Text
        Me.ControlToUpdate.Items(Me._row).ImageIndex = Me._image
        Me.ControlToUpdate.Items(Me._row).BackColor = Me._color
    End Sub

    ''' <summary>
    ''' Set the text through the Invoke method
    ''' </summary>
    Private Sub ThreadSafeTextImageUpdate()
        Me.ControlToUpdate.Items(Me._row).SubItems(Me._col).Text = Me._Text
        Me.ControlToUpdate.Items(Me._row).ImageIndex = Me._image
    End Sub

    ''' <summary>
    ''' Set the text through the Invoke method
    ''' </summary>
    Private Sub ThreadSafeTextUpdate()
        Me.ControlToUpdate.Items(Me._row).SubItems(Me._col).Text = Me._Text
    End Sub

    ''' <summary>
    ''' Runs on the control's thread; after the item is added, its sub-items are appended one by
    ''' one, so a new row that starts with only its text ends up with 19 columns.
    ''' </summary>
    Private Sub ThreadSafeAddRow()
        Me.ControlToUpdate.Items.Add(Me._col0_data)
        Me.ControlToUpdate.Items(Me._row).SubItems.Add(Me._col1_data)
        Me.ControlToUpdate.Items(Me._row).SubItems.Add(Me._col2_data)
        Me.ControlToUpdate.Items(Me._row).SubItems.Add(Me._col3_data)
        Me.ControlToUpdate.Items(Me._row).SubItems.Add(Me._col4_data)
        Me.ControlToUpdate.Items(Me._row).SubItems.Add(Me._col5_data)
        Me.ControlToUpdate.Items(Me._row).SubItems.Add(Me._col6_data)
        Me.ControlToUpdate.Items(Me._row).SubItems.Add(Me._col7_data)
        Me.ControlToUpdate.Items(Me._row).SubItems.Add(Me._col8_data)
        Me.ControlToUpdate.Items(Me._row).SubItems.Add(Me._col9_data)
        Me.ControlToUpdate.Items(Me._row).SubItems.Add(Me._col10_data)
        Me.ControlToUpdate.Items(Me._row).SubItems.Add(Me._col11_data)
        Me.ControlToUpdate.Items(Me._row).SubItems.Add(Me._col12_data)
        Me.ControlToUpdate.Items(Me._row).SubItems.Add(Me._col13_data)
        Me.ControlToUpdate.Items(Me._row).SubItems.Add(Me._col14_data)
        Me.ControlToUpdate.Items(Me._row).SubItems.Add(Me._col15_data)
        Me.ControlToUpdate.Items(Me._row).SubItems.Add(Me._col16_data)
        Me.ControlToUpdate.Items(Me._row).SubItems.Add(Me._col17_data)
        Me.ControlToUpdate.Items(Me._row).SubItems.Add(Me._col18_data)
        ' Each row added here starts with the first image of the ListView's image list.
        Me.ControlToUpdate.Items(Me._row).ImageIndex = 0

    End Sub
End Class
