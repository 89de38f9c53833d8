''' <summary>
''' Error notes for the E-H 4A window (frm4A). The text is set in the designer part.
''' </summary>
Public Class frm4AErrors

End Class
