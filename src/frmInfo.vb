''' <summary>
''' Copies a plain-text report to the clipboard and beeps: the main menu's title, the current time,
''' the programmer model, company, part number, sumcheck, a divider, then this form's message.
''' </summary>
Public Class frmInfo

    Private Sub btnCtrlC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCtrlC.Click
        Dim strText As String = frmMainMenu.Text
        ' Removing "Main Menu" leaves the rest of the main menu title as the report's first line.
        strText = Replace(strText, "Main Menu", "") & vbCrLf & Now() & vbCrLf
        strText = strText & "Programmer: " & strModel & vbCrLf
        strText = strText & frmMainMenu.txtCompany.Text & " - " & frmMainMenu.txtPartNumber.Text & vbCrLf
        strText = strText & "Sumcheck: " & frmMainMenu.txtRAMCS.Text & vbCrLf
        strText = strText & "-----------------------" + vbCrLf
        strText = strText & txtMsg.Text
        My.Computer.Clipboard.SetText(strText)
        Beep2()
    End Sub

End Class
