''' <summary>
''' Shows six programmer options as check boxes and sends them to the device as four commands. The
''' shared array UniPrevSysConfigStates carries the states: load copies it into the boxes, and the
''' send button copies the boxes back before Send_UFamConfig reads it. The array therefore needs six
''' entries before the form loads. Defaults only changes the boxes; nothing is stored or sent until
''' the send button is clicked.
''' </summary>
Public Class frmSysConf

    Private Sub btnDefaults_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDefaults.Click
        With Me
            .chkIllegal.Checked = False
            .chkBlank.Checked = False
            .chkErase.Checked = False
            .chkContinuity.Checked = True
            .chkEID.Checked = True
            .chkSecFuse.Checked = False
            .txtSaveMsg.Text = "Click 'Set States' button. "
        End With
    End Sub

    Public Sub btnSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSend.Click
        ' ReDim without Preserve replaces the array with six new entries, filled below in the
        ' index order that load and Send_UFamConfig read.
        ReDim UniPrevSysConfigStates(5)
        With Me
            UniPrevSysConfigStates(0) = .chkIllegal.Checked
            UniPrevSysConfigStates(1) = .chkBlank.Checked
            UniPrevSysConfigStates(2) = .chkContinuity.Checked
            UniPrevSysConfigStates(3) = .chkErase.Checked
            UniPrevSysConfigStates(4) = .chkEID.Checked
            UniPrevSysConfigStates(5) = .chkSecFuse.Checked
            .txtSaveMsg.Text = "Saving..."
            Send_UFamConfig()
            Beep2()
            ' The status is the one left by the last command sent, since Send_UFamConfig stops at
            ' the first failure.
            If UCase(strCmdStatus) <> "FAIL" Then
                .txtSaveMsg.Text = "Saved to Programmer"
            Else
                .txtSaveMsg.Text = "Save Failed"
            End If
        End With
    End Sub

    Private Sub frmSysConf_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With Me
            .chkIllegal.Checked = UniPrevSysConfigStates(0)
            .chkBlank.Checked = UniPrevSysConfigStates(1)
            ' Index 3 holds erase and index 2 continuity, so the boxes are not read in index
            ' order.
            .chkErase.Checked = UniPrevSysConfigStates(3)
            .chkContinuity.Checked = UniPrevSysConfigStates(2)
            .chkEID.Checked = UniPrevSysConfigStates(4)
            .chkSecFuse.Checked = UniPrevSysConfigStates(5)
        End With
    End Sub

    Public Sub Send_UFamConfig()
        Dim entry, entry2 As Integer
        Dim strIDBSystemConfig As String = "n03]"
        Dim strIDBSysConfig As String = "n24]"
        Dim tempComm As String = ""
        entry = 0
        entry2 = 0
        ' Each option adds its bit to entry when set and to entry2 when clear, so the two always
        ' sum to 75; with the defaults, entry is 64 and entry2 is 11.
        If UniPrevSysConfigStates(0) = True Then
            entry = entry + 1
        Else
            entry2 = entry2 + 1
        End If
        If UniPrevSysConfigStates(1) = True Then
            entry = entry + 2
        Else
            entry2 = entry2 + 2
        End If
        If UniPrevSysConfigStates(2) = True Then
            entry = entry + 64
        Else
            entry2 = entry2 + 64
        End If
        If UniPrevSysConfigStates(3) = True Then
            entry = entry + 8
        Else
            entry2 = entry2 + 8
        End If
        'IDB System Config
        If UniPrevSysConfigStates(4) = True Then
            ' The template holds one n, giving 103] when set and 003] when clear.
            strIDBSystemConfig = Replace(strIDBSystemConfig, "n", "1")
        Else
            strIDBSystemConfig = Replace(strIDBSystemConfig, "n", "0")
        End If
        'IDB Sys Config
        If UniPrevSysConfigStates(5) = True Then
            strIDBSysConfig = Replace(strIDBSysConfig, "n", "1")
        Else
            strIDBSysConfig = Replace(strIDBSysConfig, "n", "0")
        End If
        ' X3 gives three upper-case hex digits, so 64 becomes 0402A] and 11 below becomes 00B2B].
        tempComm = entry.ToString("X3") & "2A]"
        frmMainMenu.Send_CommPort(tempComm, "Short")
        ' A Fail status skips the remaining commands.
        If strCmdStatus = "Fail" Then
            Exit Sub
        End If
        tempComm = entry2.ToString("X3") & "2B]"
        frmMainMenu.Send_CommPort(tempComm, "Short")
        If strCmdStatus = "Fail" Then
            Exit Sub
        End If
        tempComm = strIDBSystemConfig
        frmMainMenu.Send_CommPort(tempComm, "Short")
        If strCmdStatus = "Fail" Then
            Exit Sub
        End If
        tempComm = strIDBSysConfig
        frmMainMenu.Send_CommPort(tempComm, "Short")
        If strCmdStatus = "Fail" Then
            Exit Sub
        End If
    End Sub

End Class
