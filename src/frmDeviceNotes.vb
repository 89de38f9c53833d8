''' <summary>
''' The footnotes of the selected device, filled by frmDevSelect.FootnoteFind.
''' </summary>
Public Class frmDeviceNotes

End Class
