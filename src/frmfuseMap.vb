''' <summary>
''' The fuse map of a logic device read from the programmer (View Fuse Map), with its maker and
''' part number. chkDummy takes the focus so that the map text is not selected.
''' </summary>
Public Class frmfuseMap

End Class
