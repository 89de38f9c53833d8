''' <summary>
''' Empty form class with no controls, handlers or behavior yet.
''' </summary>
Public Class frmPAL_to_GAL

End Class
