' Browses device data one fixed-size block at a time in a hex editor and writes an edited block
' back to a programmer over a serial or parallel port. Next, Back and Last move intStartAddr by
' intBlockSize, reload the block through GetDataBlock and redraw it with Populate_Tables. Every
' handler first stages the b*Enabled flags and applies them with SetButtonStates, so no other move
' can start while a block loads or a transfer runs. Save rebuilds the bytes from the hex table
' text, converts them to the format strModel needs, and sends them. Restore copies bytesOriginal
' back into bytes.
Imports System.Math
Imports System.Convert

Partial Public Class frmHexEdit
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Moves one block forward. When chkNon00 is set, it keeps moving past blocks whose checksum
    ''' marks them as blank, stopping at the last block.
    ''' </summary>
    Private Sub btnNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNext.Click
        Dim intSource As Integer
        Dim Response As MsgBoxResult
        Dim strSourceHex As String

        btn = sender

        If btnSave.Enabled Then
            If bBeep Then Beep2()
            Response = MsgBox("Ignore changes and proceed to different block?", QuestionYN, "Changes Not Saved")
            ' 7 is MsgBoxResult.No, so answering No keeps the unsaved edits and the current block.
            If Response = 7 Then
                Exit Sub
            End If
        End If

        ' All buttons are switched off before loading so none can be used while the block is
        ' fetched and the skip loop runs.
        bFirstEnabled = False
        bNextEnabled = False
        bBackEnabled = False
        bLastEnabled = False
        bExitEnabled = False
        bCopyHexEnabled = False
        bCopyASCIIEnabled = False
        SetButtonStates()

' Each pass of the skip loop advances one block and resets the button flags for the new position.
tryagain:
        intStartAddr += intBlockSize
        txtStartAddr.Text = Hex(intStartAddr) & " / " & CStr(intStartAddr)

        bFirstEnabled = True
        bBackEnabled = True
        bNextEnabled = True
        bLastEnabled = True
        bExitEnabled = True
        bSaveEnabled = False
        bCopyHexEnabled = True
        bCopyASCIIEnabled = True

        If intStartAddr + intBlockSize = bytes.Length - 1 Then
            bNextEnabled = False
            bLastEnabled = False
        End If

        btnRestore.Enabled = False 'dont turn it ON

        bChangePage = True
        bFormLoaded = False 'want other things to build in demand

        ' The last block starts at intDevBlockSize - intBlockSize, so Next and Last are turned off
        ' there. For example, 2048 - 256 = 1792.
        If intStartAddr = intDevBlockSize - intBlockSize Then
            bNextEnabled = False
            bLastEnabled = False
        End If

        GetDataBlock()
        txtSmChk.Text = ""
        ' txtSmChk is cleared first so the text parsed below comes only from this block's
        ' checksum.
        Get_Sumcheck(bytes)
        strSourceHex = txtSmChk.Text
        strSourceHex = Replace(strSourceHex, " ", "")
        ' Spaces inside the checksum text are removed so it parses as one hex number.
        intSource = Convert.ToInt32(strSourceHex, 16)

        ' Lets the start address and checksum boxes repaint before a possibly long run of skipped
        ' blocks.
        System.Windows.Forms.Application.DoEvents()
        ' A block is skipped when its checksum is 0 or intBlockSize*255. For a 256-byte block that
        ' means 0 or 65280.
        If chkNon00.Checked And (intSource = 0 Or intSource = intBlockSize * 255) Then
            ' This is the same last-block start that btnLast computes. Reaching it ends the loop
            ' with a message instead of running past the device end.
            If intStartAddr = (intDevBlockSize \ intBlockSize - 1) * intBlockSize Then
                Call Beep2()
                MsgBox("End of data reached.", CriticalOKOnly, "Block Limit Reached")
            Else
                rtbAddr.Text = ""
                rtbHexTbl.Text = ""
                rtbTextTbl.Text = ""
                strSourceHex = txtSmChk.Text
                strSourceHex = Replace(strSourceHex, " ", "")
                intSource = Convert.ToInt32(strSourceHex, 16)
                GoTo tryagain
            End If
        End If

        ' Leaves the tables unfilled when bXPRO1AddrLimit is set or the last command failed.
        If bXPRO1AddrLimit Then Exit Sub
        If strCmdStatus = "Fail" Then
            Exit Sub
        End If
        Populate_Tables()
        If bBeep Then Beep2()
    End Sub


    ''' <summary>
    ''' Moves one block back, with the same confirm, skip loop and reload as btnNext_Click. The skip
    ''' loop stops at address 0.
    ''' </summary>
    Private Sub btnBack_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBack.Click
        Dim intSource As Integer
        Dim Response As MsgBoxResult
        Dim strSourceHex As String

        If btnSave.Enabled Then
            Response = MsgBox("Ignore changes and proceed to different block?", QuestionYN, "Changes Not Saved")
            If Response = 7 Then Exit Sub
        End If

        bFirstEnabled = False
        bNextEnabled = False
        bBackEnabled = False
        bLastEnabled = False
        bExitEnabled = False
        bSaveEnabled = False
        bCopyHexEnabled = False
        bCopyASCIIEnabled = False
        SetButtonStates()

tryagain:
        intStartAddr -= intBlockSize
        txtStartAddr.Text = Hex(intStartAddr) & " / " & CStr(intStartAddr)

        bFirstEnabled = True
        bNextEnabled = True
        bLastEnabled = True
        bBackEnabled = True
        bCopyHexEnabled = True
        bCopyASCIIEnabled = True

        ' Block 0 has nothing before it, so First and Back are turned off there.
        If intStartAddr = 0 Then
            bFirstEnabled = False
            bBackEnabled = False
        End If

        bExitEnabled = True

        bChangePage = True
        bFormLoaded = False
        btnRestore.Enabled = False
        GetDataBlock()

        Get_Sumcheck(bytes)
        strSourceHex = txtSmChk.Text
        strSourceHex = Replace(strSourceHex, " ", "")
        intSource = Convert.ToInt32(strSourceHex, 16)
        System.Windows.Forms.Application.DoEvents()
        If chkNon00.Checked And (intSource = 0 Or intSource = intBlockSize * 255) Then
            ' Address 0 is the stop point for skipping blank blocks when moving backward.
            If intStartAddr = 0 Then
                Call Beep2()
                MsgBox("End of data reached.", CriticalOKOnly, "Block Limit Reached")
            Else
                rtbAddr.Text = ""
                rtbHexTbl.Text = ""
                rtbTextTbl.Text = ""
                strSourceHex = txtSmChk.Text
                strSourceHex = Replace(strSourceHex, " ", "")
                intSource = Convert.ToInt32(strSourceHex, 16)
                GoTo tryagain
            End If
        End If

        Populate_Tables()
        If bBeep Then Beep2()
    End Sub

    ''' <summary>
    ''' Jumps straight to the last block without the blank-block skip.
    ''' </summary>
    Private Sub btnLast_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLast.Click
        Dim Response As MsgBoxResult

        If btnSave.Enabled Then
            Response = MsgBox("Ignore changes and proceed to different block?", QuestionYN, "Changes Not Saved")
            If Response = 7 Then Exit Sub
        End If

        bFirstEnabled = False 'set all buttons OFF
        bNextEnabled = False
        bBackEnabled = False
        bLastEnabled = False
        bExitEnabled = False
        bSaveEnabled = False
        bCopyHexEnabled = False
        bCopyASCIIEnabled = False
        SetButtonStates()

        ' Integer division rounds the device size down to whole blocks, then one block is stepped
        ' back. With 2048 and 256 this gives 7*256 = 1792. With 2000 and 256 it gives 6*256 =
        ' 1536.
        intStartAddr = (intDevBlockSize \ intBlockSize - 1) * intBlockSize

        ' intLastBlockSize is the byte count from the last start to the device end. The examples
        ' give 256 and 464.
        intLastBlockSize = intDevBlockSize - intStartAddr
        bFirstEnabled = True
        bBackEnabled = True
        bLastEnabled = False
        bNextEnabled = False
        bExitEnabled = True
        bCopyHexEnabled = True
        bCopyASCIIEnabled = True


        bChangePage = True
        bFormLoaded = False

        GetDataBlock()
        btnRestore.Enabled = False
        Populate_Tables()
        ' The tables are already populated at this point, so this check only suppresses the beep.
        If bXPRO1AddrLimit Then Exit Sub
        If bBeep Then Beep2()
    End Sub

    ''' <summary>
    ''' Turns a double-clicked hex pair into its address, and shows its value in hex, decimal,
    ''' binary and as a character.
    ''' </summary>
    Private Sub rtbHexTbl_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles rtbHexTbl.DoubleClick
        'select hex in hex table & this series of code converts & populates the byte editor
        Dim intRow As Integer
        Dim intCol As Integer
        Dim intSelAddr As Integer
        Dim intLineNum As Integer

        intSelAddr = rtbHexTbl.SelectionStart

        ' Each table line is 48 characters, 16 bytes of "XX ", so the character index divided by
        ' 48 gives the line.
        intLineNum = intSelAddr \ 48
        intRow = (intSelAddr Mod 48) / 3

        ' The address is the first five characters of the matching rtbAddr line plus the column as
        ' one hex digit. A line starting "00120" with column 10 gives "00120A".
        Dim strInsAddr As String = Mid$(rtbAddr.Lines(intLineNum), 1, 5) & Hex$(intRow)

        Dim strSelHex = Mid$(rtbHexTbl.SelectedText, 1, 2)
        Dim longint = CInt("&H" & strSelHex)
        Dim strChr As String
        ' Values of 32 and below show as "." rather than a control or space character.
        If longint > 32 Then
            strChr = Chr(longint)
        Else
            strChr = "."
        End If
        Dim strAddress As String = strInsAddr
        ' Leading zeros are stripped for the hex display only. "00120A" shows as 0x120A, and the
        ' decimal part still uses the full string, giving 4618.
        Do Until Mid(strAddress, 1, 1) <> "0"
            strAddress = Mid(strAddress, 2, Len(strAddress) - 1)
        Loop

        txtSelAddr.Text = "0x" & strAddress & " / " & CStr(CInt("&H" & strInsAddr))
        Dim strBinary As String = Convert.ToString(Convert.ToInt32(strSelHex, 16), 2)
        strBinary = strBinary.PadLeft(8, "0")
        ' Binary is padded to 8 digits and split into nibbles. 0x4A gives "0100 1010", so
        ' txtSelValue reads "0x4A / 74 / 0100 1010 / J".
        strBinary = Mid(strBinary, 1, 4) & " " & Mid(strBinary, 5, 4)
        txtSelValue.Text = "0x" & strSelHex & " / " & CStr(longint) & " / " & strBinary & " / " & strChr
    End Sub

    ''' <summary>
    ''' Writes the hex table back to the programmer. The button flags are saved first and restored
    ''' after the send loop, whether the send succeeds or fails.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Dim includefirst As Boolean
        Dim includenext As Boolean
        Dim includeback As Boolean
        Dim includelast As Boolean
        Dim includeexit As Boolean
        Dim InculdeHex As Boolean
        Dim includeASC As Boolean
        Dim byteArray() As Byte
        Dim strValue As String = ""
        Dim strstr As String
        Dim strResponse As String = ""

        includefirst = bFirstEnabled
        includenext = bNextEnabled
        includeback = bBackEnabled
        includelast = bLastEnabled
        includeexit = bExitEnabled
        InculdeHex = bCopyHexEnabled
        includeASC = bCopyASCIIEnabled

        bFirstEnabled = False
        bNextEnabled = False
        bBackEnabled = False
        bLastEnabled = False
        bExitEnabled = False
        bCopyHexEnabled = False
        bCopyASCIIEnabled = False
        bSaveEnabled = False
        SetButtonStates()

        ' Every two hex digits of the table, with spaces removed, become one byte of byteArray.
        Dim hexStr As String = rtbHexTbl.Text 'convert the table data to a binary array
        hexStr = Replace(hexStr, " ", "")
        ReDim byteArray((Len(hexStr) / 2) - 1)
        Dim i As Integer
        For i = 1 To Len(hexStr) \ 2
            byteArray(i - 1) = CByte("&H" & Mid$(hexStr, 2 * i - 1, 2))
            ' For a word size containing "4" only the low nibble is kept, so 0xA7 is sent as 0x07.
            If (InStr(frmMainMenu.txtWordSize.Text, "4")) Then
                byteArray(i - 1) = byteArray(i - 1) Mod 16
            End If
        Next i

        ' txtFileCS holds this block's checksum during the conversions below, then is set to the
        ' RAM checksum text afterward.
        strstr = frmMainMenu.txtRAMCS.Text
        frmMainMenu.txtFileCS.Text = txtSmChk.Text
        System.Windows.Forms.Application.DoEvents()

        ' Each model family gets its own byte conversion. The XPRO1 branch leaves the raw bytes
        ' for SaveTo_XPRO1.
        If strModel = "201" Or strModel = "280" Or strModel = "Model 60" Or strModel = "Digelec804-5" Then
            byteArray = Convert16_TO_87(byteArray)
        ElseIf bUniFamily Then
            ' UniFamily programmers receive "02=" before the transfer, and a failed reply aborts
            ' the save.
            strResponse = "02="
            frmMainMenu.Send_CommPort(strResponse, "Short")
            If strCmdStatus = "Fail" Then
                Beep2()
                MsgBox("Setting programmer 2sec IO timeout failed!", CriticalOKOnly, "UniFamily file tansfer fail.")
                frmMainMenu.WaitMsg("Off")
                Exit Sub
            End If
        ElseIf strModel = "Stag3000" Then
            byteArray = Convert16_TO_A(byteArray)
            ' The start address goes into bytes 5 to 8 of the converted array, one hex digit a byte
            ' as Convert16_TO_A writes it (0x1200 is stored as 01 02 00 00), and the first check
            ' byte, which covers them, follows the change.
            strStartAddr = intStartAddr.ToString("X4")
            ' For a converted array of 276 bytes, the check byte index is 9 + 256 = 265. Beyond
            ' 1044 bytes it stays at 1033.
            Dim intChk As Integer = 9 + Math.Min(byteArray.Length - 20, 1024)
            For i = 5 To 8
                ' The check byte is adjusted by the old digit minus the new one, so its total with
                ' the digits is unchanged. Adding 256 keeps the value non-negative before Mod:
                ' check 5, old 0, new 1 gives (5+0-1+256) Mod 256 = 4.
                byteArray(intChk) = CByte((byteArray(intChk) + byteArray(i) - CInt("&H" & Mid$(strStartAddr, i - 4, 1)) + 256) Mod 256)
                byteArray(i) = CByte("&H" & Mid$(strStartAddr, i - 4, 1))
            Next
        ElseIf strModel = "Minato1866" Or strModel = "Minato1890A" Then
            ' The start address and a record length of 128 are set on those forms before the
            ' Minato conversion is called.
            frmXlateFormat.txtStartAddr.Text = strStartAddr
            frmIOFormat.mtxtRecLength.Text = 128
            byteArray = Convert16_TO_83(byteArray)
        ElseIf InStr(strModel, "XPRO1") Then
        Else
            byteArray = Convert16_TO_10(byteArray)
        End If
        frmMainMenu.txtFileCS.Text = strstr

        ' The loop repeats only when the parallel-port reply reports an FE error, so the block is
        ' sent again. Every other path leaves with Exit Do or Exit Sub.
        Do
            Dim strData As String
            btn = sender
            Try
                If Not bLPTport Then
                    If Not frmMainMenu.SerialPort1.IsOpen Then
                        frmMainMenu.SerialPort1.Open()
                    End If
                End If

                If bUniFamily And frmMainMenu.chkHiSpeed.Checked Then
                    Try
                        ' The result is discarded. This only checks that the baud delay parses as
                        ' a decimal number before any command is sent.
                        Convert.ToInt32(frmMainMenu.txtBaudDelay.Text) 'Delay time between chars in mS
                    Catch ex As Exception
                        Beep2()
                        MsgBox("Baud delay must be decimal characters", CriticalOKOnly, "Baud Delay not Decimal")
                        Exit Do
                    End Try

                    ' "15A" and "145]" switch the programmer to high-speed format. The data then
                    ' gets delimiters from Convert16_TO_15.
                    frmMainMenu.Send_CommPort("15A", "Short")
                    If strCmdStatus = "Fail" Then
                        Beep2()
                        MsgBox("Setting HiSpeed Format failed. Will Abort!", CriticalOKOnly, "Set Block Size")
                        frmMainMenu.WaitMsg("Off")
                        Exit Sub
                    End If
                    frmMainMenu.Send_CommPort("145]", "Short")
                    If strCmdStatus = "Fail" Then
                        Beep2()
                        MsgBox("Setting HiSpeed command failed. Will Abort!", CriticalOKOnly, "Set Block Size")
                        frmMainMenu.WaitMsg("Off")
                        Exit Sub
                    End If

                    byteArray = Convert16_TO_15(byteArray) 'insert delimiters
                    frmMainMenu.chkPrgBar.Checked = False

                End If
                ' The default load command is "I" with CR. Stag3000 adds LF and LogicPak uses
                ' "EB]".
                strstr = "I" & vbCr
                If strModel = "Stag3000" Then strstr = strstr & vbLf
                If strModel = "LogicPak" Then strstr = "EB]" & vbCr
                ' Minato models first get S1 or S2, a 20 wait, and the reply drained into the
                ' serial monitor. Their load command ends up as RL0 with strEndRAM.
                If strModel = "Minato1866" Or strModel = "Minato1890A" Then
                    strData = "S1"
                    If strModel = "Minato1866" Then strData = "S2"
                    strstr = strData & vbCr
                    frmMainMenu.SerialPort1.Write(strstr)
                    frmSerMon.rtbSend.Text = Format_for_TextDisplay(strstr) & vbCrLf & frmSerMon.rtbSend.Text
                    Application.DoEvents()
                    frmMainMenu.wait(20)
                    strData = ""
                    For i = 1 To frmMainMenu.SerialPort1.BytesToRead
                        strData = strData & Chr(frmMainMenu.SerialPort1.ReadByte)
                    Next
                    frmSerMon.rtbReceive.Text = Format_for_TextDisplay(strData) & vbCrLf & frmSerMon.rtbReceive.Text
                    strstr = "MD0,7FF," & strStartAddr & vbCr
                    strstr = "MD0," & strEndRAM & "," & strStartAddr & vbCr
                    strstr = "RL0," & strEndRAM & vbCr
                End If
                If Not bLPTport Then
                    ' XPRO1 sends its own address header in SaveTo_XPRO1, so the load command is
                    ' written here only for other models, followed by a 200 wait.
                    If InStr(strModel, "XPRO1") = 0 Then  'XPRO1 uses Addr Hdr, shorten in SaveTo_XPRO1

                        frmSerMon.rtbSend.Text = Format_for_TextDisplay(strstr) & vbCrLf & frmSerMon.rtbSend.Text
                        frmMainMenu.SerialPort1.Write(strstr)
                        Application.DoEvents()
                        frmMainMenu.wait(200)
                    End If
                    If InStr(strModel, "XPRO1") Then
                        ' With a 9-character address header only four hex address digits fit. A
                        ' longer start address aborts the save and the button flags are restored
                        ' here.
                        If intAddrHdr = 9 And Len(strStartAddr) > 4 Then
                            MsgBox("Unable to edit value of addresses above FFFF" & vbCrLf & "Will abort Save", CriticalOKOnly, "Exceeds Address FFFF")
                            bFirstEnabled = includefirst
                            bNextEnabled = includenext
                            bBackEnabled = includeback
                            bLastEnabled = includelast
                            bExitEnabled = includeexit
                            bCopyHexEnabled = InculdeHex
                            bCopyASCIIEnabled = includeASC
                            SetButtonStates()
                            Exit Sub
                        End If
                        strstr = ""
                        SaveTo_XPRO1(byteArray, strStartAddr)
                        Exit Do
                    Else
                        frmMainMenu.LoadFiletoProgrammer(byteArray, byteArray.Length)
                        frmMainMenu.WaitMsg("off")
                        Application.DoEvents()
                        frmMainMenu.wait(200)
                        frmMainMenu.ProgressBar1.Visible = False
                        frmMainMenu.lblFileBytes.Visible = True
                        frmMainMenu.txtFileBytes.Visible = True
                    End If

                Else 'they are LPT port
                    ' Only the monitor text is logged here. The command itself goes through strCmd
                    ' for LPTPortWriteIData.
                    frmSerMon.rtbSend.Text = "Icr" & vbCrLf & frmSerMon.rtbSend.Text
                    frmSerMon.rtbReceive.Text = "-" & vbCrLf & frmSerMon.rtbReceive.Text
                    frmMainMenu.strCmd = strstr     ' LPTPortWriteIData sends the load command held in strCmd
                    frmMainMenu.LPTPortWriteIData(byteArray)
                End If

            Catch ex As Exception
                Call Beep2()
                MsgBox("Failed sending data to Programmer. Check connections, baud rate, programmer Remote Mode.", CriticalOKOnly, "Data Save Error")
                Exit Do
            End Try

            Try
            If Not bLPTport Then
                strData = ""
                ' Minato replies are taken from whatever is buffered. Other models block on
                ' ReadLine, and a timeout is caught below.
                If strModel = "Minato1866" Or strModel = "Minato1890A" Then
                    For i = 1 To frmMainMenu.SerialPort1.BytesToRead
                        strData = strData & Chr(frmMainMenu.SerialPort1.ReadByte)
                    Next
                Else
                    strData = frmMainMenu.SerialPort1.ReadLine
                    If strModel = "Stag3000" Then
                        ' Stag3000 sends its prompt on a separate line, so a second line is read.
                        strData = strData & Lf & frmMainMenu.SerialPort1.ReadLine & Lf 'gets prompt first on separate buffer line
                    End If
                End If
                strData = Format_for_TextDisplay(strData)
                frmSerMon.rtbReceive.Text = strData & vbCrLf & frmSerMon.rtbReceive.Text
                If strModel <> "Minato1866" And strModel <> "Minato1890A" Then
                    ' An "F" in the reply is cleared with "X", and the first two characters of the
                    ' next line go to ErrorFind.
                    If InStr(strData, "F") Then
                        strstr = "X" & vbCr 'clear F error
                        frmMainMenu.SerialPort1.Write(strstr)
                        strData = frmMainMenu.SerialPort1.ReadLine
                        strData = Mid(strData, 1, 2)
                        frmMainMenu.ErrorFind(strData)  'give Error msg: Possible Comm or Comp problem
                    End If
                End If
                Exit Do
            Else
                strData = frmMainMenu.LPTPortRead
                ' On the parallel port an F state is cleared with "X". Only an FE error in
                ' strError causes the block to be resent.
                If InStr(strData, "F") Then
                    strstr = "X" 'clear error; Must clear F state
                    frmMainMenu.Send_CommPort(strstr, "SHORT")
                    If InStr(strError, "FE") = 0 Then
                        If bBeep Then Beep()
                        Exit Do
                    End If
                    frmSerMon.rtbSend.Text = "Resaving" & vbCrLf & frmSerMon.rtbSend.Text
                    frmSerMon.rtbReceive.Text = "Was FE error" & vbCrLf & frmSerMon.rtbReceive.Text
                Else
                    Exit Do
                End If
            End If
            Catch ex As TimeoutException
                Call Beep2()
                MsgBox("No reply from Programmer after sending data. Check connections, baud rate, programmer Remote Mode.", CriticalOKOnly, "Data Save Error")
                Exit Do
            End Try
        Loop

        btnSave.Enabled = False

        bFirstEnabled = includefirst
        bNextEnabled = includenext
        bBackEnabled = includeback
        bLastEnabled = includelast
        bExitEnabled = includeexit
        bCopyHexEnabled = InculdeHex
        bCopyASCIIEnabled = includeASC
        SetButtonStates()

        If bBeep Then Call Beep2()

        ' After an XPRO1 save the block is read back so the table shows what the programmer holds.
        If InStr(strModel, "XPRO1") Then
            bFirstXPRO1dump = True
            GetDataBlock()  'reload into table view as updated file.
        End If

    End Sub

    ''' <summary>
    ''' Sends a block to an XPRO1 as an "X" address header followed by each byte as two hex digits,
    ''' ending with CR.
    ''' </summary>
    Private Sub SaveTo_XPRO1(ByVal returnvalue As Byte(), ByVal strStartAddr As String)
        Dim intAddr As Integer
        Dim i As Integer
        Dim intTil As Integer
        Dim intByteCnt As Integer
        Dim strByte As String
        Dim strA As String
        Dim strB As String

        intTil = returnvalue.Length
        'now convert the 16 row returnvalue to XPRO1 fmt
        i = 0
        intByteCnt = 0

        ' A space prompts the programmer. Bytes are then read until "*", and the loop only ends
        ' there or through a read exception.
        frmMainMenu.SerialPort1.Write(" ")
        Do Until Chr(frmMainMenu.SerialPort1.ReadByte) = "*"
        Loop

        intByteCnt = Convert.ToInt32(frmMainMenu.txtBlockSize.Text, 16)

        strA = "X" & strStartAddr
        frmMainMenu.SerialPort1.Write(strA)

        frmSerMon.rtbSend.Text = Format_for_TextDisplay(strA) & vbCrLf & frmSerMon.rtbSend.Text

        ' An 11-character address header needs a CR after the address.
        If intAddrHdr = 11 Then frmMainMenu.SerialPort1.Write(vbCr)
        frmMainMenu.wait(200)

        For i = 0 To intTil - 1
            strB = ""
            ' Any pending input is drained before each byte so it does not pile up in the receive
            ' buffer.
            Do Until frmMainMenu.SerialPort1.BytesToRead = 0 'bus busy F's need to be removed from buffer
                strB = strB & Chr(frmMainMenu.SerialPort1.ReadByte)
            Loop
            If i < 4 Then
                Debug.Print(i)
                Debug.Print(strB)
            End If
            intByteCnt = returnvalue(i)
            ' Each byte is sent as two uppercase hex digits, so 0x3C goes out as "3C".
            strByte = intByteCnt.ToString("X2")
            frmMainMenu.SerialPort1.Write(strByte)
            ' After every 16th byte (i = 15, 31, ...) there is a 20 pause before continuing.
            If (i <> 0) And (i + 1) Mod 16 = 0 Then frmMainMenu.wait(20)
            If i = intTil - 1 Then frmMainMenu.SerialPort1.Write(vbCr)
        Next

    End Sub


    ''' <summary>
    ''' Reverts the block to bytesOriginal and redraws it. Save is switched off during the redraw
    ''' and turned on afterward, so the restored data can be written back.
    ''' </summary>
    Private Sub btnRestore_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRestore.Click
        ' Array.Copy throws when bytes is shorter than bytesOriginal.
        System.Array.Copy(bytesOriginal, bytes, bytesOriginal.Length)
        btnRestore.Enabled = False
        btnSave.Enabled = False
        bRestore = True
        bFormLoaded = False
        Populate_Tables()
        btnSave.Enabled = True
        txtByteSel.Text = "0"
    End Sub

End Class
