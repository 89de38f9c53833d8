''' <summary>
''' Tip window for splitting and loading large EPROM images. The text is set in the designer part.
''' </summary>
Public Class frmSplitImage

End Class
