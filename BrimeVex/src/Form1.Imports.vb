Option Explicit On 
Option Strict On

Imports System.Web.HttpUtility
Imports mshtml

Partial Public Class Form1
    Inherits System.Windows.Forms.Form


#Region " Windows Form Designer generated code "

#End Region

End Class
