Partial Public Class frmHexEdit
    Inherits System.Windows.Forms.Form

#Region "Dim's"

#End Region

    Private Sub GetDataBlock()
        Dim strSendCmd As String = ""

        Dim strWriteSingleByteCmd As String = "10A"     ' Single Byte Write command for most programmer, assume complete hex addr
        ' And binds tighter than Or, so this reads (Model 60 with LogicDevice False) Or 201 Or
        ' 280.
        If strModel = "Model 60" And LogicDevice = False Or strModel = "201" Or strModel = "280" Then
            strWriteSingleByteCmd = "87A"    ' Single Byte Write command for 16-bit Addr Models
        End If
        If strModel = "Digelec804-5" Then strWriteSingleByteCmd = "31A" ' Do NOT add trailing backslash char for DigElec
        If strModel = "Stag3000" Then strWriteSingleByteCmd = "S1 A" ' Single Byte Write command for the Stag3000/UNISITE, requires single space behind "S1" command
        If bUniFamily Then strWriteSingleByteCmd = "16A"   'Specific to new Unisite programmers
        If strModel = "Minato1866" Then strWriteSingleByteCmd = "S7"
        If strModel = "Minato1890A" Then strWriteSingleByteCmd = "SC"

        ' InStr returns a position; False converts to 0, so this branch runs only when "XPRO1" is
        ' not in the model name.
        If InStr(strModel, "XPRO1") = False Then
            strSendCmd = strWriteSingleByteCmd      ' Set Mode to Single byte write mode
            frmMainMenu.Send_CommPort(strSendCmd, "Short")
            If strCmdStatus = "Fail" Then
                frmHexEdit_Closing(Nothing, Nothing)    ' Write Error, close the form
                Exit Sub
            End If
        Else    ' Handle XPRO1a,b,c...
            Dim strResponse As String = ""
            ' Need to check Serial Port rx buffer before sending Set Byte Write command
            If frmMainMenu.SerialPort1.BytesToRead Then   ' Check of Serial rx buffer of data, in case of a Double cmd sent previously
                For iLoop As Integer = 1 To frmMainMenu.SerialPort1.BytesToRead ' if buff not empty, add incoming data to end of string
                    strResponse = strResponse & Chr(frmMainMenu.SerialPort1.ReadByte()) 'read one byte of serial buff at a time
                Next
            End If
        End If

        '*****************************************************
        ' Set up data paramaters for output response from prog.
        Dim intRcvResp As Integer
        intRcvResp = 0
        intBlockSize = Convert.ToInt32(strBlockSize, 16)
        ' intLastBlockSize wins whenever the two differ. For example, strBlockSize "800" gives
        ' 2048, but a last size of 256 replaces it.
        If intLastBlockSize <> intBlockSize Then intBlockSize = intLastBlockSize ' Always pass Blocksize as a byte number
        Dim intLoop As Integer, intAddr As Integer
        strStartAddr = intStartAddr.ToString("X6")
        ' Leading zeros are stripped but at least one character is kept: &H1A0 gives "0001A0" then
        ' "1A0", and 0 gives "0".
        Do While Mid(strStartAddr, 1, 1) = "0" And Len(strStartAddr) > 1 ' remove unneeded leading zeros characters
            strStartAddr = Mid(strStartAddr, 2, Len(strStartAddr) - 1)
        Loop

        '*****************************************************
        ' Do following for ALL models except Minato and XPRO1
        If strModel <> "Minato1866" And strModel <> "Minato1890A" And InStr(strModel, "XPRO1") = False Then
            strSendCmd = "0U"           ' 16-bit Response Readback Format, "0U" is used to ACK all data returns
            If strModel = "Stag3000" Then ' Special Case, the Stag3000 uses "H0" for Hex Resp Format
                strSendCmd = "H0"
            End If

            frmMainMenu.Send_CommPort(strSendCmd, "Short")
            If strCmdStatus = "Fail" Then
                Exit Sub
            End If
        End If

        If strModel <> "Minato1866" And strModel <> "Minato1890A" And InStr(strModel, "XPRO1") = False Then
            strSendCmd = strStartAddr & "<"     ' Start Address with " < cmd
            If strModel = "Stag3000" Then
                strSendCmd = "SR" & strStartAddr ' Special Case, the Stag3000 uses "SR" for starting addr
            End If

            frmMainMenu.Send_CommPort(strSendCmd, "Short")  ' Short = 0.1 seconds wait 
            If strCmdStatus = "Fail" Then
                Exit Sub
            End If
            ' only send end address if  startaddr + byte count doesn't cause Page Start Address increment
            If bFORD_Device And (intStartAddr + intBlockSize) >= &HFFFF Then
                strSendCmd = "0;"
            Else
                strSendCmd = strBlockSize & ";"     '  End Address BlockSize w/ ; suffix to Read Data
            End If
            If strModel = "Stag3000" Then
                ' The Stag end address is inclusive: start "100" with size "80" gives &H17F and
                ' sends "SE17F".
                intAddr = Val("&H" & strStartAddr) + Val("&H" & strBlockSize) - 1 ' Special Case, the Stag3000 uses "SE" for ending addr
                strSendCmd = "SE" & Hex(intAddr)
            End If
            frmMainMenu.Send_CommPort(strSendCmd, "Short")
            If strCmdStatus = "Fail" Then
                Exit Sub
            End If
        End If

        Dim buf() As Byte, intReadCount As Integer, intRcvMoreData As Integer                 ' Set up new serial port buffer string for receiving data
        ' The upper bound is eight times the block size, leaving room for a text reply that takes
        ' several characters per data byte.
        ReDim buf(intBlockSize * 8)
        intReadCount = 0 : intRcvMoreData = 0
        txtSmChk.Text = ""                                      ' clear previous checksum in GUI

        Dim strCmd As String = "O" & vbCr

        If strModel = "Minato1866" Or strModel = "Minato1890A" Then
            intAddr = Convert.ToInt32(strStartAddr, 16)
            ' Also inclusive: start "0" with size "800" sends "P0,7FF" and a CR.
            intAddr = intAddr + Convert.ToInt32(strBlockSize, 16) - 1
            strEndRAM = Hex(intAddr)
            strCmd = "P" & strStartAddr & "," & strEndRAM & vbCr
        End If

        ' In XPRO1 dump mode the first request is "D"; later requests send the 4-digit start
        ' address.
        If InStr(strModel, "XPRO1") <> 0 AndAlso frmMainMenu.rb2048.Checked = False Then
            If bFirstXPRO1dump = True Then
                strCmd = "D" & vbCr
            Else
                strStartAddr = intStartAddr.ToString("X4")
                strCmd = strStartAddr & vbCr
            End If
        End If
        If bLPTport = False Then
            Try
                If InStr(strModel, "XPRO1") <> 0 AndAlso frmMainMenu.rb2048.Checked = True Then        ' Change Character Output for Minato Format
                    Dim frmMainIOFmt As String = frmMainMenu.txtIOFormat.Text
                    frmMainMenu.txtIOFormat.Text = "16,"
                    frmMainMenu.bchkNoFile = True
                    frmMainMenu.bHexEditFullBlock = True
                    frmMainMenu.btnCreateFile_Click(Nothing, Nothing)   ' Force Create file equiv. of Output OHex command
                    ' The user's I/O format is put back after the "16," file output has been
                    ' forced.
                    frmMainMenu.txtIOFormat.Text = frmMainIOFmt                 'Restore original Hex format variable
                End If

                If Not frmMainMenu.SerialPort1.IsOpen = True Then
                    frmMainMenu.SerialPort1.Open()
                End If
                frmMainMenu.SerialPort1.Write(strCmd)      ' Send "O" command to get RAM data from 2260A
                ' The sent command is logged newest-first with CR shown as "cr".
                frmSerMon.rtbSend.Text = Replace(strCmd, vbCr, "cr") & vbCrLf & frmSerMon.rtbSend.Text

            Catch ex As Exception
                Beep2()
                frmMainMenu.bHexEditFullBlock = False
                MsgBox("Unable to send Output command to Programmer. Check connections, Baudrate, programmer Remote Mode.", CriticalOKOnly, "Port Error")
                ' An exception here does not end the read unless strCmdStatus is already "Fail".
                If strCmdStatus = "Fail" Then
                    Exit Sub
                End If
            End Try
        Else    'LPT Port operation
            Try
                frmMainMenu.LPTPortWrite(strCmd, 3)
                If strCmdStatus = "Fail" Then
                    Exit Sub
                End If
                buf = frmMainMenu.LPTPortReadOData()            ' Read data in LPT Input Buffer
            Catch ex As Exception
                Beep()
                MsgBox("Unable to send Output command to Programmer. Check connections, programmer Remote Mode." & vbCrLf & ex.Message, CriticalOKOnly, "View RAM")
                Exit Sub
            End Try
            ' LPT data has already been read into buf, so the serial read and the 3-byte check are
            ' skipped.
            GoTo Set_Paramaters
        End If
        System.Windows.Forms.Application.DoEvents()
        ' Code for all Non-LPT Port Connections

        frmMainMenu.bHexEditFullBlock = False


        ' ========================== For FILE Based serial reads ==========================
        If InStr(strModel, "XPRO1") <> 0 AndAlso frmMainMenu.rb2048.Checked = True Then             ' File must be read ALL at once, rather then continuously
            buf = Module2260.OutputData
            ' The last index is kept here, matching the serial path below.
            intRcvResp = buf.Length - 1                                 ' indexed starting at zero
        Else
            If frmMainMenu.SerialPort1.IsOpen Then
                frmMainMenu.SerialPort1.ReadTimeout = CInt(strSerPortTimeout) ' Sets serial port timeout to user-defined value
                If frmSerMon.IsHandleCreated = True And frmSerMon.mtxtSerReadTimeout.Text <> "" Then
                    ' The SerMon field is in seconds; ReadTimeout is in milliseconds.
                    frmMainMenu.SerialPort1.ReadTimeout = 1000 * CInt(frmSerMon.mtxtSerReadTimeout.Text) ' Sets serial port timeout if entered into SerMon
                End If
                frmMainMenu.wait(100)                                       ' waits 1/10 of second total

                If strModel = "LogicPak" Then frmMainMenu.wait(500)         ' Logicpak needs a startup delay

                ' The extra second is only spent when nothing has arrived after the first waits.
                If frmMainMenu.SerialPort1.BytesToRead = 0 Then
                    frmMainMenu.wait(1000)                                  ' This delay is needed initially or data cuts-off
                End If

                Try
                    Do While frmMainMenu.SerialPort1.BytesToRead > 0       ' Only read entries if Port has data waiting
                        ' Reading no more than BytesToRead keeps Read from going past the data
                        ' actually waiting.
                        intRcvResp = frmMainMenu.SerialPort1.BytesToRead    ' Must put in variable in order to keep Read from reading past buffer contents and throwing exception
                        intRcvMoreData = frmMainMenu.SerialPort1.Read(buf, intReadCount, intRcvResp)
                        intReadCount = intReadCount + intRcvMoreData
                        ' The loop ends only when a full 500 ms wait brings no new bytes.
                        frmMainMenu.wait(500)                               ' 500 msec delay needed or data gets scrogged near end
                    Loop
                Catch ex As Exception
                    Beep2()
                    MsgBox("Unable to read data from Serial Port. Check Connection.", CriticalOKOnly, "Port Error")
                    frmMainMenu.WaitMsg("Off")
                    strCmdStatus = "Fail"
                    Exit Sub
                End Try
            End If
            ' intRcvResp becomes the last index, not a count. An empty read gives -1 and ReDim
            ' leaves an empty array.
            intRcvResp = intReadCount - 1         ' set length of Read bytes for proper array
            ReDim Preserve buf(intRcvResp)        ' Will use intRcvResp as the end index for "buf" array of bytes
        End If
        ' Since intRcvResp is an index, 2 or less means at most 3 bytes arrived.
        If intRcvResp <= 2 Then
            MsgBox("Only 3 bytes received. Likely Error occurred. Can Check with 'Get/Clear Errors'.", CriticalOKOnly, "Error Getting Data")
            strCmdStatus = "Fail"
            frmMainMenu.WaitMsg("Off")
            Exit Sub
        End If

Set_Paramaters:

        ' Same precedence as the write-mode test: LogicDevice only qualifies Model 60.
        If strModel = "Model 60" And LogicDevice = False Or strModel = "201" Or strModel = "280" Or strModel = "Digelec804-5" Then
            bytes = ModConvFmts.Remove_LeadingEndingChars(buf)         ' Convert out 'O' endingterm char, ";"'s, ">"'s, etc.
            bytes = ModConvFmts.Convert82_TO_16(bytes)        ' Convert out trailing space after every 2 bytes for 16-bit format
        ElseIf strModel = "Stag3000" Then
            Dim intStagCharCnt As Integer = 0
            intStagCharCnt = buf.Length
            If strModel = "Stag3000" Then
                intStagCharCnt = intStagCharCnt - 8     ' drop 8 characters from string length for proper byte conversion
                strEndingTerm = "{crlf}00{crlf}>"     ' Remove extra trailing charcters
                ReDim Preserve buf(intStagCharCnt)
                bytes = ModConvFmts.ConvertA_To_16(buf)           ' Change ambigous letter "S " to true hex number
                ReDim Preserve buf(intStagCharCnt)
            End If

        ElseIf InStr(strModel, "XPRO1") <> False Then

            If frmMainMenu.rb2048.Checked = False Then
                Dim strPut1stPortions As String = ""                          ' Returns 4096 characters for a 2048 blocksize, so string must be shrunk down

                Dim strPutPortions As String = ""                             ' String containing the cleaned dump text
                Dim strRemoveChars As String = ""                             ' Leading text before 1st Hexcode char on addr line
                Dim intRmvCharCnt As Integer = 0                              ' Count chars before 1st hexcode on addr line

                For intLoop = 0 To buf.Length - 1
                    strPut1stPortions = strPut1stPortions & Chr(buf(intLoop)) ' take a dump string, put bytes back into ASCII form
                Next
                ' Data starts with Disp Page text, remove that from buffer string
                If bFirstXPRO1dump = True Then                      ' Assume a disp page will only be in the first dump, never afterwards 
                    ' A display-page "*" is only stripped when it appears within the first 30
                    ' characters; text from one character before it is kept.
                    If InStr(strPut1stPortions, "*") <> 0 And InStr(strPut1stPortions, "*") < 30 Then
                        Dim intDP2asc As Integer = InStr(strPut1stPortions, "*")
                        strPut1stPortions = Mid(strPut1stPortions, intDP2asc - 1, Len(strPut1stPortions) - intDP2asc)
                    End If

                    ' Long model has "(", Short has ")" after 8 addr spaces instead of 7
                    If InStr(strPut1stPortions, "(") <> 0 Then
                        intRmvCharCnt = InStr(strPut1stPortions, "(")
                        strPut1stPortions = Mid(strPut1stPortions, intRmvCharCnt, Len(strPut1stPortions) - intRmvCharCnt)

                    End If
                    bFirstXPRO1dump = False
                Else
                    ' Later dumps begin with 4 characters that are not data, so these are dropped.
                    strPut1stPortions = Mid(strPut1stPortions, 5, Len(strPut1stPortions) - 5) ' if this is NOT the first receive, drop leading <cr><lf>
                End If

                ' Removing CR and LF leaves fixed-width lines, which the fixed-step slicing below
                ' depends on.
                strPut1stPortions = Replace(strPut1stPortions, Chr(10), "")
                strPut1stPortions = Replace(strPut1stPortions, Chr(13), "")
                strPutPortions = strPut1stPortions

                strPut1stPortions = ""
                ' Check if this is Short B0*** or long format to know where to begin trimming out unwanted text & spaces
                If InStr(strPutPortions, ")") = 8 Then lbl4BitWarning.Visible = False : intAddrHdr = 11 ' Remove export bytes warning, B0*** format works at all levels
                For intLoop = intAddrHdr To Len(strPutPortions)
                    ' 47 characters are 16 two-digit hex values plus the 15 spaces between them,
                    ' i.e. one full data line.
                    strPut1stPortions = strPut1stPortions & Mid(strPutPortions, intLoop, 47)
                    ' Each address line advances by 32+15+16+intAddrHdr plus the loop's own step,
                    ' so with a header of 11 the next slice starts 75 characters later. With a
                    ' header of 9 the extra minus one makes the step 72.
                    intLoop = intLoop + 32 + 15 + 16 + intAddrHdr   ' Skip to the next address line
                    If intAddrHdr = 9 Then intLoop = intLoop - 1
                Next

                strPut1stPortions = Replace(strPut1stPortions, " ", "")
                ' buf is reused and sized to half the hex digit count, one byte per pair.
                ReDim buf(Len(strPut1stPortions) \ 2 - 1) 'reuse Buf as new Byte array
                ' This converts every complete pair of hex digits in the cleaned text, one byte
                ' per pair.
                For intLoop = 1 To Len(strPut1stPortions) - 1 Step 2
                    buf(((intLoop - 1) \ 2)) = Convert.ToInt32(Mid(strPut1stPortions, intLoop, 2), 16)
                Next

                bytes = buf
                ' Print simple dump into SerMon
                frmSerMon.rtbReceive.Text = "-" & vbCrLf & frmSerMon.rtbReceive.Text ' Signifies Start of Dump in SerMon
            Else
                bytes = buf
            End If

        ElseIf strModel = "Minato1866" Or strModel = "Minato1890A" Then         ' read in Minato data 
            Dim intMinato As Integer = 0                                        ' Need variable to hold the original, full Receive buffer length
            intMinato = buf.Length
            Dim intWaitRx As Integer                                ' Ending char to look for at start of data stream
            Dim strMinato1stLine As String = "", intRxMsngCnt As Integer  ' Accumulator string for incoming chars on Rx buffer
            intWaitRx = 18
            If strModel = "Minato1890A" Then intWaitRx = 10
            If b1890A_EchoOn = True Or strModel = "Minato1866" Then   'Clean out serial input buffer
                ' Only the first 101 bytes are searched. If the end byte is absent, the loop
                ' leaves intRxMsngCnt at 101, and that many bytes are still dropped.
                For intRxMsngCnt = 0 To 100
                    strMinato1stLine = strMinato1stLine & Chr(buf(intRxMsngCnt))
                    If buf(intRxMsngCnt) = intWaitRx Then
                        ' Step past the end byte itself so the shift below removes it with the
                        ' leading line.
                        intRxMsngCnt = intRxMsngCnt + 1 '  read past ending char
                        Exit For
                    End If
                Next

                For i As Integer = 0 To intMinato - intRxMsngCnt - 1
                    buf(i) = buf(i + intRxMsngCnt)
                Next

                strMinato1stLine = ModConvFmts.Format_for_TextDisplay(strMinato1stLine)

            End If

            ' When no leading line was scanned, intRxMsngCnt is 0 and the buffer keeps its full
            ' length.
            ReDim Preserve buf(intMinato - intRxMsngCnt)              ' Shortens buffer to data block

            If strModel = "Minato1866" Then
                bytes = ModConvFmts.Remove_LeadingEndingChars(buf)    '     Convert out 'O' endingterm char, configs
                bytes = ModConvFmts.Convert10_To_16(bytes)            ' Convert the Base10 input into a Base16 number
                intMinato = bytes.Length
            ElseIf strModel = "Minato1890A" Then
                bytes = buf
                intMinato = bytes.Length
            End If

            ' Print first line into SerMon
            frmSerMon.rtbReceive.Text = strMinato1stLine & vbCrLf & frmSerMon.rtbReceive.Text
        ElseIf bUniFamily Then
            bytes = buf      'Other models read in a chars, good Hex Dump!
        Else                         ' Do following for all other models
            bytes = ModConvFmts.Convert10_To_16(buf)          ' Convert the Base10 input into a Hex Byte number
        End If

        ' ReDim Preserve truncates a long reply and pads a short one with zero bytes, so bytes
        ' always equals the block size.
        ReDim Preserve bytes(intBlockSize - 1) ' Lock bytes array to the block size

        ReDim bytesOriginal(bytes.Length - 1)
        ' This separate copy lets edited bytes be compared with, and restored to, what was read.
        Array.Copy(bytes, bytesOriginal, bytes.Length)   ' Set a byte array to compare original with to check for edits

        ' Save and Restore stay disabled until something is edited.
        btnRestore.Enabled = False : btnSave.Enabled = False
    End Sub

#Region "TextBox Accessbility"
    Private Sub txtHex2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtHex2.TextChanged
        ' Checks for & blocks any non-Hex entries to RAM offset after initial location selection
        Dim strHex As String = "0123456789abcdefABCDEF", strTestChar As String
        If Len(txtHex2.Text) > 0 Then
            For intLoop2 As Integer = 1 To Len(txtHex2.Text)
                strTestChar = Mid(txtHex2.Text, intLoop2, 1)
                If InStr(strHex, strTestChar) = 0 Then
                    Beep2()
                    MsgBox("Improper Hex Entry!")
                    Exit Sub
                End If
            Next
            ' This runs only after every character has passed the hex check above.
            txtASCII2.Text = Chr(Convert.ToInt32(txtHex2.Text, 16))
        End If
    End Sub
    Private Sub txtASC_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtASC.TextChanged
        ' Checks for & changes any ASCII entries to Byte in Hex Format
        If Len(txtASC.Text) > 0 Then
            ' A second typed character leaves two; only the first is kept. Setting Text fires this
            ' handler again with length 1.
            If Len(txtASC.Text) = 2 Then txtASC.Text = Mid(txtASC.Text, 1, 1)
            ' Example: "A" gives Asc 65 and "41".
            txtHex.Text = Hex(Asc(txtASC.Text))
            txtASC.SelectionStart = 0
        End If
    End Sub
#End Region
    Private Sub CopyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyToolStripMenuItem.Click
        If rtbHexTbl.Focused = False Then Exit Sub
        If rtbHexTbl.SelectedText = Nothing Then
            Beep2()
            MsgBox("Please select Hex values to Copy", CriticalOKOnly, "No Selection Made")
            Exit Sub
        End If
        ' Dropping a leading space makes the copied text start on a hex digit.
        If Mid(rtbHexTbl.SelectedText, 1, 1) = " " Then  'remove any leading space char
            rtbHexTbl.SelectionStart = rtbHexTbl.SelectionStart + 1
            rtbHexTbl.SelectionLength = Len(rtbHexTbl.SelectedText) - 1
        End If
        Dim strTemp As String = Clipboard.GetText
        rtbHexTbl.Copy()
        ' The length is taken after any leading-space adjustment.
        intCopySelLen = Len(rtbHexTbl.SelectedText)
    End Sub
End Class
