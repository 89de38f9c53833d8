''' <summary>
''' Message shown while a UniFamily system test runs. Callers only close it.
''' </summary>
Public Class frmUniSysTest

End Class
