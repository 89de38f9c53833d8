''' <summary>
''' Declares the hints form class, with no members or handlers of its own.
''' </summary>
Public Class frmInterface_Hints


End Class
