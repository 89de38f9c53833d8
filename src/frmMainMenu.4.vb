Imports System.Math
Imports System.IO.Ports

Partial Public Class frmMainMenu
    INHERITS System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

End Class
