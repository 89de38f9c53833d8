''' <summary>
''' A message box with a check box, e.g. "Stop asking until next time PL2260+ is launched." The
''' check box starts from the caller's flag and its state is handed back in the same flag.
''' </summary>
Public Class myMsgBox

    Public Enum Buttons
        OK
        YesNo
    End Enum

    Public Shadows Enum Icon
        Information
        Question
    End Enum

    Public Overloads Shared Function Show(ByVal text As String, ByVal title As String, ByVal btns As Buttons, _
                                          ByVal ico As Icon, ByVal checkBoxText As String, ByRef flag As Boolean) As MsgBoxResult
        Using box As New myMsgBox
            box.Text = title
            box.lblMessage.Text = text
            box.chkFlag.Text = checkBoxText
            box.chkFlag.Checked = flag
            If ico = Icon.Question Then
                box.picIcon.Image = My.Resources.question_48
            Else
                box.picIcon.Image = My.Resources.info_48
            End If
            If btns = Buttons.YesNo Then
                box.btnOK.Visible = False
                box.AcceptButton = box.btnYes
                box.CancelButton = box.btnNo
            Else
                box.btnYes.Visible = False
                box.btnNo.Visible = False
                box.AcceptButton = box.btnOK
                box.CancelButton = box.btnOK
            End If
            ' The check box and the buttons move down below the message.
            box.chkFlag.Top = Math.Max(box.lblMessage.Bottom, box.picIcon.Bottom) + 12
            box.btnOK.Top = box.chkFlag.Bottom + 12
            box.btnYes.Top = box.btnOK.Top
            box.btnNo.Top = box.btnOK.Top
            box.ClientSize = New Size(Math.Max(box.ClientSize.Width, Math.Max(box.lblMessage.Right, box.chkFlag.Right) + 12), box.btnOK.Bottom + 12)
            box.ShowDialog()
            flag = box.chkFlag.Checked
            Return CType(box.DialogResult, MsgBoxResult)
        End Using
    End Function

End Class
