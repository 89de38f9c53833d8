''' <summary>
''' RS-232 hints for the Stag3000, shown instead of frmInterface_Hints. The text is set in the designer part.
''' </summary>
Public Class frmStag3000_Intf_Hints

End Class
