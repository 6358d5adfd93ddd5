''' <summary>
''' Controls are declared and laid out in the designer partial class.
''' </summary>
Public Class TextClipper
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#End Region

End Class
