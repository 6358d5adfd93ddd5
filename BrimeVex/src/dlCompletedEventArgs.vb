' Carries a task ID, list-view line number and dlThread.DlType value as event data, writing a
' debug line that marks the task as exiting its thread; also provides a counter whose increments
' are serialized by locking on itself.
Imports System.Threading

Public Class dlCompletedEventArgs
    Inherits EventArgs
    Public ReadOnly Property TaskID() As Integer
        Get
            Return _taskID
        End Get
    End Property
    Private _taskID As Integer

    Public ReadOnly Property LVLineNo() As Integer
        Get
            Return _lvLine
        End Get
    End Property
    Private _lvLine As Integer

    Public ReadOnly Property TaskType() As dlThread.DlType
        Get
            Return _taskType
        End Get
    End Property
    Private _taskType As dlThread.DlType

    ''' <summary>
    ''' Values are fixed here; the properties expose them read-only.
    ''' </summary>
    Public Sub New(ByVal TaskID As Integer, ByVal ListViewLineNo As Integer, ByVal TaskType As dlThread.DlType)
        _taskID = TaskID
        _lvLine = ListViewLineNo
        _taskType = TaskType

        System.Diagnostics.Debug.WriteLine("Task ID: " & TaskID & " line# " & _lvLine & " exiting thread")
    End Sub
End Class


Friend Class NextThread
    Private _Next As Integer
    Public ReadOnly Property N() As Integer
        Get
            Return _Next
        End Get
    End Property
    Public Sub IncrementN()
        ' Locking on the instance serializes concurrent increments, though reads of N take no
        ' lock.
        SyncLock Me
            _Next += 1
        End SyncLock
    End Sub
    ''' <summary>
    ''' For example, New NextThread(3) followed by one IncrementN gives N = 4.
    ''' </summary>
    Public Sub New(ByVal init As Integer)
        _Next = init
    End Sub
End Class
