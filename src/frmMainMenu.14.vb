Partial Public Class frmMainMenu
    Inherits System.Windows.Forms.Form

#Region "EXPERT MODE"

#Region "btnLoadDevice Click"
    ''' <summary>
    ''' Copies the device in the socket into programmer RAM. It first sends the range settings for
    ''' non-logic devices, then refreshes the result fields and the sum.
    ''' </summary>
    Private Sub btnLoadDevice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoadDevice.Click

        Dim strMsg As String
        Dim strResp As String
        Dim intFF1, intBB1, intFF, intBB As Integer
        Dim frm As Form
        Dim result As MsgBoxResult
        Dim ElapsedTime As Double

        btn = CType(sender, Button)
        If PreConnectionTests() = False Then Exit Sub
        strCmdStatus = "Pass"

        ' Reading is refused until the Fam/Pin code has been sent, so the programmer uses defaults
        ' for the selected IC.
        If bFam_Pin_Current = False Then
            strMsg = "Fam/Pin Code for this IC P/N not sent to Programmer yet. Will Abort."
            strMsg = strMsg & vbNewLine & vbNewLine & "Then click on 'Send Fam/Pin' button to set IC defaults."
            strMsg = strMsg & vbNewLine & "Edit Start Addresses, Block Size, IO Offset if needed."
            Beep2()
            MsgBox(strMsg, CriticalOKOnly, "Copy Device to RAM")
            Exit Sub
        End If

        strMsg = ""
        If LogicDevice = False Then
            If strModel = "280" Or strModel = "288" Or strModel = "Series 1000" Or strModel = "PSX500/1000" Then strMsg = "Set Size, "
            strMsg = "Are " & strMsg & "Device P/N, Start Addresses, Block Size, Offset correct? "
            strMsg = strMsg & vbNewLine & "If so, insert device into programmer socket and click 'Yes'."
        Else
            strMsg = "Device P/N Correct?"
        End If

        strMsg = strMsg & vbNewLine & vbNewLine & "Click 'No' to correct."

        ' The confirmation prompt appears only when chkShowInfo is checked. Otherwise the read
        ' proceeds without asking.
        If chkShowInfo.Checked = True Then
            Beep2()
            strResp = CStr(MsgBox(strMsg, QuestionYN, "Copy Device to RAM"))
            If strResp <> CStr(vbYes) Then Exit Sub
        End If

        ' See if OK to continue if non-Logic Device with correct Start Addresses, Block Size and Offset values.
        If LogicDevice = False Then
            ' If 4Bit IC, see if user wants to clear RAM before proceeding since 4Bit IC read operation will add 0Fh to a residual non-zero hi-nibbles
            If InStr(txtWordSize.Text, "4") <> 0 AndAlso bRAMcleared = False AndAlso bDoNotAskToClrRAM = False Then
                strResp = CStr(myMsgBox.Show("Clear RAM to eliminate residual non-zero Hi nibbles in programmer RAM?" & vbNewLine & vbNewLine & _
                                                "Click 'Yes' to clear; 'No' to proceed without clearing.", _
                                                "Clear RAM for 4Bit IC Device?", myMsgBox.Buttons.YesNo, _
                                                myMsgBox.Icon.Question, "Stop asking until next time PL2260+ is launched.", _
                                                bDoNotAskToClrRAM))
                If strResp = CStr(vbYes) Then
                    Cursor.Position = GetCenterOfControl(btnCreateFile)     'Get center of Create Files button since no longer visible
                    Me.Cursor = Cursors.WaitCursor
                    FillRAM("00^")
                    Me.Cursor = Cursors.Default                                         'restore cursor to default
                End If
            End If
            ' Logic devices skip memory parameters, so their range settings are never sent here.
            MemoryParameters()
            If strCmdStatus = "Fail" Then Exit Sub
        End If

        ' Send Fam/Pin code to programmer to copy Device to RAM
        SendFamPinOut()                                         ' Send Fam/Pin code
        If strCmdStatus = "Fail" Then Exit Sub
        ' These models need the set size as a prefix on the load command, and Minato uses its own
        ' command.
        If strModel = "Series 1000" Or strModel = "PSX500/1000" Then
            strCmd = numSetSize.Text & "L"                      ' Series 1000/PSX1000 Set Size command
        ElseIf strModel = "Minato1866" Or strModel = "Minato1890A" Then
            strCmd = "OP"
        Else
            strCmd = "L"
        End If
        ' This clears the old sum so a stale value is not shown if the read fails.
        txtRAMCS.Text = ""
        start_time = Now                                    ' Set the Start Time.
        strWaitMsg = "Reading Device..." & vbNewLine
        WaitMsg("On")
        ' The button caption is kept here so it can be restored on both the failure path and the
        ' success path after the "Reading IC!" text.
        strMsg = btnLoadDevice.Text
        btnLoadDevice.Text = "Reading IC!" & vbNewLine & " " & vbNewLine & " "
        Send_CommPort(strCmd, "Long")                      ' Send command; wait for reply
        If strCmdStatus = "Fail" Then
            WaitMsg("Off")
            btnLoadDevice.Text = strMsg
            Exit Sub
        End If
        btnLoadDevice.Text = strMsg

        txtDevID.Text = "DevID"
        If strModel = "Digelec804-5" Then txtDevID.Text = ""
        txtBlankCheck.Text = "?"                                ' Reset Blank Check field
        txtIllegalBitTest.Text = "?"                            ' Reset Illegal Bit Test field
        txtVerifyDev.Text = "?"                                 ' Reset Verify field
        txtFileCS.Text = "SumChk"                               ' Reset File Check Sum field
        txtXOR.Text = "XOR"                                     ' Reset XOR field
        txtCRC32.Text = "CRC32B"                                ' Reset CRC32B field
        txtFlukeSig.Text = "FlukeSig"                           ' Reset Fluke Sig field
        txtCRC16.Text = "CRC16"                                 ' Reset CRC16 field
        stop_time = Now                                     ' Set the Stop Time.
        elapsed_time = stop_time.Subtract(start_time)       ' Calculate the elapsed time between the start and stop times.
        WaitMsg("Off")

        If chkShowInfo.Checked = True Then
            Beep2()
            ElapsedTime = elapsed_time.TotalSeconds
            strMsg = "Completed in approx " & ElapsedTime.ToString("0.0") & " seconds!" & vbNewLine & _
                        "IC Device can be removed from Programmer socket." & vbNewLine & vbNewLine
            If InStr(strModel, "XPRO1") = 0 Then
                MsgBox(strMsg & "Will now get RAM Sumcheck.", InfoOKOnly, "Copy Device to RAM")      ' If not XPRO1, just doing sumcheck automatically by reading strRead for appropriate text
            Else
                ' The XPRO1 reply is parsed by position. If "h" sits fewer than 8 characters after
                ' "=", the sum is the 4 characters before "h". For example, "=1A2Bh" gives a gap
                ' of 5 and the result "1A2B". Otherwise the 8 characters before "h" are shown as
                ' two groups of 4. The reply must contain "h" at position 5 or later, or Mid gets
                ' a start below 1.
                intFF1 = InStr(strRead, "h")
                intBB1 = InStr(strRead, "=")
                If (intFF1 - intBB1) < 8 Then
                    txtRAMCS.Text = Mid(strRead, intFF1 - 4, 4)
                Else
                    txtRAMCS.Text = Mid(strRead, intFF1 - 8, 4) + " " + Mid(strRead, intFF1 - 4, 4)
                End If
                MsgBox(strMsg & "Sumcheck displayed.", InfoOKOnly, "Copy Device to RAM")
            End If
        End If

        frmSerMon.rtbSend.Text = "{" & elapsed_time.TotalSeconds.ToString("0.0") & "secs}" & _
                                         vbNewLine & frmSerMon.rtbSend.Text     ' Add load time to command string for info only

        ' The dash line separates the replies to this command from earlier ones in the monitor.
        frmSerMon.rtbReceive.Text = "-" & vbNewLine & frmSerMon.rtbReceive.Text          ' add dashes to indicate that new command

        If InStr(strModel, "XPRO1") = 0 Then                    ' Normally does sumcheck
            ' On models other than XPRO1, the sum comes from running the checksum handler
            ' directly.
            btnChkSum_Click(sender, e)                          ' Do sumcheck. But, verify command on an XPRO1 will automatically do this, so just quietly get command strRead for appropriate Sumcheck text
        Else
            ' This repeats the parse above so txtRAMCS is filled even when chkShowInfo is off and
            ' no dialog is shown.
            intFF = InStr(strRead, "h")
            intBB = InStr(strRead, "=")
            If (intFF - intBB) < 8 Then
                txtRAMCS.Text = Mid(strRead, intFF - 4, 4)
            Else
                txtRAMCS.Text = Mid(strRead, intFF - 8, 4) + " " + Mid(strRead, intFF - 4, 4)
            End If
            Beep2()
        End If

        Me.Cursor = Cursors.Default                                     'restore cursor to default

        ' For a 4-bit IC the cleared flag is left as it was. Any other read marks RAM as no longer
        ' cleared.
        If InStr(txtWordSize.Text, "4") = 0 Then bRAMcleared = False    'For anything but 4Bit IC, set RAM not cleared after copying Device to RAM since it was likely modified

        ' If Hex Editor window is open, check if Block Size has changed or RAM likely changed
        ' and advise user to close it if Block Size changed or to refresh it otherwise
        For Each frm In Application.OpenForms
            If frm.Name = "frmHexEdit" Then
                ' The hex editor's last address is expected to be Block Size - 1. For example, a
                ' block size of 2000 hex must match a last address of 1FFF, otherwise the editor
                ' is closed. Both fields must hold valid hex text or Convert.ToInt32 throws.
                If (Convert.ToInt32(txtBlockSize.Text, 16) - 1) <> Convert.ToInt32(frmHexEdit.txtLastAddr.Text, 16) Then
                    MsgBox("Device Block Size has changed!" & vbNewLine & vbNewLine & "Will now close Hex Editor.", InfoOKOnly, "Block Size Change")
                    frmHexEdit.Close()
                Else
                    result = MsgBox("RAM data has likely changed!" & vbNewLine & vbNewLine & "Reload hex editor from Programmer RAM?", QuestionYN, "Data Change?")
                    If result = MsgBoxResult.Yes Then
                        frmHexEdit.btnRefresh.PerformClick()
                    End If
                End If
                Exit For
            End If
        Next

    End Sub
#End Region

#Region "btnVerDev Click"
    ''' <summary>
    ''' Verifies the device against programmer RAM, once or repeatedly until chkRepeat is unchecked.
    ''' Range settings and the ID check state are re-sent first.
    ''' </summary>
    Private Sub btnVerDev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVerDev.Click

        Dim intA As Integer
        Dim bOldInfoChecked As Boolean
        Dim ElapsedTime As Double

        btn = CType(sender, Button)
        If PreConnectionTests() = False Then Exit Sub

        ' Make sure desired Fam/Pin is How PBIC sees it (in case it was changed in SerMon)
        SendFamPinOut()

        ' Send start addresses, Block Size, Offset values
        If strModel <> "LogicPak" Then          ' But doesn't apply to Logic devices
            If LogicDevice = False Then
                MemoryParameters()
                If strCmdStatus = "Fail" Then Exit Sub
            End If
        End If

        sendchkID()
        If strCmdStatus = "Fail" Then Exit Sub

        txtVerifyDev.Text = "?"                 ' Show verify result not known at this time
        strWaitMsg = "Verifying Device..." & vbNewLine
        WaitMsg("On")
        start_time = Now

        If strModel = "Series 1000" Or strModel = "PSX500/1000" Then
            ' Series 1000 needs the hardware Verify command number set before the sized verify
            ' command.
            strCmd = "131]"                     ' If Series 1000/PSX1000, Set hardware "Verify" command number
            Send_CommPort(strCmd, "Short")      ' Send command; wait for reply
            If strCmdStatus = "Fail" Then
                WaitMsg("Off")
                Exit Sub
            End If      ' Exit if problem
            strCmd = numSetSize.Text & "V"      ' Series 1000/PSX1000 Set Size command
        Else
            ' The set size prefix is sent only when it is not 1.
            If (strModel = "280" OrElse strModel = "288") AndAlso numSetSize.Text <> "1" Then
                strCmd = numSetSize.Text & "V"  ' Set Size command for Series 280/288/288A
            Else
                strCmd = "V"                    ' Verify command letter
            End If
        End If

        ' InStr returns a position, and any nonzero value is treated as True here.
        If InStr(strModel, "XPRO1") Then showStrReadInfo()         ' XPRO1 implemented in PBIC Plus SW is to show Sumcheck as requested status response. 

        intA = 0
        If chkRepeat.Checked = True Then
            txtRptCnt.Text = ""
            txtElapsedTime.Text = ""
            bOldInfoChecked = chkShowInfo.Checked
            ' Info dialogs are turned off so that completion messages do not interrupt the
            ' repeated verifies.
            chkShowInfo.Checked = False
            ' The start time is reset here, so the repeat timing covers only the loop and not the
            ' set-up commands.
            start_time = Now
            ' Each pass waits 200 ms, and DoEvents lets the operator uncheck chkRepeat to end the
            ' loop. A failed send also ends it.
            Do
                wait(200)
                Application.DoEvents()
                Send_CommPort(strCmd, "Long")  ' Send command; wait for reply
                If strCmdStatus = "Fail" Then Exit Do
                stop_time = Now                 ' Set the Stop Time.
                elapsed_time = stop_time.Subtract(start_time)
                intA = intA + 1
                txtRptCnt.Text = CStr(intA)
                txtElapsedTime.Text = elapsed_time.TotalSeconds.ToString("0.000")
                Application.DoEvents()
            Loop While chkRepeat.Checked = True   ' Doesn't stop until chkRepeat unchecked
            chkShowInfo.Checked = bOldInfoChecked
        Else
            Send_CommPort(strCmd, "Long")          ' Send command; wait for reply
        End If

        ' In repeat mode this marks the end of the whole loop.
        stop_time = Now                 ' Set the Time to stop timing.
        WaitMsg("Off")

        ' If "Verify" failed, show result and exit
        If strCmdStatus = "Fail" And InStr(strRead, "VERIFIED") = 0 Then
            txtVerifyDev.Text = "FAIL"
            Exit Sub
        End If
        txtVerifyDev.Text = "OK"

        elapsed_time = stop_time.Subtract(start_time)  ' Calculate the elapsed time between the start and stop times.
        Beep2()
        If chkShowInfo.Checked = True Then
            ElapsedTime = elapsed_time.TotalSeconds     ' Message of the total time device took to verify.
            MsgBox("Device/RAM verified in " & ElapsedTime.ToString("0.0") & " seconds!", InfoOKOnly, "Device Verification")
        End If
    End Sub
#End Region

#End Region

#Region "Memory Parameters"

    ''' <summary>
    ''' This sends the memory range settings in a fixed order: RAM start, block size, device start,
    ''' the Minato1866 end address, IO offset, then the ID check. It stops at the first failure with
    ''' strCmdStatus = "Fail", so callers must check that value afterwards.
    ''' </summary>
    Public Sub MemoryParameters()

        Dim strStartDevAddr, strEndDevAddr As String    ' used for setting addresses in Minato1890A
        Dim intDevAddr, intBlockSize As Integer
        Dim strBlockSize As String
        Dim strOffset As String

        ' The status is reset so callers do not see a Fail left over from an earlier command.
        strCmdStatus = "Pass"

        ' Check to make sure that the Start Address, End Address, and Bus have been set.
        If strModel <> "LogicPak" Then
            ' Empty fields abort before any command is sent.
            If txtBlockSize.Text = "" Then Beep2() : MsgBox("Must set Block Size!", CriticalOKOnly) : strCmdStatus = "Fail" : Exit Sub
            If txtStartDevAddr.Text = "" Then Beep2() : MsgBox("Must set DEV Strt Addr! Default is 0", CriticalOKOnly) : strCmdStatus = "Fail" : Exit Sub
            If txtStartRAMAddr.Text = "" Then Beep2() : MsgBox("Must set RAM Strt Addr! Default is 0", CriticalOKOnly) : strCmdStatus = "Fail" : Exit Sub
            If txtIO_Offset.Text = "" Then Beep2() : MsgBox("Must set IO Address Offset! Default for no offset is FFFFFFFF", CriticalOKOnly) : strCmdStatus = "Fail" : Exit Sub
        End If

        ' For XPRO1 the fields are only checked and nothing is sent, so the status stays "Pass".
        If InStr(strModel, "XPRO1") Then Exit Sub

        ' SEND COMMAND FOR SETTING RAM STARTING ADDRESS
        If strModel <> "LogicPak" Then
            strCmd = txtStartRAMAddr.Text & "<"
            ' Digelec takes a zero-padded 4-digit value. For example, "1F" becomes "001F<".
            If strModel = "Digelec804-5" Then strCmd = (txtStartRAMAddr.Text).PadLeft(4, CChar("0")) & "<" ' RAM start write address is 4 digits max + < as delimiter
            If strModel = "Minato1890A" Then GoTo NoRAMStartSet
            If strModel = "Minato1866" Then strCmd = "MR" & txtStartRAMAddr.Text
            ' The assignments in this block run in order and the last matching one wins. A Ford
            ' device replaces the generic or Digelec command, and Stag3000 would in turn replace
            ' Ford.
            If bFORD_Device Then strCmd = strFordRAMStart & "<"   ' Ford series
            If strModel = "Stag3000" Then strCmd = "SR" & txtStartRAMAddr.Text
            Send_CommPort(strCmd, "Short")      ' Send the command
            If strCmdStatus = "Fail" Then Beep2() : MsgBox("Setting RAM Start Address failed. Will Abort!", CriticalOKOnly) : Exit Sub
        End If

        ' SEND COMMAND FOR SETTING BLOCK SIZE
NoRAMStartSet:
        If strModel = "Minato1866" Or strModel = "Minato1890A" Then GoTo NoBlockSize    ' Minato doesn't use block size
        If strModel <> "LogicPak" Then
            If bFORD_Device Then    ' Ford series
                strCmd = strFordBlkSize & ";"
                Send_CommPort(strCmd, "Short")  ' Send the command
                If strCmdStatus = "Fail" Then Beep2() : MsgBox("Setting Device Block Size failed. Will Abort!", CriticalOKOnly) : Exit Sub
            Else
                SendBlockSize(False)
            End If
            ' This relies on SendBlockSize setting strCmdStatus itself.
            If strCmdStatus = "Fail" Then Exit Sub
        Else
            ' LogicPak still gets a bare block size delimiter.
            strCmd = ";"
            Send_CommPort(strCmd, "Short")  ' Send the command
            If strCmdStatus = "Fail" Then Beep2() : MsgBox("Setting Device Block Size failed. Will Abort!", CriticalOKOnly) : Exit Sub
        End If

        ' SEND COMMAND FOR SETTING DEVICE STARTING ADDRESS
NoBlockSize:
        If strModel <> "LogicPak" Then
            strCmd = txtStartDevAddr.Text & ":"
            If strModel = "Digelec804-5" Then strCmd = (txtStartDevAddr.Text).PadLeft(4, CChar("0")) & ":" ' Same as for RAM start command above
            If strModel = "Stag3000" Then strCmd = "SD" & txtStartDevAddr.Text
            If strModel = "Minato1866" Then strCmd = "MS" & txtStartDevAddr.Text
            If strModel = "Minato1890A" Then
                strStartDevAddr = txtStartDevAddr.Text
                ' For Minato1890A the end address is Block Size - 1 and does not add the start
                ' address. For example, size 800 gives "7FF". The third MD field carries the RAM
                ' start address, which is why the separate RAM start command is skipped.
                intBlockSize = Convert.ToInt32(txtBlockSize.Text, 16) - 1
                strEndDevAddr = Hex(intBlockSize)
                strBlockSize = txtStartRAMAddr.Text
                strCmd = "MD" & strStartDevAddr & "," & strEndDevAddr & "," & strBlockSize
            End If
            Send_CommPort(strCmd, "Short")      ' Send the command
            If strCmdStatus = "Fail" Then Beep2() : MsgBox("Setting Device Start Address failed. Will Abort!", CriticalOKOnly) : Exit Sub
        End If

        If strModel = "Minato1866" Then
            ' For Minato1866 the end address is start + size - 1. For example, start 100 and size
            ' 400 give "MP4FF".
            intDevAddr = Convert.ToInt32(txtStartDevAddr.Text, 16)       ' Need for calculating end addr
            intDevAddr = intDevAddr + (Convert.ToInt32(txtBlockSize.Text, 16)) - 1
            strOffset = intDevAddr.ToString("X")
            strCmd = "MP" & strOffset
            Send_CommPort(strCmd, "Short")
            If strCmdStatus = "Fail" Then Beep2() : MsgBox("Setting Device Start Address failed. Will Abort!", CriticalOKOnly) : Exit Sub
        End If

        ' SEND COMMAND FOR SETTING IO ADDRESS OFFSET
        If strModel <> "LogicPak" And strModel <> "Minato1866" And strModel <> "Minato1890A" And strModel <> "Digelec804-5" Then
            strCmd = txtIO_Offset.Text & "W"
            If strModel = "Digelec804-5" Then strCmd = (txtIO_Offset.Text).PadLeft(4, CChar("0")) & "W"
            If strModel = "Stag3000" Then strCmd = "SO" & txtIO_Offset.Text
            Send_CommPort(strCmd, "Short")  ' Send the command
            If strCmdStatus = "Fail" Then Beep2() : MsgBox("Setting IO Offset value failed. Will Abort!", CriticalOKOnly) : Exit Sub
        End If

        ' The ID check is sent only to these models, and to Model 60 only for non-logic devices.
        If (strModel = "Series 22" Or strModel = "UniPak2" Or strModel = "UniPak2B" Or (LogicDevice = False And strModel = "Model 60")) Then
            ' SET THE DESIRED STATE OF ID CHECK
            If chkIDChk.Checked = True Then strCmd = "BD]" Else strCmd = "BC]"
            Send_CommPort(strCmd, "Short")
            If strCmdStatus = "Fail" Then Beep2() : MsgBox("Enabling/disabling Elecronic ID failed. Will Abort!", CriticalOKOnly) : Exit Sub
        End If

        If strModel = "PSX500/1000" Or strModel = "Series 1000" Then
            ' SET THE DESIRED STATE OF ID CHECK
            If chkIDChk.Checked = True Then strCmd = "025]" Else strCmd = "225]"
            Send_CommPort(strCmd, "Short")
            If strCmdStatus = "Fail" Then
                Beep2()
                MsgBox("Enabling/disabling Elecronic ID failed. Will Abort!", CriticalOKOnly)
                Exit Sub
            End If
        End If

    End Sub

#End Region

End Class
