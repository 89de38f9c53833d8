''' <summary>
''' Serial handshake choice. CommPortSetup reads the radio buttons of the default instance and
''' the settings file stores them, so closing the window only hides it and the choice stays.
''' </summary>
Public Class frmHandshake

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.Hide()
    End Sub

    Private Sub frmHandshake_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            Me.Hide()
        End If
    End Sub

End Class
