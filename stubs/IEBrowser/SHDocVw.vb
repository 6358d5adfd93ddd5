' Stand-in for the SHDocVw interop namespace (shdocvw.dll, the IE browser's type library). No COM or
' IE here. BrimeVex only imports this namespace; the one public type below makes it exist, since an
' Imports of a namespace without public members is reported as missing.
Option Strict On

Namespace SHDocVw

    ''' <summary>Marks the SHDocVw namespace; it has no use of its own.</summary>
    Public NotInheritable Class NamespaceMarker
        Private Sub New()
        End Sub
    End Class

End Namespace
