''' <summary>
''' Asks the user to press the Stag3000 RESET key to end a transfer. Callers only close it.
''' </summary>
Public Class frmStag3000ResetMsg

End Class
