' Connects the application to a device programmer over a serial (COM) port or a parallel (LPT)
' port when the test-port button is clicked, then reads the programmer's configuration into the
' form. The handler validates the selections and opens the port. It sends a model-specific contact
' string, checks and logs the reply, and then queries version, PAK/NOVRAM and RAM size with
' commands that vary by model. Results pass between steps through shared fields: Send_CommPort and
' LPTPortRead leave the reply in strRead and the outcome in strCmdStatus. After the family/pin
' code is sent, every failure jumps to Program_end, which sets bConnectionEstablished and reports
' success or the text held in strCmdTestError.
#Region "Imports"
Imports System.IO.Ports
Imports System.Threading
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices
Imports VB = Microsoft.VisualBasic
Imports System.Reflection

#End Region

Partial Public Class frmMainMenu
    Inherits System.Windows.Forms.Form

#Region "Establish Connection, Pre-Connection Tests - Sub Routines"


    ''' <summary>
    ''' Steps run in a fixed order: tear down any previous link, validate, open the port, send the
    ''' contact string, read the reply, query the configuration, then send the family/pin. Each step
    ''' reads strRead and strCmdStatus as left by the step before it. Failures after the wait
    ''' message is shown leave through GoTo Program_end rather than Exit Sub, so the wait message is
    ''' cleared and the outcome is reported. Validation and port-open failures exit at once, before
    ''' that message is shown.
    ''' </summary>
    Private Sub btnTestCOMMPort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTestCOMMPort.Click
        Dim i As Integer
        Dim iInBuff As Integer
        Dim strMessage As String = ""
        Dim strCmdTestError As String = ""
        btnTestCOMMPort.BackColor = System.Drawing.Color.PowderBlue
        ' The new selection is captured before anything changes so it can be compared against
        ' comport, which still names the port of the previous connection.
        Dim strFullCommPortName As String = CStr(lbxCOMMPort.SelectedItem)

        Try
            ' This only applies when an existing Uni-family connection is switching port type.
            ' Going from COM to LPT sends "77]" CR over the serial line. Going from LPT to COM
            ' pulses the parallel control register between 5 and 4 twice, with 500 ms gaps. InStr
            ' gives a position, so any nonzero match counts as true.
            If bUniFamily AndAlso bConnectionEstablished Then
                If InStr(comport, "COM") AndAlso InStr(strFullCommPortName, "LPT") Then
                    SerialPort1.Write("77]" & vbCr)
                    ' Serial monitor entries are prepended, so the newest traffic stays at the top
                    ' of both panes.
                    frmSerMon.rtbSend.Text = "77] cr" & vbCrLf & frmSerMon.rtbSend.Text
                    frmSerMon.rtbReceive.Text = "-" & vbCrLf & frmSerMon.rtbReceive.Text
                    Application.DoEvents()
                    wait(200)
                End If
                If InStr(comport, "LPT") AndAlso InStr(strFullCommPortName, "COM") Then
                    Out(ControlReg, 5)
                    wait(500)
                    Out(ControlReg, 4)
                    wait(500)
                    Out(ControlReg, 5)
                    wait(500)
                    Out(ControlReg, 4)
                End If
                If btnTerminal.Visible Then
                    btnTerminal.Text = "Terminal"
                End If
            End If
            ' The flag is cleared on every click, so a COM selection after an earlier LPT one uses
            ' the serial path.
            bLPTport = False
            If InStr(strFullCommPortName, "LPT") Then
                bLPTport = True
                LPTAddress = intLPTAddr
                ' Register addresses follow the base address: for example, a base of &H378 gives a
                ' status register of &H379 and a control register of &H37A.
                StatusReg = intLPTAddr + 1
                ControlReg = intLPTAddr + 2
                ' A serial port left open from a previous COM session is closed once the parallel
                ' port takes over.
                If SerialPort1.IsOpen Then SerialPort1.Close()
            End If
            bConnectionEstablished = False
            Try
                ' If sender is not a Button, CType throws and the handler records btnTestCOMMPort
                ' instead.
                btn = CType(sender, System.Windows.Forms.Button)
            Catch ex As Exception
                btn = btnTestCOMMPort
            End Try
            GetProgTest()
            ' ModelSelected is checked after GetProgTest runs, and the handler stops before any
            ' port is touched if it is false.
            If ModelSelected = False Then
                Beep2()
                MsgBox("A programmer must be selected!", CriticalOKOnly, "Establish Connection")
                Exit Sub
            End If
            If CStr(lbxCOMMPort.SelectedItem) = "" Then
                Beep2()
                MsgBox("You must select a Com Port first!", CriticalOKOnly, "Establish Connection")
                Exit Sub
            End If
            ' Dialogs left over from the previous connection are closed if they exist and are not
            ' disposed.
            If Not frmUniSysTest Is Nothing AndAlso Not frmUniSysTest.IsDisposed Then frmUniSysTest.Close()
            If Not frmSysConf Is Nothing AndAlso Not frmSysConf.IsDisposed Then frmSysConf.Close()
            If Not frmUniFamICDetail Is Nothing AndAlso Not frmUniFamICDetail.IsDisposed Then frmUniFamICDetail.Close()
            If bLPTport Then
                comport = CStr(lbxCOMMPort.SelectedItem)
                If chkAutoPoll.Checked Then
                    ' The in-progress flag is raised before AutoPoll runs on the LPT path.
                    bAutoPollinProgress = True
                    AutoPoll()
                End If
            Else 'com port in use
                CommPortSetup()

                Try
                    ' Open is only called when the port is closed, so clicking again on an open
                    ' port reuses it.
                    If Not SerialPort1.IsOpen Then SerialPort1.Open()
                Catch ex As Exception
                    Beep2()
                    MsgBox("Unable to open Serial Port: " & _
                    SerialPort1.PortName & vbCrLf & _
                    "Perhaps already in use by another application?" & vbCrLf & ex.Message, _
                    CriticalOKOnly, "Open Serial Port")
                    ' A failed open clears comport, so no port counts as the current one.
                    strCmdStatus = "Fail"
                    comport = ""
                    Exit Sub
                End Try
                If chkAutoPoll.Checked Then
                    AutoPoll()
                    ' When auto-poll succeeds, the checkbox goes back to its starting state and
                    ' the handler returns. The contact and configuration steps below are skipped.
                    If bConnectionEstablished Then chkAutoPoll.Checked = bInitialAutoPollState : Exit Sub
                Else
                    ' With RTS/CTS handshaking, a low CTS means the programmer is not asserting
                    ' its RTS. The attempt stops before anything is sent, and the serial port is
                    ' left open.
                    If SerialPort1.CtsHolding = False And SerialPort1.Handshake = Handshake.RequestToSend Then
                        Beep2()
                        strMessage = vbCrLf & vbCrLf & _
                            "(For 22, 29B, & 60 Remote Mode: Select > F1 > Start" & vbCrLf & _
                            "*For 29B Programmer depress 'Start' twice.)"
                        MsgBox("Computer CTS line from Programmer RTS is not high." & vbCrLf & _
                        "Check that Programmer is connected and in Remote Mode." & strMessage, _
                        CriticalOKOnly, "REMOTE CONNECTION FAILED")
                        Exit Sub
                    End If
                End If
                If InStr(strModel, "XPRO1") Then
                    Try
                        wait(500)
                        strMessage = ""
                        ' For XPRO1 models, any bytes already waiting after 500 ms are read one at
                        ' a time up to and including a "*". They go only to debug output, and
                        ' errors while reading are ignored.
                        If SerialPort1.BytesToRead Then
                            Do Until Strings.Right(strMessage, 1) = "*"
                                strMessage = strMessage & Chr(SerialPort1.ReadByte)
                            Loop
                        End If
                        Debug.Print(strMessage)
                    Catch ex As Exception

                    End Try
                End If


                ' The device-configuration questions are asked only when no family/pin code has
                ' been entered.
                If txtFam_Pin.Text = "" Then
                    If strModel = "Model 60" Then
                        LogicDevice = False
                        strMessage = CStr(MsgBox("Is programmer equipped with '360A-005' Memory Adapter?", _
                        QuestionYN Or vbDefaultButton2, _
                        "Programmer Device Configuration?"))
                        ' For Model 60, any answer other than Yes (No is the default button) marks
                        ' a logic device. For the 212 below, only Yes does.
                        If strMessage <> vbYes Then LogicDevice = True
                        ConfigFrm_For_DeviceType()
                        Application.DoEvents()
                    End If
                    If strModel = "212" Then
                        LogicDevice = False
                        strMessage = CStr(MsgBox("Is programmer equipped with '212 CMOS Logic Module CL1'?", _
                        QuestionYN Or vbDefaultButton2, _
                        "Programmer Device Configuration?"))
                        If strMessage = vbYes Then LogicDevice = True
                        ConfigFrm_For_DeviceType()
                        Application.DoEvents()
                    End If
                End If
            End If

            If chkShowInfo.Checked Then
                Beep2()
                If strModel = "Stag3000" Then strMessage = ""
                MsgBox("Remove IC Device if in Programmer's socket.", _
                InfoOKOnly, "Notification Info")
            End If

            ' The wait message shown here is turned off again at Program_end, and also early on an
            ' LPT write failure.
            WaitMsg("On")
            Try
                If Not bLPTport AndAlso bUniFamily Then AutoBaudChange()
                ' Contact strings by model: "U" CR by default, "H0" CR LF for Stag3000, "MD" CR
                ' for both Minato models, "#" CR for Digelec804-5, and a bare CR for XPRO1 models.
                ' Comparing InStr with Nothing tests for a result of 0, that is, no match.
                If Not strModel = "Stag3000" And _
                    Not strModel = "Minato1866" And _
                    Not strModel = "Minato1890A" And _
                    Not strModel = "Digelec804-5" And _
                    InStr(strModel, "XPRO1") = Nothing Then
                    strMessage = "U" & Chr(&HD)
                    frmSerMon.rtbSend.Text = "U" & Cr & vbCrLf & frmSerMon.rtbSend.Text
                ElseIf strModel = "Stag3000" Then
                    strMessage = "H0" & vbCrLf
                    frmSerMon.rtbSend.Text = "H0" & Cr & Lf & vbCrLf & frmSerMon.rtbSend.Text
                ElseIf strModel = "Minato1866" Or strModel = "Minato1890A" Then
                    strMessage = "MD" & vbCr
                    frmSerMon.rtbSend.Text = "MDcr" & vbCrLf & frmSerMon.rtbSend.Text
                ElseIf strModel = "Digelec804-5" Then
                    strMessage = "#" & vbCr
                    frmSerMon.rtbSend.Text = "#cr" & vbCrLf & frmSerMon.rtbSend.Text
                ElseIf Not InStr(strModel, "XPRO1") = Nothing Then
                    strMessage = vbCr
                    frmSerMon.rtbSend.Text = "cr" & vbCrLf & frmSerMon.rtbSend.Text
                End If


                If bLPTport Then
                    ' LPTPortWrite reports failure through strCmdStatus rather than by throwing.
                    LPTPortWrite(strMessage, 1)
                    If strCmdStatus = "Fail" Then WaitMsg("Off") : GoTo Program_end
                Else
                    SerialPort1.Write(strMessage)
                End If
                Application.DoEvents()
                wait(200)
                ' On serial links, an Esc follows the contact string for every model except
                ' Stag3000, Model 60 and the two Minatos.
                If Not bLPTport AndAlso Not (strModel = "Stag3000" Or strModel = "Model 60" Or strModel = "Minato1866" Or strModel = "Minato1890A") Then
                    strMessage = Chr(&H1B)
                    frmSerMon.rtbSend.Text = Esc & vbCrLf & frmSerMon.rtbSend.Text
                    SerialPort1.Write(strMessage)
                End If

            Catch ex As Exception
                Beep2()
                MsgBox("Unable to send command to Programmer. Timeout exceeded!" & _
                "  Command: " & strMessage & vbCrLf & "Check connections, baud rate, Programmer in Remote mode.", CriticalOKOnly, _
                "Establish Connection")
                strCmdStatus = "Fail"
                strCmdTestError = ""
                GoTo Program_end
            End Try

            ' Each reply is read after a fixed delay rather than by waiting for a terminator, so
            ' slower programmers depend on these waits.
            wait(200)
            strRead = ""

            If bLPTport Then
                strRead = LPTPortRead()
                If strCmdStatus = "Fail" Then GoTo Program_end
            Else
                ' For the Uni family, the timeout message gets extra boot-disc advice; for other
                ' models the suffix is empty.
                If bUniFamily Then strMessage = vbCrLf & _
                vbCrLf & "If floppy based programmer, check if Boot disc is inserted." & _
                vbCrLf & "If not insert it, check 'Auto Poll', and then click 'Reboot'." Else strMessage = ""
                ' Comparing BytesToRead with Nothing is true when zero bytes are waiting. That
                ' case counts as no response and clears comport.
                If SerialPort1.BytesToRead = Nothing Then
                    comport = ""
                    Beep()
                    MsgBox("No response from Programmer / Timeout exceeded!" & vbCrLf & _
                    "Check connections, baud rate, programmer in Remote mode," & vbCrLf & _
                    "correct programmer model selected." & vbCrLf & strMessage, _
                    CriticalOKOnly, "Establish Connection")
                    strCmdStatus = "Fail"
                    GoTo Program_end
                Else
                    Try

                        ' The loop bound is taken once, so only the bytes waiting at that moment
                        ' are read. Later bytes stay in the buffer for the next read.
                        For i = 1 To SerialPort1.BytesToRead
                            strRead = strRead & Chr(SerialPort1.ReadChar)
                        Next i
                    Catch ex As Exception
                        ' A read error closes the serial port, so the next attempt must open it
                        ' again.
                        SerialPort1.Close()
                        Beep()
                        strMessage = ""
                        MsgBox("No response from Programmer / Timeout exceeded!" & vbCrLf & _
                        "Check connections, baud rate, Programmer in Remote mode." & strMessage, _
                        CriticalOKOnly, "Establish Connection")
                        strCmdStatus = "Fail"
                        GoTo Program_end
                    End Try
                End If
            End If

            If strModel = "Minato1866" Or strModel = "Minato1890A" Or _
            InStr(strModel, "XPRO1") Then
                ' For Minato and XPRO1 models, a "?" anywhere in the contact reply is treated as
                ' an error. The reply is logged in display form before the failure is reported.
                If Not InStr(strRead, "?") = Nothing Then
                    strRead = ModConvFmts.Format_for_TextDisplay(strRead)
                    frmSerMon.rtbReceive.Text = strRead & vbCrLf & frmSerMon.rtbReceive.Text
                    Beep2()
                    MsgBox("Errored response from Programmer!" & vbCrLf & _
                        "Check baud rate, cabling, Programmer in Remote mode." & vbCrLf, _
                        CriticalOKOnly, "Establish Connection")
                    strCmdStatus = "Fail"
                    strCmdTestError = ""
                    GoTo Program_end
                End If
            End If
            b1890A_EchoOn = False
            If strModel = "Minato1890A" Then
                ' For the 1890A, finding "MD" in the reply means the command was echoed.
                ' b1890A_EchoOn records this for later commands.
                If Not InStr(strRead, "MD") = Nothing Then
                    b1890A_EchoOn = True
                End If
            End If
            If Not strModel = "Stag3000" AndAlso _
            Not strModel = "Minato1866" AndAlso Not strModel = "Minato1890A" And _
            InStr(strModel, "XPRO1") = Nothing Then

                ' For the default models, the reply is forced to end in LF. A reply of "OK" CR
                ' becomes "OK" CR LF and is logged with a Cr marker. A reply that already ends in
                ' LF has each CR LF replaced by the Cr and Lf display values.
                If Not Microsoft.VisualBasic.Right(strRead, 1) = Chr(&HA) Then
                    strRead = strRead & Chr(&HA)
                    frmSerMon.rtbReceive.Text = strRead & Cr & vbCrLf & frmSerMon.rtbReceive.Text
                Else
                    strRead = Replace(strRead, vbCrLf, Cr & Lf)
                    frmSerMon.rtbReceive.Text = strRead & vbCrLf & frmSerMon.rtbReceive.Text
                End If
            ElseIf strModel = "Stag3000" Then
                ' When a Stag3000 reply equals Stag3000StdResp, it is replaced with CR LF "00" CR
                ' LF ">" before logging. Any other reply is left as read.
                If strRead = Stag3000StdResp Then
                    strRead = Cr & Lf & "00" & Cr & Lf & ">"
                    frmSerMon.rtbReceive.Text = strRead & Chr(&HA) & frmSerMon.rtbReceive.Text
                End If
            ElseIf strModel = "Minato1866" Or strModel = "Minato1890A" Then
                strRead = Replace(strRead, vbCrLf, Cr & Lf)
                frmSerMon.rtbReceive.Text = strRead & vbCrLf & frmSerMon.rtbReceive.Text
            ElseIf Not InStr(strModel, "XPRO1") = Nothing Then
                strRead = ModConvFmts.Format_for_TextDisplay(strRead)
                frmSerMon.rtbReceive.Text = strRead & vbCrLf & frmSerMon.rtbReceive.Text
            End If

            Application.DoEvents()
            wait(100)
            ' XPRO1 models skip every configuration query here; they are handled in the family/pin
            ' section.
            If InStr(strModel, "XPRO1") Then
                'do nothing

            Else
                If Not strModel = "Minato1866" AndAlso _
                Not strModel = "Minato1890A" AndAlso _
                Not strModel = "Digelec804-5" Then
                    If Not strModel = "Stag3000" Then
                        strCmd = "U"
                    Else
                        strCmd = "H0"
                    End If
                    ' Send_CommPort reports its outcome through strCmdStatus and leaves the reply
                    ' in strRead, which the following branches parse.
                    Send_CommPort(strCmd, "Short")
                    If strCmdStatus = "Fail" Then
                        strCmdTestError = "No response to initial contact string '" _
                            & strCmd & "'."
                        GoTo Program_end
                    End If
                End If

                If strModel = "Minato1866" Or strModel = "Minato1890A" Or _
                strModel = "Digelec804-5" Then GoTo Minato_Skip_Config
                txtRAMSize.Enabled = True : txtVersion.Enabled = True

                Try
                    ' The message is set before the queries so that any failure inside this block
                    ' reports it. It is cleared again after the PAK step.
                    strCmdTestError = "Error getting System Configuration." & vbCrLf & _
                    "Confirm correct programmer model selected."
                    If strModel = "Series 1000" Or strModel = "PSX500/1000" Then
                        strCmd = "("
                        Send_CommPort(strCmd, "Short")
                        If strCmdStatus = "Fail" Then GoTo Program_end
                        ' For a reply of "1234 ABCDEFG", the version shows as "12.34" and the
                        ' programmer name is the 7 characters starting at position 6, "ABCDEFG".
                        strMessage = Mid(strRead, 1, 2) & "." & Mid(strRead, 3, 2)
                        txtVersion.Text = strMessage
                        txtProgrammer.Text = Mid(strRead, 6, 7)
                        Label1.Text = " Sys Config"
                    ElseIf strModel = "Stag3000" Then
                        strCmd = "R6"
                        Send_CommPort(strCmd, "Short")
                        If strCmdStatus = "Fail" Then GoTo Program_end
                        txtVersion.Text = strRead
                        LogicDevice = False
                        strCmd = "R1"
                        Send_CommPort(strCmd, "Short")
                        If strCmdStatus = "Fail" Then GoTo Program_end
                        ' An R1 reply of "0", "1" or "3" marks a logic device, and the form is
                        ' reconfigured for it.
                        If strRead = "0" Or strRead = "1" Or strRead = "3" Then
                            LogicDevice = True
                            ConfigFrm_For_DeviceType()
                            Application.DoEvents()
                        End If
                    ElseIf strModel = "Series 22" Then
                        strCmd = "B2]"
                        Send_CommPort(strCmd, "Short")
                        If strCmdStatus = "Fail" Then GoTo Program_end
                        ' The last two characters of the reply are dropped before it is shown.
                        ' Len(strRead) must be at least 2, or Left throws and the outer handler
                        ' reports it.
                        txtProgrammer.Text = Microsoft.VisualBasic.Left(strRead, Len(strRead) - 2)
                        Label1.Text = " Sys Config"
                    ElseIf Not strModel = "Series 22A+FORD" Then
                        strCmd = "G"
                        Send_CommPort(strCmd, "Short")
                        If strCmdStatus = "Fail" Then GoTo Program_end
                        txtVersion.Text = Microsoft.VisualBasic.Left(strRead, Len(strRead) - 2)
                        ' Uni-family versions get a dotted form appended: "123" becomes "123
                        ' (1.23)".
                        If bUniFamily Then txtVersion.Text = txtVersion.Text & " (" & Mid(txtVersion.Text, 1, 1) & "." & Mid(txtVersion.Text, 2, Len(txtVersion.Text) - 1) & ")"
                    End If
                Catch ex As Exception
                    strCmdStatus = "Fail"
                    GoTo Program_end
                End Try

                If Not bUniFamily Then lblPAKVer.Text = "PAK Config"
                ' PAK configuration is queried only for UniPak-family hardware and the listed PAK
                ' models. Series 22 uses "B8]", the others use "EF]".
                If bUniPak OrElse strModel = "Series 22" OrElse _
                strModel = "GangPak" OrElse _
                strModel = "LogicPak" OrElse strModel = "MOSPak" Then
                    If strModel = "Series 22" Then
                        strCmd = "B8]"
                    ElseIf Not strModel = "Series 22A+FORD" Then
                        strCmd = "EF]"
                    End If
                    Send_CommPort(strCmd, "Short")
                    If strCmdStatus = "Fail" Then GoTo Program_end
                    Label3.Text = "RAM Size"
                    If strModel = "LogicPak" Then
                        ' A bare CR or CR LF means the config text has not arrived yet, so the
                        ' buffer is read again. Nulls become spaces, the trailing ">" CR LF prompt
                        ' is removed, and inner CR LFs become spaces. A reply read whole loses its
                        ' prompt and line breaks the same way below (settings line 39 holds it).
                        If strRead = vbCr Or strRead = vbCrLf Then
                            Try
                                If Not SerialPort1.IsOpen Then SerialPort1.Open()
                            Catch ex As Exception
                                Beep2()
                                MsgBox("Unable to open Serial Port: " & _
                                SerialPort1.PortName & vbCrLf & _
                                "Perhaps already in use by another application?" & vbCrLf & ex.Message, _
                                CriticalOKOnly, "Open Serial Port")
                                strCmdStatus = "Fail"
                                comport = ""
                                Exit Sub
                            End Try
                            strRead = ""
                            For i = 1 To SerialPort1.BytesToRead
                                strRead = strRead & Chr(SerialPort1.ReadChar)
                            Next i
                            Debug.Print(Len(strRead))
                            strRead = strRead.Replace(vbNullChar, " ")
                            strRead = LTrim(strRead)
                            If Microsoft.VisualBasic.Right(strRead, 3) = (">" & vbCrLf) Then
                                strRead = Microsoft.VisualBasic.Left(strRead, Len(strRead) - 3)
                                strRead = strRead.Replace(vbCrLf, " ")
                                strRead = Trim(strRead)
                                Debug.Print(Len(strRead))
                                frmSerMon.rtbReceive.Text = strRead & ">" & Cr & Lf & vbCrLf & frmSerMon.rtbReceive.Text
                            End If
                            Debug.Print(Len(strRead))
                        End If
                        ' Any ">" is removed and CRs become spaces before trimming, so "V12 A>" CR
                        ' becomes "V12 A".
                        txtPAKConfig.Text = Trim(Replace(Replace(strRead, ">", ""), vbCr, " "))
                    Else

                        If strModel = "Series 22" Then
                            ' For Series 22, the "B8]" reply fills the version box after its last
                            ' four characters are dropped. There is no PAK configuration.
                            txtVersion.Text = Microsoft.VisualBasic.Left(strRead, Len(strRead) - 4)
                            txtPAKConfig.Text = "n/a"
                        Else
                            txtPAKConfig.Text = Microsoft.VisualBasic.Left(strRead, Len(strRead) - 2)
                            ' UniPak shows the first four characters plus the two at positions 6
                            ' to 7: "ABCD 12" CR LF becomes "ABCD VER 12".
                            If strModel = "UniPak" Then txtPAKConfig.Text = Microsoft.VisualBasic.Left(strRead, 4) & " VER " & Mid(strRead, 6, 2)
                        End If
                    End If
                Else
                    txtPAKConfig.Text = "n/a"
                End If

                strCmdTestError = ""
                If strModel = "Model 60" Then
                    lblPAKVer.Text = "NOVRAM Cfg"
                    strCmd = "EF]"
                    Send_CommPort(strCmd, "Short")
                    If strCmdStatus = "Fail" Then
                        ' If the Model 60 NOVRAM query fails with a reply starting with "?", the
                        ' NOVRAM is reported as unavailable and the status is reset to PASS, so
                        ' the connection can still succeed.
                        If Mid(strRead, 1, 1) = "?" Then
                            txtPAKConfig.Text = "unavailable"
                            strCmdStatus = "PASS"
                        Else
                            strCmdTestError = "Error getting Model 60 NOVRAM."
                            GoTo Program_end
                        End If
                    Else
                        txtPAKConfig.Text = Microsoft.VisualBasic.Left(strRead, Len(strRead) - 2)
                    End If
                End If

' The Minato and Digelec jump lands here; it is still inside the non-XPRO1 branch.
Minato_Skip_Config:

                ' When LogicDevice is set, the RAM-size step is skipped.
                If Not LogicDevice AndAlso (Not strModel = "UniSite" _
                Or Not strModel = "2900" Or Not strModel = "3900" Or Not strModel = "AutoSite") Then
                    If strModel = "Minato1866" Or strModel = "Minato1890A" Then
                        ' GetMinatoRAMSize reports failure through strCmdStatus, and the RAM-size
                        ' error text is set only for that case.
                        GetMinatoRAMSize()
                        If strCmdStatus = "Fail" Then
                            strCmdTestError = "RAM Size failure!" & vbCrLf & _
                            "Check Baud rate, cabling, programmer in Remote."
                            GoTo Program_end
                        End If
                    ElseIf strModel = "Digelec804-5" Then

                        strCmd = "&"
                        Send_CommPort(strCmd, "Short")
                        If strCmdStatus = "Fail" Then GoTo Program_end
                        iInBuff = 0
                        ' The Digelec "&" reply is scanned for marker letters, and each value is
                        ' the four characters after its letter. The value after "u" maps 2000 to
                        ' 804 and 2100 to 805. The value after "s" is the version. The value after
                        ' "r" is a hex RAM size shown with its decimal value, so "1000" appears as
                        ' "4096 / 1000". A marker that is missing gives InStr 0, so the read
                        ' starts at position 1.
                        iInBuff = InStr(strRead, "u")
                        strMessage = Mid(strRead, iInBuff + 1, 4)
                        If strMessage = "2000" Then
                            strMessage = "804"
                        ElseIf strMessage = "2100" Then
                            strMessage = "805"
                        End If
                        txtPAKConfig.Text = strMessage
                        iInBuff = InStr(strRead, "s")
                        strMessage = Mid(strRead, iInBuff + 1, 4)
                        txtVersion.Text = strMessage
                        iInBuff = InStr(strRead, "r")
                        strMessage = Mid(strRead, iInBuff + 1, 4)
                        ' Text after "r" that is not hex makes Convert.ToInt32 throw, and the
                        ' outer Catch reports it.
                        txtRAMSize.Text = Convert.ToInt32(strMessage, 16) & " / " & strMessage
                        ' Digelec goes straight to the report and never sends a family/pin code.
                        GoTo Program_end
                    Else
                        If bUniFamily Then
                            ' Uni-family programmers get their system configuration here; the
                            ' other models only get a RAM-size query.
                            GetUniSite_Syst_Config(Nothing, Nothing)
                        Else
                            GetRAMSize()
                        End If
                    End If
                End If
            End If


            ' The family/pin code is sent only when one has been entered. bFam_Pin_Current records
            ' whether it and the pre-connection tests succeeded.
            If Not txtFam_Pin.Text = "" Then
                If Not InStr(strModel, "XPRO1") = Nothing Then
                    ' For XPRO1 models, the connection flag is set true before XPRO1_AlgoCheck is
                    ' called. Program_end sets it again from strCmdStatus.
                    bConnectionEstablished = True
                    XPRO1_AlgoCheck()
                End If
                If Not bUniFamily Then SendFamPinOut()
                If bUniFamily Then
                    strLastError = ""
                    SendFamPinOut()
                    If bUniFamily Then
                        ' If the first Uni-family send leaves one of these error codes in
                        ' strLastError, the code is sent once more. A second failure is not
                        ' retried.
                        If strLastError = "B8" Or strLastError = "B9" Or _
                        strLastError = "BD" Or strLastError = "BE" Or _
                        strLastError = "C3" Or strLastError = "C4" Or _
                        strLastError = "C5" Or strLastError = "C6" Or _
                        strLastError = "C7" Or strLastError = "C8" Then
                            SendFamPinOut()
                        End If
                    End If
                End If
                If strCmdStatus = "Fail" Or Not PreConnectionTests() Then
                    bFam_Pin_Current = False
                    strCmdTestError = "Fam/Pin or Device Selection failure."
                Else
                    bFam_Pin_Current = True
                End If
            End If

' Every GoTo lands here. The auto-poll checkbox is restored if it started checked, and the wait
' message is cleared.
Program_end:

            If bInitialAutoPollState Then
                chkAutoPoll.Checked = True
            End If
            Beep2()
            WaitMsg("Off")

            ' UCase makes the check match "Fail" in any letter case. Only a failure status marks
            ' the connection as not established.
            If Not UCase(strCmdStatus) = "FAIL" Then
                Beep2()
                strMessage = vbCrLf & "    "
                If InStr(comport, "LPT") = Nothing Then
                    ' The success message shows the baud rate only for serial ports, because LPT
                    ' names skip this branch.
                    strMessage = strMessage & "• " & comport & " / " & SerialPort1.BaudRate & " Baud •"
                Else
                    strMessage = strMessage & "• " & comport & " •"
                End If
                MsgBox("Programmer connection successful. " & strMessage, InfoOKOnly, "* CONNECTED *")
                bConnectionEstablished = True
                ' The terminal button is enabled only for Uni-family programmers on a non-LPT
                ' port.
                If bUniFamily And InStr(comport, "LPT") = Nothing Then
                    btnTerminal.Enabled = True
                Else
                    btnTerminal.Enabled = False
                End If
            Else
                bConnectionEstablished = False
                EnableDisableButtons("False")
                If bUniFamily Then btnTerminal.Enabled = False
                ' Failures that left strCmdTestError empty, such as a timeout already reported in
                ' its own message box, show no second message.
                If Not strCmdTestError = "" Then
                    MsgBox("Programmer connection Unsuccessful!" & vbCrLf & _
                    strCmdTestError, InfoOKOnly, "Connection Not Established")
                End If

            End If

        Catch ex As Exception
            ' Any exception not caught by an inner handler reaches here. The message names the
            ' model and the last command held in strCmd.
            MsgBox("A Failure occured possibly a result of sending this command to" & vbCrLf _
            & strModel & ": " & strCmd & vbCrLf & vbCrLf & _
            "This could be caused by having wrong Programmer model selected." _
            , CriticalOKOnly, "Connection Failure")
        End Try

    End Sub

#End Region

End Class
