''' <summary>
''' RS-232 hints for the Minato models, shown instead of frmInterface_Hints. The text is set in the designer part.
''' </summary>
Public Class frmMinato_Intf_Hints

End Class
