Public Class ScratchPad

    ''' <summary>
    ''' Controls stay Nothing until InitializeComponent runs below, so touch them afterwards.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

End Class
