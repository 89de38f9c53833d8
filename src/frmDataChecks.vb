''' <summary>
''' Sums, checksums and CRCs of the bytes selected in the hex editor.
''' </summary>
Public Class frmDataChecks

End Class
