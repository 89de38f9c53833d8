' Runs one IC programming job over the serial link, from pre-checks through burn and verify, and
' reports the outcome in the form's fields and message boxes. btnProgDev_Click checks the
' connection and family/pin state, asks the user to confirm settings, and loads memory parameters.
' It then sends the model-specific fuse, blank/test, Ford and XPRO1 option commands and builds the
' program command in the shared strCmd. In single mode it sends that command and a matching verify
' command itself; in repeat mode DoRepeatBurns reuses strCmd on each pass until a verify succeeds.
' After every Send_CommPort call the code reads the shared strCmdStatus and strRead, so each step
' checks them before the next send.
Partial Public Class frmMainMenu
    Inherits System.Windows.Forms.Form

#Region "Program 2260 Device"

    Private Sub btnProgDev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProgDev.Click
        Dim i As Integer
        ' Keeps the clicked control in the shared btn field before any other step runs.
        btn = sender
        If PreConnectionTests() = False Then Exit Sub
        ' Resets the status so a "Fail" left by an earlier command cannot end this run at the
        ' MemoryParameters check.
        strCmdStatus = "Pass"
        ' Programming only continues once the family/pin code has been sent for the current part;
        ' otherwise the user is told which button to use first.
        If bFam_Pin_Current = False Then
            Dim strMsg As String = "Fam/Pin Code for this IC P/N not sent to Programmer yet. Will Abort."
            strMsg &= vbCrLf & vbCrLf & "Then click on 'Send Fam/Pin' button to set IC defaults."
            strMsg &= vbCrLf & "Edit Start Addresses, Block Size, IO Offset if needed."
            Beep2()
            MsgBox(strMsg, CriticalOKOnly, "Program IC Device")
            Exit Sub
        End If

        Dim strPreDevProg As String = ""
        If LogicDevice = False Then
            ' Only these models get the extra "Set Size" item in the confirmation text.
            If strModel = "280" Or strModel = "288" Or strModel = "Series 1000" Or strModel = "PSX500/1000" _
                Or strModel = "GangPak" Then
                strPreDevProg = "Set Size, "
            End If
            strPreDevProg &= "Device P/N, Start Addresses, Block Size, Offset Correct?"
            strPreDevProg &= vbCrLf & vbCrLf & "If so. insert IC Device into Programmer."
        Else ' LogicPak 
            strPreDevProg = "Device P/N Correct?"
        End If

        strPreDevProg &= vbCrLf & vbCrLf & "Click 'No' to correct."
        ' The confirmation prompt appears only while chkShowInfo is checked; any answer other than
        ' Yes ends the run before anything is sent to the programmer.
        If chkShowInfo.Checked = True Then
            Beep2()
            Dim x As MsgBoxResult = MsgBox(strPreDevProg, QuestionYN, "Program IC Device")
            If x <> MsgBoxResult.Yes Then Exit Sub
        End If

        ' Get Memory Parameters/Addresses in I/O mode & determine bFam_Pin_Current
        If InStr(strModel, "XPRO1") = 0 Then
            ' XPRO1 models skip this block entirely; for other models the parameters are read for
            ' non-logic devices and for LogicPak, and a "Fail" aborts the run.
            If LogicDevice = False Or strModel = "LogicPak" Then
                MemoryParameters()
                If strCmdStatus = "Fail" Then Exit Sub
            End If
        End If

        ' Start timer function
        start_time = Now()
        ' Set Security Fuse response to Fuse command
        If LogicDevice Then
            Dim strTheSecFuseCmd As String = ""
            ' Each model and checkbox pair maps to one key for the Select below; a model not
            ' listed leaves the key empty, so Case Else clears strCmd and nothing is sent.
            If strModel = "212" And chkSecFuse.Checked = True Then strTheSecFuseCmd = "212"
            If strModel = "Model 60" And chkSecFuse.Checked = True Then strTheSecFuseCmd = "Mdl60withFuse"
            If strModel = "Model 60" And chkSecFuse.Checked = False Then strTheSecFuseCmd = "Mdl60withoutFuse"
            If strModel = "LogicPak" And chkSecFuse.Checked = True Then strTheSecFuseCmd = "LogicwithFuse"
            If strModel = "LogicPak" And chkSecFuse.Checked = False Then strTheSecFuseCmd = "LogicwithoutFuse"
            If strModel = "Stag3000" And chkSecFuse.Checked = True Then strTheSecFuseCmd = "Stag3000withFuse"
            If strModel = "Stag3000" And chkSecFuse.Checked = False Then strTheSecFuseCmd = "Stag3000withoutFuse"

            Select Case strTheSecFuseCmd
                Case "212"
                    ' Model 212 cannot set the fuse remotely, so the user only confirms or cancels
                    ' and strCmd is cleared.
                    Dim x As MsgBoxResult = MsgBox("Security Fuse enable/disable must be set from front panel for Model 212L" & vbCrLf _
                                             & "Continue or cancel?", QuestionOKCancel)
                    If x = MsgBoxResult.Cancel Then Exit Sub
                    strCmd = ""
                Case "Mdl60withoutFuse"
                    strCmd = "E7]" & vbCr & "0"
                Case "Mdl60withFuse"
                    strCmd = "E7]" & vbCr & "3"
                Case "LogicwithoutFuse"
                    strCmd = "E7]"
                Case "LogicwithFuse"
                    strCmd = "E7]"
                Case "Stag3000withoutFuse"
                    strCmd = "S3 0"
                Case "Stag3000withFuse"
                    strCmd = "S3 1"
                Case Else
                    strCmd = ""
            End Select
            ' LogicPak picks a fuse command, but it is never sent here; LogicPak programming goes
            ' through LPak_TerminalBurn further down.
            If strModel <> "LogicPak" Then
                If strCmd <> "" Then
                    Send_CommPort(strCmd, "Short")
                    If strCmdStatus = "Fail" Then
                        Beep2()
                        MsgBox("Setting Security Fuse failed. Will Abort!", CriticalOKOnly, "Program IC Device")
                        Exit Sub
                    End If
                End If
            End If
        End If

        strWaitMsg = "Programming Device..." & vbCrLf
        WaitMsg("On")
        ' Lets the wait message paint before the long serial exchanges that follow.
        Application.DoEvents()

        ' Model 60 logic devices run a blank check first; if it fails, the user may still
        ' continue, and the dialog defaults to No.
        If LogicDevice And strModel = "Model 60" Then
            ' Verify blank if Model 60
            strCmd = "B"
            Send_CommPort(strCmd, "Long")
            If strCmdStatus = "Fail" Then
                Beep2()
                Dim x As MsgBoxResult = MsgBox("Device not Blank!  Do you wish to continue?", QuestionYN Or MsgBoxStyle.Critical Or MsgBoxStyle.DefaultButton2, "Program IC Device")
                If x = MsgBoxResult.No Then WaitMsg("Off") : Exit Sub
            End If
            ' Test device to make certain pins are not shorted together or open
            strCmd = "T"
            ' A failed pin test ends the run with only a beep, because no message box is shown
            ' here.
            Send_CommPort(strCmd, "Long")
            If strCmdStatus = "Fail" Then
                Beep2()
                WaitMsg("Off")
                Exit Sub
            End If
        End If

        ' Ford parts need two commands, in order, before the burn: first "0;", then the RAM start
        ' address with a "<" suffix; either failure aborts the run.
        If bFORD_Device = True Then
            strCmd = "0;"
            Send_CommPort(strCmd, "Short")
            If strCmdStatus = "Fail" Then
                Beep2()
                MsgBox("Setting Ford IC Block Size failed. Will Abort!", CriticalOKOnly, "Set Block Size")
                WaitMsg("Off")
                Exit Sub
            End If
            strCmd = strFordRAMStart & "<" 'Set RAM Start Addr
            Send_CommPort(strCmd, "Short")
            If strCmdStatus = "Fail" Then
                Beep2()
                MsgBox("Setting Ford IC RAM Start Address failed. Will Abort!", CriticalOKOnly, "Set Block Size")
                WaitMsg("Off")
                Exit Sub
            End If
        End If

        If InStr(strModel, "XPRO1") <> 0 Then
            ' Put Programmer into Pre-Program options loop for USB 
            ' and IDchk & Write Special 2816 IC response
            Dim strBtnCaption As String = btnProgDev.Text
            ' For XPRO1 the programmer is put into its pre-program options loop, and each option
            ' is then answered in turn.
            strCmd = "/O"
            Send_CommPort(strCmd, "short")
            If strCmdStatus = "Fail" Then
                Beep2()
                MsgBox("Did not successfully enter Pre-Program Options!", CriticalOKOnly, "Program IC Device")
                WaitMsg("Off")
                btnProgDev.Text = strBtnCaption
                Exit Sub
            End If
            ' Check for and Send USB mode
            Send_CommPort("", "short")
            ' The last character of the reply holds the programmer's current Y/N setting, and a
            ' space is sent only when it disagrees with chkIDChk. Example: box unchecked and reply
            ' ending "Y" sends one space.
            Dim strReadSend As String = Microsoft.VisualBasic.Right(strRead, 1)
            If chkIDChk.Checked = False And strReadSend = "Y" Then
                Send_CommPort(" ", "short")
            ElseIf chkIDChk.Checked = True And strReadSend = "N" Then
                Send_CommPort(" ", "short")
            End If
            ' Check for and Send IDchk
            Send_CommPort("", "short")
            Send_CommPort("", "short")
            strReadSend = Microsoft.VisualBasic.Right(strRead, 1)
            If strReadSend = "Y" Then
                Send_CommPort(" ", "short")
            End If
            Send_CommPort("", "short") ' send cr
        End If

        ' Builds the program command for each model. Example: model "280" with numSetSize showing
        ' "2" gives "2P", and the verify step later uses "2V".
        If strModel = "Stag3000" Then
            strCmd = "P0"
        ElseIf strModel = "280" Or strModel = "288" _
            Or strModel = "Series 1000" Or strModel = "PSX500/1000" Then
            strCmd = numSetSize.Text & "P"
        ElseIf strModel = "Minato1866" Or strModel = "Minato1890A" Then
            strCmd = "W"
        ElseIf strModel = "LogicPak" Then
            ' new 0.75
            LPak_TerminalBurn()
            If strCmdStatus = "Fail" Then
                Beep2()
                MsgBox("Did not successfully program Device!", CriticalOKOnly, "Program IC Device")
                txtVerifyDev.Text = "?"
                WaitMsg("Off")
                Exit Sub
            ElseIf strCmdStatus = "ERRORCODE" Then
                btnErrorCodes_Click(sender, e)
                WaitMsg("Off")
                Exit Sub
            End If
        Else
            strCmd = "P"
        End If

        ' Result fields are reset to placeholders so a new run never shows results left over from
        ' a previous run.
        txtDevID.Text = "DevID"
        If strModel = "Digelec804-5" Then txtDevID.Text = ""
        txtBlankCheck.Text = "?"
        txtIllegalBitTest.Text = "?"
        txtVerifyDev.Text = "?"
        i = 0

        ' In repeat mode the confirmation setting is saved, then cleared for the whole loop, and
        ' restored afterwards; total_time marks the start of all attempts.
        If chkRepeat.Checked Then
            txtRptCnt.Text = ""
            txtElapsedTime.Text = ""
            Dim bShowInfo As Boolean
            bShowInfo = chkShowInfo.Checked
            chkShowInfo.Checked = False
            total_time = Now()
            ' Do a while loop here for Repeat Burns
            While chkRepeat.Checked = True And txtVerifyDev.Text <> "OK"
                Application.DoEvents()
                wait(200)
                ' Start timer function
                start_time = Now()
                DoRepeatBurns()
                If strCmdStatus = "Fail" Then
                    ' A failure reply of "21" ends the loop; any other failure counts as one
                    ' attempt and shows that pass's time to three decimals, e.g. 4.2 s shows as
                    ' "4.200".
                    If strRead <> "21" Then
                        ' End timer function
                        stop_time = Now()
                        elapsed_time = stop_time.Subtract(start_time)
                        i = i + 1
                        txtRptCnt.Text = i
                        txtElapsedTime.Text = elapsed_time.TotalSeconds.ToString("0.000")
                        'Show what we have done by displaying the elapsed time
                        Application.DoEvents()
                    Else
                        Exit While
                    End If
                Else
                    ' A pass that ends without "Fail" means the verify succeeded, so the loop
                    ' stops.
                    Exit While
                End If
            End While
            chkShowInfo.Checked = bShowInfo
        Else
            ' LogicPak was already burned above, so only the other models send the program command
            ' here. For XPRO1 the reply text is shown instead of checking for failure.
            If strModel <> "LogicPak" Then
                strPreDevProg = btnProgDev.Text
                btnProgDev.Text = "Burning!" & vbCrLf & " " & vbCrLf & " "
                Send_CommPort(strCmd, "Long")
                If InStr(strModel, "XPRO1") <> 0 Then
                    showStrReadInfo()
                ElseIf strCmdStatus = "Fail" Then
                    Beep2()
                    MsgBox("Did not successfully program Device!", CriticalOKOnly, "Program IC Device")
                    WaitMsg("Off")
                    btnProgDev.Text = strPreDevProg
                    Exit Sub
                End If
            End If
            Beep2()
            btnProgDev.Text = "Verifying!" & vbCrLf & " " & vbCrLf & " "
            strWaitMsg = "Verifying Device..." & vbCrLf
            WaitMsg("On")
            ' The verify command mirrors the program command: size-prefixed for these models
            ' (GangPak included here), plain "V" for all others.
            If strModel = "280" Or strModel = "288" _
                Or strModel = "Series 1000" Or strModel = "PSX500/1000" _
                Or strModel = "GangPak" Then
                strCmd = numSetSize.Text & "V"
            ElseIf strModel = "Minato1866" Or strModel = "Minato1890A" Then
                strCmd = "V"
            Else
                strCmd = "V"
            End If
            Send_CommPort(strCmd, "Long")
            WaitMsg("Off")
            btnProgDev.Text = strPreDevProg
            Beep2()
            ' stop_time is set on both outcomes so the elapsed time below is always taken from
            ' start_time, which was set before the fuse step.
            If strCmdStatus = "Fail" Then
                ' End timer function
                stop_time = Now()
                MsgBox("Programming completed, but Device data does not Verify with Programmer RAM!", CriticalOKOnly, "Program IC Device")
            Else
                ' End timer function
                stop_time = Now()
                txtVerifyDev.Text = "OK"
                ' For XPRO1 the new reply text is shown with the earlier message text added below
                ' a dashed separator.
                If InStr(strModel, "XPRO1") <> 0 Then
                    strPreDevProg = frmInfo.txtMsg.Text
                    showStrReadInfo()
                    frmInfo.txtMsg.Text = frmInfo.txtMsg.Text & "----------" & vbCrLf & strPreDevProg
                Else
                    strPreDevProg = "Device successfully Programmed and Verified with RAM data!"
                    MsgBox(strPreDevProg, InfoOKOnly, "Program IC Device")
                End If
            End If
            elapsed_time = stop_time.Subtract(start_time)
            ' Adds the last reply and the run time, rounded to one decimal, to the top of the
            ' serial monitor. Example: 12.345 s appears as "{12.3secs}".
            frmSerMon.rtbReceive.Text = strRead1 & vbCrLf & frmSerMon.rtbReceive.Text
            ' add elapsed time to send window
            frmSerMon.rtbSend.Text = "{" & elapsed_time.TotalSeconds.ToString("0.0") & "secs}" & vbCrLf _
                                     & frmSerMon.rtbSend.Text
            frmSerMon.rtbReceive.Text = "-" & vbCrLf & frmSerMon.rtbReceive.Text
            Me.Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Runs one repeat pass with the program command left in strCmd by btnProgDev_Click and reports
    ''' the result through strCmdStatus and strRead. The caller's loop decides from these whether to
    ''' try again.
    ''' </summary>
    Private Sub DoRepeatBurns()
        ' Put Programmer into Program loop for Repeat Burns
        ' When an OK button is pressed, programmer does a Verify 
        ' to its internal RAM. 
        Dim strTemp As String = strCmd
        If strModel <> "LogicPak" Then
            Send_CommPort(strCmd, "Long")
            ' Failure replies "22" and "21" return quietly with strCmdStatus still "Fail", so the
            ' caller can retry or stop; any other failure shows a message before returning.
            If strCmdStatus = "Fail" And (strRead = "22" Or strRead = "21") Then
                Exit Sub
            ElseIf strCmdStatus = "Fail" And strRead <> "22" Then
                Beep2()
                MsgBox("Did not accept 'Program' command!", CriticalOKOnly, "Program IC Device")
                WaitMsg("Off")
                Exit Sub
            End If
        End If

        ' Same size-prefixed verify rule as in single mode, except that GangPak is not in this
        ' list and gets plain "V".
        If strModel = "280" Or strModel = "288" _
            Or strModel = "Series 1000" Or strModel = "PSX500/1000" Then
            strCmd = numSetSize.Text & "V"
        Else
            strCmd = "V"
        End If
        Send_CommPort(strCmd, "Long")
        WaitMsg("Off")
        strCmd = strTemp
        If strCmdStatus = "Fail" Then
            Exit Sub
        Else 'If  OK
            txtVerifyDev.Text = "OK"
            strTemp = "Device successfully Programmed and Verified with RAM data!"
            ' The total-time line measures from total_time, the start of the first pass, and is
            ' shown in minutes to two decimals, e.g. 90 s shows as "1.50".
            If chkRepeat.Checked Then
                stop_time = Now()
                elapsed_time = stop_time.Subtract(total_time)
                strTemp &= vbCrLf & "Total time (min)= "
                strTemp &= elapsed_time.TotalMinutes.ToString("0.00")
            End If
            MsgBox(strTemp, InfoOKOnly, "Program IC Device")
        End If
    End Sub
#End Region

#Region " Windows Form Designer generated code "

#End Region

End Class
