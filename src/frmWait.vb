''' <summary>
''' "Please wait" window shown while a Long command runs. It is shown with Show, never
''' ShowDialog, and shows strWaitMsg; WaitMsg("Off") closes it.
''' </summary>
Public Class frmWait

    Private Sub frmWait_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblWaitMsg.Text = strWaitMsg & "Please wait..."
    End Sub

    ''' <summary>
    ''' The caller goes on with the serial command at once, so the window paints itself now.
    ''' </summary>
    Private Sub frmWait_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        Me.Refresh()
    End Sub

End Class
