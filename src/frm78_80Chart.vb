''' <summary>
''' Legend of the 78 and 80 wall chart files that frmFindDevice searches. The text is set in the designer part.
''' </summary>
Public Class frm78_80Chart

End Class
