Option Strict Off
Option Explicit On
Imports SHDocVw
Imports mshtml

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " 變數 & 物件宣告 & Properties "

#Region " - Windows Controls "

#End Region

#End Region
End Class
