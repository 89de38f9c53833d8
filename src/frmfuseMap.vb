''' <summary>
''' The fuse map of a logic device read from the programmer (View Fuse Map), with its maker and
''' part number. chkDummy takes the focus so that the map text is not selected.
''' </summary>
Public Class frmfuseMap

    ''' <summary>
    ''' SaveFuseMap leaves the main menu's programmer buttons off (WaitMsg "ON") while the map is
    ''' shown; closing the map turns them on again.
    ''' </summary>
    Private Sub frmfuseMap_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        frmMainMenu.WaitMsg("Off")
    End Sub

End Class
