''' <summary>
''' Legend of the 86 wall chart files that frmFindDevice searches. The text is set in the designer part.
''' </summary>
Public Class frmDevNotes

End Class
