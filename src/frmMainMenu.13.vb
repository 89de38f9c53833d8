' Configures the serial link to a device programmer and runs programmer commands from the main
' form: the blank-check, family/pin-out and sumcheck buttons, plus lookups of error and footnote
' text in definition files. The handlers share form-level state: each one puts a command in
' strCmd, calls Send_CommPort, then reads the outcome from strCmdStatus ("Fail" stops the
' sequence) and the reply from strRead. strModel picks the command letters, the reply parsing and
' the port settings for each programmer model. Buttons call PreConnectionTests first, then send
' family/pin-out and memory parameters, and only then the operation command.
Imports System.IO
Imports System.IO.Ports


Partial Public Class frmMainMenu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads only the first character of the last reply in strRead. "?" means the programmer
    ''' rejected the command still held in strCmd, so the user is told. "F" makes it send "X" to
    ''' clear the error. Any other reply is ignored.
    ''' </summary>
    Private Sub ProgrammerError()
        If Strings.Left(strRead, 1) = "?" Then
            Beep2()
            MsgBox("Programmer did not understand last message: " & strCmd, CriticalOKOnly)
            WaitMsg("Off")
        ElseIf Strings.Left(strRead, 1) = "F" Then
            strCmd = "X"
            Send_CommPort(strCmd, "Short") 'Reset error.
        End If
    End Sub

    ''' <summary>
    ''' Takes the baud rate from the radio buttons, and XPRO1 models get a faster rate for the same
    ''' button. With strModel containing "XPRO1", the 19200 button gives 57600 and the third choice
    ''' gives 115200 instead of 38400. InStr returns a position, and VB treats any nonzero position
    ''' as True.
    ''' </summary>
    Public Sub CommPortSetup()
        Dim nBaud As Integer
        comport = CStr(lbxCOMMPort.SelectedItem)

        If rbtBaud9600.Checked Then
            nBaud = 9600
        ElseIf rbtBaud19200.Checked Then
            nBaud = 19200

            If InStr(strModel, "XPRO1") Then
                nBaud = 57600
            End If
        Else
            nBaud = 38400

            If InStr(strModel, "XPRO1") Then
                nBaud = 115200
            End If
        End If

        ' The port is closed first because SerialPort does not allow PortName to change while it
        ' is open.
        Try 'Make certain serial port is OK
            If SerialPort1.IsOpen Then
                SerialPort1.Close() 'Close serial port
            End If
        Catch Ex As Exception
            MsgBox("Error occured attempting to Close the serial port!" & _
                   "Perhaps the port was not found." & vbCrLf & _
                   Ex.Message, CriticalOKOnly, "Serial Port Error")
        End Try

        ' If closing failed and the port is still open, none of the settings below are applied and
        ' the old configuration stays in effect.
        If Not (SerialPort1.IsOpen) Then 'Serial port closed we can now configure it
            With SerialPort1
                .PortName = comport
                .BaudRate = nBaud
                .Parity = Parity.None
                .DataBits = 8

                ' These are baseline line states; the handshake choice below may turn DTR and RTS
                ' back on.
                .RtsEnable = False 'We will use CTS to gage the PROgrammers readiness.
                .DtrEnable = False
                ' Only Digelec804-5 uses 7 data bits with odd parity; every other model keeps 8
                ' data bits with no parity.
                If strModel = "Digelec804-5" Then
                    .Parity = Parity.Odd
                    .DataBits = 7
                End If

                .StopBits = StopBits.One
                ' With 2500 ms timeouts, a silent programmer makes reads and writes throw
                ' TimeoutException instead of waiting forever.
                .ReadTimeout = 2500
                .WriteTimeout = 2500
                ' Handshake.None is left in place when no option on frmHandshake is checked.
                .Handshake = Handshake.None

                .DtrEnable = False

                ' Now supposedly there are terminations available that do not need a handshake.
                If frmHandshake.rbDefault.Checked Then
                    'Default handshake = RTS/CTS
                    .Handshake = Handshake.RequestToSend
                    ' The default option is RTS/CTS flow control with DTR asserted.
                    .RtsEnable = False
                    .DtrEnable = True
                ElseIf frmHandshake.rbRtsCts.Checked Then
                    .Handshake = Handshake.RequestToSend
                ElseIf frmHandshake.rbXonXoff.Checked Then
                    'XON_XOFF: data is transmitted via TxD 
                    ' and received via pin RxD.
                    .Handshake = Handshake.XOnXOff
                ElseIf frmHandshake.rbRtsCtsDtr.Checked Then
                    .Handshake = Handshake.RequestToSend

                    .DtrEnable = True

                ElseIf frmHandshake.rbNone.Checked Then
                    .Handshake = Handshake.None
                ElseIf frmHandshake.rbXonXoffRTS.Checked Then
                    ' XON/XOFF flow control, with both RTS and DTR held on as plain output lines.
                    .DtrEnable = True
                    .RtsEnable = True
                    .Handshake = Handshake.XOnXOff
                End If

            End With
        End If

    End Sub

    ''' <summary>
    ''' The footnote file is read from the current directory. Marker lines contain "|-F", and the
    ''' footnote id runs from character 4 to the end of the line: "|-F12" gives Mid(s, 4, 5 - 3) =
    ''' "12". The lines after a marker, up to the next marker, make up the definition.
    ''' </summary>
    Public Sub PSXFootnoteFind(ByVal strFootnote As String)
        'Read "PSX-FN.STR" file and retrieve definition of a footnote.

        Dim strString As String
        Dim strLook As String
        Dim strFootDef As String = "PSX-FN.STR"
        Dim strDef As String
        Dim sr As IO.StreamReader
        Dim nLen As Integer

        If Not My.Computer.FileSystem.FileExists(strFootDef) Then
            Beep2()
            MsgBox("Footnote defintion file not found!", CriticalOKOnly, "Get 'PSX-FN.STR' Definition File")
            Exit Sub
        End If

        Try
            sr = My.Computer.FileSystem.OpenTextFileReader(strFootDef)
        Catch ex As Exception
            MessageBox.Show(strFootnote & " footnote not find the error definition file: " & _
                            "PSX-FN.STR." & vbCrLf & "Will abort.")
            Exit Sub
        End Try

        ' The header is kept even when nothing matches, so the "unknown" message still names the
        ' footnote.
        strDef = "Error: " & strFootnote

        While Not sr.EndOfStream

            strString = sr.ReadLine()
            If strString.Contains("|-F") Then
                nLen = Len(strString)
                strLook = Mid(strString, 4, nLen - 3)  'Get footnote value.
                If strLook = strFootnote Then
                    strString = sr.ReadLine() ' Next line.
                    ' Gathers definition lines until the next marker or the end of the file. When
                    ' the file ends, the last line read is still outside the loop body.
                    While Not strString.Contains("|-F") And Not sr.EndOfStream

                        strDef = strDef & vbCrLf & strString
                        strString = sr.ReadLine()  'Next line.
                    End While
                    ' Appends that final line if it is text and not the next marker.
                    If Not strString.Contains("|-F") Then strDef = strDef & vbCrLf & strString

                    Beep2()
                    MsgBox(strDef, InfoOKOnly, "Device Footnote") 'Report Footnote definition.
                    ' The reader is closed and the search ends at the first matching footnote.
                    sr.Close()
                    Exit Sub
                End If
            End If

        End While ' Till end of file.

        sr.Close()
        Beep2()
        strDef = "Footnote unknown: " & strDef
        MsgBox(strDef, CriticalOKOnly, "Device Footnote")
    End Sub

    Public Sub ErrorFind(ByVal strFailCode As String)
        'Read "PLERROR.STR" file and retrieve definition of an error.
        Dim strString As String
        Dim strErrorFile As String = module2260.strErrorFile
        Dim strLook As String
        Dim strDef As String
        Dim sr As IO.StreamReader
        Dim nLen As Integer
        Dim nMark As Integer
        Dim strHex As String
        Dim intTest As Integer
        Dim nBit As Integer
        Dim strStagErrFile As String

        ' Stag3000 codes are cut to two characters. Codes shorter than 5 are padded to 4 first:
        ' "1A" becomes "001A" and then "1A"; "123" becomes "0123" and then "23". A 5-character
        ' "12345" is not padded and gives "34".
        If strModel = "Stag3000" Then
            If Len(strFailCode) < 5 Then strFailCode = strFailCode.PadLeft(4, "0"c)
            strFailCode = Mid(strFailCode, 3, 2)
        End If
        ' DecProgTest, used below as a bit mask for the programmer type, is read only after
        ' GetProgTest has run.
        GetProgTest()

        If Not ModelSelected Then
            Beep2()
            MsgBox("A programmer must be selected", CriticalOKOnly, "Establish Connection")
            Exit Sub
        End If

        If Not My.Computer.FileSystem.FileExists(strErrorFile) Then
            Beep2()
            If strModel = "Stag3000" Then strStagErrFile = "Stagerr.Str" 'The Stagerr.Str file must be available to read.
            MsgBox("Error defintion file not found!", CriticalOKOnly, "Get '" & strErrorFile & "', Error Definition File")
            Exit Sub
        End If

        ' Each pass scans the whole file. A header line contains "|-", and anything after "~" is
        ' cut off and trimmed. The code is characters 4 up to the first ".", and the text after
        ' the "." is a hex mask of programmer types. For example, "|-x82.1A" gives code "82" and
        ' mask 0x1A = 26.
        Do
            Try
                sr = My.Computer.FileSystem.OpenTextFileReader(strErrorFile)
            Catch ex As Exception
                MessageBox.Show(strFailCode & " error occured but did not find " & _
                                "the error definition file: PLERROR.STR." & vbCrLf & _
                                 "Will abort.")
                Exit Sub
            End Try


            strDef = "Error: " & strFailCode

            While Not sr.EndOfStream

                strString = sr.ReadLine()
                If strString.Contains("|-") Then
                    If InStr(strString, "~") Then
                        strString = Strings.Left(strString, InStr(strString, "~") - 1)
                        strString = Trim(strString)
                    End If
                    nLen = Len(strString)
                    nMark = InStr(strString, ".")
                    strLook = Mid(strString, 4, nMark - 4)    'Get error code value.
                    strHex = Strings.Right(strString, nLen - nMark)
                    intTest = Convert.ToInt32(strHex, 16)
                    nBit = intTest And DecProgTest
                    ' An entry applies only if every bit of DecProgTest is set in its mask. With
                    ' DecProgTest = 8, mask 26 gives 26 And 8 = 8, so it matches.
                    If nBit = DecProgTest Then
                        ' Comparing the first 2 and the first 3 characters lets fail code "823"
                        ' match an entry for either "82" or "823".
                        If strLook = Strings.Left(strFailCode, 2) Or strLook = Strings.Left(strFailCode, 3) Then
                            strString = sr.ReadLine() ' Next line.
                            While Not strString.Contains("|-") And Not sr.EndOfStream

                                strDef = strDef & vbCrLf & strString
                                strString = sr.ReadLine()  'Next line.
                            End While
                            ' A blank last line is not added to the definition.
                            If strString <> "" AndAlso Not strString.Contains("|-") Then strDef = strDef & vbCrLf & strString

                            Beep2()
                            MsgBox(strDef, InfoOKOnly, "Error Definition") 'Report Error definition.
                            sr.Close()
                            ' After code 82 is shown on a UniPak model with the port open, ESC
                            ' (character 27) is sent and one reply line is read into strRead.
                            If InStr(strModel, "UniPak") Then
                                If strFailCode = "82" And SerialPort1.IsOpen Then
                                    SerialPort1.Write(ChrW(27))
                                    strRead = SerialPort1.ReadLine
                                End If
                            End If

                            Exit Sub
                        End If
                    End If
                End If
            End While ' Till end of file.

            'Try other available ProgtestDec values.
            nBit = DecProgTest And 26 '26 = 2 + 8 + 16
            ' If DecProgTest has none of bits 2, 8 or 16 set, the search stops. Otherwise the file
            ' is scanned again with DecProgTest = 256. On that second pass 256 And 26 = 0, so
            ' there are at most two passes.
            If nBit = 0 Then Exit Do
            sr.Close()
            DecProgTest = 256
        Loop

        sr.Close()
        Beep2()
        strDef = "Error unknown: " & strDef
        MsgBox(strDef, CriticalOKOnly, "Error Definition")
    End Sub

    ''' <summary>
    ''' Order of steps: connection checks, then family/pin-out, then RAM family parameters for
    ''' non-logic devices, then the ID check, and last the blank-check command, sent once or
    ''' repeatedly.
    ''' </summary>
    Private Sub btnBlankCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBlankCheck.Click
        'Attempt to do Blank check of device and report
        '  ? if not blank or OK if blank.
        Dim fail_count As Integer
        Dim bBeep As Boolean
        Dim nSendFam As Integer

        btn = CType(sender, System.Windows.Forms.Button)
        If Not PreConnectionTests() Then Exit Sub

        SendFamPinOut()
        nSendFam = 1
        ' On LogicPak, 212 and XPRO1 models the memory-parameter step is skipped, because the pin
        ' check already does it.
        If strModel = "LogicPak" Or strModel = "212" _
                Or InStr(strModel, "XPRO1") Then 'The Pinchker does one.
            nSendFam = 0
        End If
        ' nSendFam is an Integer used as a Boolean: 1 runs the step and 0 skips it.
        If nSendFam Then
            If Not LogicDevice Then 'Is A Logic device
                MemoryParameters() 'send the RAM family pin out
                If strCmdStatus = "Fail" Then Exit Sub
            End If
        End If

        'u cmd id
        sendchkID()

        txtBlankCheck.Text = "?"
        strWaitMsg = "Blank check in progress..." & vbCrLf
        WaitMsg("On")
        start_time = Now


        strCmd = "B"
        ' Blank check is "B" on every model except Stag3000, which uses "E".
        If strModel = "Stag3000" Then strCmd = "E"

        fail_count = 0
        ' Repeat mode runs until the box is unchecked or a pass fails. DoEvents lets the user
        ' clear the box, and fail_count actually counts completed passes. The info popup is turned
        ' off during the run and turned back on at the end from bBeep.
        If chkRepeat.Checked Then
            txtRptCnt.Text = ""
            txtElapsedTime.Text = ""
            bBeep = chkShowInfo.Checked
            chkShowInfo.Checked = False
            start_time = Now()

            While chkRepeat.Checked
                Application.DoEvents()
                wait(200)
                Send_CommPort(strCmd, "Long")
                ' A failed pass leaves the loop, so the FAIL result below reflects it.
                If strCmdStatus = "Fail" Then Exit While
                stop_time = Now()
                elapsed_time = stop_time.Subtract(start_time)
                fail_count += 1
                txtRptCnt.Text = CStr(fail_count)
                txtElapsedTime.Text = elapsed_time.TotalSeconds.ToString("0.000")
                Application.DoEvents()
            End While

        Else
            Send_CommPort(strCmd, "Long")

        End If
        stop_time = Now()
        WaitMsg("Off")
        If InStr(strModel, "XPRO1") Then showStrReadInfo()

        If strCmdStatus = "Fail" Then
            txtBlankCheck.Text = "FAIL"
        Else 'Device is blank
            ' The OK time is measured from start_time, which repeat mode resets, to the last
            ' stop_time.
            elapsed_time = stop_time.Subtract(start_time)
            txtBlankCheck.Text = "OK"
            Beep2()
            If chkShowInfo.Checked Then
                MsgBox("Device blank check in " & elapsed_time.TotalSeconds.ToString("0.0") & " seconds!", _
                InfoOKOnly, "Device Blank Check")
            End If
        End If
        If bBeep Then chkShowInfo.Checked = True

    End Sub

    Private Sub btnSendFamPin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSendFamPin.Click
        If Not PreConnectionTests() Then Exit Sub

        ' For a serial link, CTS must be held by the programmer, which shows it is still in remote
        ' mode. On a parallel-port link this test is skipped.
        If Not bLPTport Then
            If Not (SerialPort1.CtsHolding) Then
                MsgBox("Remote contact with Programmer has been lost!" _
                       & vbCrLf & vbCrLf _
                       & "(CTS not not ready - Make certain programmer still in Remote Mode.)", _
                       CriticalOKOnly, "Programmer not Ready")
                Exit Sub
            End If
        End If
        ' A leftover "Fail" from an earlier command is cleared before SendFamPinOut runs.
        strCmdStatus = "Pass"

        SendFamPinOut()
    End Sub

    ''' <summary>
    ''' For multi-device sets on some models, the user enters a socket number, or "0" for the whole
    ''' set. That text is put before the "S" sumcheck command: socket 3 gives "3S", and with no
    ''' prompt the command is just "S".
    ''' </summary>
    Private Sub btnChkSum_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChkSum.Click

        Dim strSocketNum As String = ""
        Dim nSocketNum As Integer
        Dim strInput As String
        Dim nWait, nChar As Integer
        Dim bLowerFIRST As Boolean

        btn = CType(sender, System.Windows.Forms.Button)
        If Not PreConnectionTests() Then Exit Sub

        txtRAMCS.Text = ""

        If Not LogicDevice Then 'Is A Logic device
            If (strModel = "280" Or strModel = "288" Or _
                strModel = "Series 1000" Or strModel = "PSX500/1000") _
                And numSetSize.Value > 1 Then
                Beep2()
                strInput = InputBox("Enter 0 for entire Set from RAM, or" & vbCrLf & _
                                    "Socket number of Set", "Set or Individual Checksum")
                ' An empty entry, including Cancel, aborts the sumcheck.
                If strInput = "" Then Exit Sub
                If Not Integer.TryParse(strInput, nSocketNum) Then
                    Beep2()
                    MsgBox("Invalid entry. Must be numeric." & vbCrLf & "Will Abort.", CriticalOKOnly)
                    Exit Sub
                End If
                ' The typed text is kept, not the parsed number, so "00" passes the numeric check
                ' but is not treated as "0" below.
                strSocketNum = strInput
            End If

            'Select IC Starting Address in RAM to examine for sum check.
            If bFORD_Device Then
                'Set Ford Block size.
                strCmd = strFordBlkSize & ";" 'x>;
                ' Ford devices get the block size followed by ";", then the RAM start address
                ' followed by "<".
                Send_CommPort(strCmd, "Short")
                If strCmdStatus = "Fail" Then
                    Beep2()
                    MsgBox("Setting Ford IC Block Size failed. Will Abort!", CriticalOKOnly, "Set Block Size")
                    WaitMsg("Off")
                    Exit Sub
                End If

                'Set Ford CusID Code Address.
                strCmd = strFordRAMStart & "<" 'x000>;<
                Send_CommPort(strCmd, "Short")
                If strCmdStatus = "Fail" Then
                    Beep2()
                    MsgBox("Setting Ford IC Block Size failed. Will Abort!", CriticalOKOnly, "Set Block Size")
                    WaitMsg("Off")
                    Exit Sub
                End If

            ElseIf strModel <> "Minato1890A" And InStr(strModel, "XPRO1") = 0 Then
                ' Other models set the RAM start as the address followed by "<", except Stag3000,
                ' which sends "SR0", and Minato1866, which sends "MR" plus the address.
                ' Minato1890A and XPRO1 skip this step.
                strCmd = txtStartRAMAddr.Text & "<"
                If strModel = "Stag3000" Then strCmd = "SR0"
                If strModel = "Minato1866" Then
                    strCmd = "MR" & txtStartRAMAddr.Text
                End If
                Send_CommPort(strCmd, "Short")
                If strCmdStatus = "Fail" Then Exit Sub

            End If
            SendFamPinOut()
            If strCmdStatus = "Fail" Then Exit Sub
            'skip invalid RAM Fam type msg
            If strModel <> "Series 22A+FORD" Or Not bFORD_Device Then
                'Check and send Block size when needed.
                If strSocketNum = "0" Then
                    ' The lower-first block order is used only when the whole set ("0") was
                    ' chosen.
                    bLowerFIRST = True
                Else
                    bLowerFIRST = False
                End If
                SendBlockSize(bLowerFIRST)
                If strCmdStatus = "Fail" Then Exit Sub
            End If
        End If

        strWaitMsg = "Getting/Confirming Sumcheck..." & vbCrLf
        WaitMsg("On")

        If (strModel = "Series 1000" Or strModel = "PSX500/1000") _
            And numSetSize.Value = 1 Then 'Set PSX 500's to Single device.
            ' Series 1000 and PSX500/1000 are switched to single-device mode with "131]" when the
            ' set size is 1.
            strCmd = "131]"
            Send_CommPort(strCmd, "Short")
            If strCmdStatus = "Fail" Then
                WaitMsg("Off")
                Exit Sub
            End If
        End If

        'u cmd id
        sendchkID()

        wait(200)
        ' This default may be replaced below, and the last match wins: XPRO1 sends "C", Stag3000
        ' "R7", Minato "BO" or "B0", and any UniPak family model "2F]".
        strCmd = strSocketNum & "S"
        Try
            If InStr(strModel, "XPRO1") Then
                strCmd = "C"
            End If
            If strModel = "Stag3000" Then strCmd = "R7"
            If strModel = "Minato1866" Or strModel = "Minato1890A" Then 'note: must issue a long pause after the sumcheck
                If InStr(strCmd, "RL") Then wait(100)
                strCmd = "BO"
                If strModel = "Minato1866" Then strCmd = "B0"
            End If
            If bUniFamily Then strCmd = "2F]"
            strWaitMsg = "Getting RAM Sumcheck..." & vbCrLf
            Send_CommPort(strCmd, "Long")

            If strCmdStatus = "Fail" Then
                WaitMsg("Off")
                Exit Sub
            End If

            If strModel <> "Stag3000" And strModel <> "Minato1866" And _
                strModel <> "Minato1890A" And _
                InStr(strModel, "XPRO1") = 0 Then
                If strRead = "" Then
                    Beep2()
                    MsgBox("Error has occurred. perhaps Porgrammer was taken off-line briefly." _
                           & vbCrLf & "Try Establishing connection again.", CriticalOKOnly)
                    WaitMsg("Off")
                    Exit Sub
                End If

                ' For the remaining models, the last two characters of the reply are dropped
                ' before display.
                strRead = Mid(strRead, 1, Len(strRead) - 2)
            End If

            'Need to get ID for Stag3000 manf.
            If strModel <> "Minato1866" And strModel <> "Minato1890A" _
                And InStr(strModel, "XPRO1") = 0 Then
                ' A reply longer than 4 characters is split before its last four: "12345678" is
                ' shown as "1234 5678".
                If Len(strRead) > 4 Then
                    txtRAMCS.Text = Mid(strRead, 1, Len(strRead) - 4) _
                            & " " & Mid(strRead, Len(strRead) - 3, 4)
                Else
                    txtRAMCS.Text = strRead
                End If
            ElseIf strModel = "Minato1866" Or strModel = "Minato1890A" Then
                ' For Minato models, 4 characters are taken starting 10 from the end, and 2
                ' characters starting 5 from the end.
                txtRAMCS.Text = Mid(strRead, Len(strRead) - 9, 4) 'FFFD, 01 is format of strRead
                txtRAMCS.Text = txtRAMCS.Text & ", " & Mid(strRead, Len(strRead) - 4, 2)
            ElseIf InStr(strModel, "XPRO1") Then
                ' For XPRO1, the sum comes just before "h". If "h" is fewer than 8 characters
                ' after "=", one sum is shown: "=1234h" gives 6 - 1 = 5 and shows "1234".
                ' Otherwise the two 4-digit values before "h" are shown.
                nWait = InStr(strRead, "h")
                nChar = InStr(strRead, "=")
                If nWait - nChar < 8 Then
                    'Single display
                    txtRAMCS.Text = Mid(strRead, nWait - 4, 4)
                Else 'Double display
                    txtRAMCS.Text = Mid(strRead, nWait - 8, 4) & " " & Mid(strRead, nWait - 4, 4)
                End If
            End If

        Catch ex As Exception
            ' A reply too short for these Mid positions makes Mid throw, and that ends here with
            ' only a generic message.
            MsgBox("Error getting Sumcheck")
        End Try

        Beep2()
        WaitMsg("Off")

    End Sub

End Class
