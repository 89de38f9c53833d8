''' <summary>
''' The electronic-ID search of the main menu as one list. The same rows go into the grids of
''' frmDevIDSrch, which btnDetails shows.
''' </summary>
Public Class frmDevice_ID_Search

    Private Sub btnDetails_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDetails.Click
        frmDevIDSrch.Show()
        frmDevIDSrch.BringToFront()
    End Sub

End Class
