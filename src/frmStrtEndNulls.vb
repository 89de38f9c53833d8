''' <summary>
''' What ModConvFmts cut from the start and the end of data received from the programmer.
''' </summary>
Public Class frmStrtEndNulls

End Class
