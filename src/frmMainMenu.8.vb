' Reads data from a device programmer over a serial port and saves it to a file or shows it as a
' fuse map. SaveFile reads a sumcheck from the programmer, builds a proposed file name from it and
' asks for a save path, leaving strFileName, strPath, strNameOnly and strExtension set.
' SaveFuseMap calls SaveFile first, then sends the read command, collects the raw reply and either
' writes it to strFileName or shows it in frmfuseMap. Both methods share form-level state
' (strModel, strCmd, strRead, strCmdStatus, strFileStatus). After most Send_CommPort exchanges,
' the caller checks strCmdStatus for "Fail" and stops there.
Imports System.IO.Ports
Imports Microsoft.VisualBasic
Imports System
Imports System.IO
Imports System.Diagnostics
Imports System.Security.Cryptography
Imports System.Text
Imports Microsoft.Win32


Partial Public Class frmMainMenu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' When chkDirectFileDialog is unchecked, the proposed name is designation, part number,
    ''' sumcheck, then IO code, for example "U23_" &amp; "27C256_" &amp; "1A2B_" &amp; "D16" with IO
    ''' format "16..." on a model with no specific rule; when checked, only the dialog is shown.
    ''' </summary>
    Private Sub SaveFile(ByVal index As Double)

        Dim intIOFormat As Integer
        Dim i As Integer
        Dim j As String
        j = ""
        Dim strFileChksum As String
        Dim strIOCode As String
        Dim strPartNo As String
        ' Default name parts, kept when the text boxes supply nothing; strFileChksum is replaced
        ' by the sumcheck read below.
        strPartNo = "Part#_"
        strIOCode = "IO_"
        strFileChksum = "Cksm"
        Dim strCkSum As String

        If chkDirectFileDialog.Checked = False Then
            ' The generic code is "D" plus the first two format characters, and only when the
            ' format text is longer than two characters; the model checks below replace it.
            If Len(txtIOFormat.Text) > 2 Then
                strIOCode = "D" & Mid(txtIOFormat.Text, 1, 2)
            End If
            ' Stag3000 uses only the first format character, and format "X" maps to "7_".
            If strModel = "Stag3000" Then
                strIOCode = Mid(txtIOFormat.Text, 1, 1)
                If Mid(txtIOFormat.Text, 1, 1) = "X" Then
                    strIOCode = "7_"
                End If
            End If
            If strModel = "Minato1866" Or strModel = "Minato1890A" Then
                strIOCode = "M" & Mid(txtIOFormat.Text, 1, 2)
            End If
            If strModel = "Digelec804-5" Then
                strIOCode = "DG" & Mid(txtIOFormat.Text, 1, 2)
            End If
            If Len(txtPartNumber.Text) > 0 Then
                strPartNo = txtPartNumber.Text & "_"
                ' Slashes in the part number become hyphens so they cannot act as folder
                ' separators in the proposed file name.
                For iii = 1 To Len(strPartNo)
                    If Mid(strPartNo, iii, 1) = "/" Then
                        Mid(strPartNo, iii, 1) = "-"
                    End If
                Next
            End If
            ' For a FORD device, the block size and then the RAM start are sent before the
            ' sumcheck is read; either failure ends the save.
            If strModel = "Series 22A+FORD" AndAlso bFORD_Device = True Then
                strCmd = strFordBlkSize & ";"
                Send_CommPort(strCmd, "Long")
                If strCmdStatus = "Fail" Then
                    WaitMsg("Off")
                    Exit Sub
                End If
                strCmd = strFordRAMStart & "<"
                Send_CommPort(strCmd, "Long")
                If strCmdStatus = "Fail" Then
                    WaitMsg("Off")
                    Exit Sub
                End If
            End If
            strCmd = "S"
            If strModel = "Stag3000" Then strCmd = "R7"
            If strModel = "Minato1866" Then strCmd = "B0"
            If strModel = "Minato1890A" Then strCmd = "BO"
            If InStr(strModel, "XPRO1") <> 0 Then
                strCmd = "C"
            End If
            Dim intBlockSize As Integer
            ' The block size text is parsed as hexadecimal, so non-hex text throws here.
            intBlockSize = Convert.ToInt32(txtBlockSize.Text, 16)
            Dim strChk_Format As String
            strChk_Format = Mid(txtIOFormat.Text, 1, 2)
            ' Example: block size 20000 hex is 131072, giving two chunks read from start addresses
            ' 0 and 10000 hex, and their sumchecks are added together.
            If InStr(strModel, "UniPak2") <> 0 AndAlso intBlockSize > 65536 AndAlso strChk_Format = "16" Then  'Determine number of 64k chunks, do manual sumcheck on each reading each segment from RAM.
                Dim intBlockSizeActual As Integer
                Dim intBlckCount As Integer
                intBlockSizeActual = Convert.ToInt32(txtBlockSize.Text, 16)
                If Not intBlockSizeActual Mod 65536 = 0 Then
                    MsgBox("Block Size must be integer factor of 65536!", CriticalOKOnly, "Block Size Error")
                    strCmdStatus = "Fail"
                    WaitMsg("Off")
                    Exit Sub
                End If
                intBlckCount = intBlockSizeActual \ 65536
                Dim z As Integer
                Dim lngChkSum As Integer 'long... DWord
                lngChkSum = 0
                strCmd = "10000;" ' Program Unit ID
                Send_CommPort(strCmd, "Short")
                For z = 0 To intBlckCount - 1
                    strCmd = Hex(z * 65536)
                    strCmd = strCmd & "<"
                    Send_CommPort(strCmd, "Short")
                    If strCmdStatus <> "Fail" Then Send_CommPort("S", "Long")
                    If strCmdStatus = "Fail" Then
                        WaitMsg("Off")
                        Exit Sub
                    End If
                    ' The last two characters of each reply are dropped before the rest is parsed
                    ' as hex.
                    strRead = Mid(strRead, 1, Len(strRead) - 2)
                    lngChkSum = lngChkSum + Convert.ToInt32(strRead, 16)
                Next
                strRead = Hex(lngChkSum)
                ' Two characters are appended so the generic extraction below, which strips the
                ' last two, gets back the hex total.
                strRead = strRead + " >"
            Else
                ' Buttons stay disabled for the duration of the long sumcheck exchange.
                EnableDisableButtons("False")
                strWaitMsg = "Checking/confirming Sumcheck..." + vbCrLf
                Send_CommPort(strCmd, "Long")
                EnableDisableButtons("True")
                If strCmdStatus = "Fail" Then
                    WaitMsg("Off")
                    Exit Sub
                End If
            End If
            strWaitMsg = ""
            ' The sumcheck sits in a different place in each model's reply: Minato takes four
            ' characters starting ten from the end (reply length 20 gives characters 11 to 14),
            ' XPRO1 takes the four before the first "h" ("1A2Bh" gives "1A2B"), others drop the
            ' last two.
            If strModel = "Stag3000" Then
                strFileChksum = strRead
            ElseIf strModel = "Minato1866" Or strModel = "Minato1890A" Then
                strFileChksum = Mid(strRead, Len(strRead) - 9, 4)
            ElseIf InStr(strModel, "XPRO1") <> 0 Then
                Dim iZZ As Integer
                iZZ = InStr(strRead, "h")
                strFileChksum = Mid(strRead, iZZ - 4, 4)
            Else
                strFileChksum = Mid(strRead, 1 + 0, Len(strRead) - 2)
            End If
            ' Longer values keep only their last four characters; shorter values are left as they
            ' are.
            If Len(strFileChksum) >= 4 Then strFileChksum = Microsoft.VisualBasic.Right(strFileChksum, 4)

            strCkSum = ""
            ' Minato models compare against the leftmost four characters of the displayed RAM
            ' sumcheck; other models compare against the rightmost four.
            If strModel <> "Minato1866" And strModel <> "Minato1890A" Then
                strCkSum = CStr(Microsoft.VisualBasic.Right(txtRAMCS.Text, 4))
            Else
                strCkSum = CStr(Microsoft.VisualBasic.Left(txtRAMCS.Text, 4))
            End If
            frmWait.Close()
            ' If the box holds the literal "SumChk", the value just read is shown. A mismatch with
            ' a non-empty box only warns, and the file name still uses the value read.
            If txtRAMCS.Text = "SumChk" Then
                txtRAMCS.Text = strFileChksum
            ElseIf strFileChksum <> strCkSum And txtRAMCS.Text <> "" Then
                MsgBox("File Sumcheck will differ from RAM Sumcheck displayed on this page." & vbCrLf & "This may be due to a manual change of the Block Size." & vbCrLf & vbCrLf & "File Checksum will be : " & strFileChksum, InfoOKOnly, "Sumcheck Discrepancy")
            End If

            If strModel = "Series 22A+FORD" AndAlso bFORD_Device = True Then
                strCmd = "0;"
                Send_CommPort(strCmd, "Long")
                If strCmdStatus = "Fail" Then
                    WaitMsg("Off")
                    Exit Sub
                End If
            End If

            strFileChksum = strFileChksum + "_"
            ' For part 8763-0 on this model, "0<" and then the total memory block size are sent
            ' after the sumcheck.
            If strModel = "Series 22A+FORD" AndAlso txtPartNumber.Text = "8763-0" Then
                strCmd = "0<"
                Send_CommPort(strCmd, "Long")
                If strCmdStatus = "Fail" Then
                    WaitMsg("Off")
                    Exit Sub
                End If
                strCmd = strFordTotalMemBlkSize & ";"
                Send_CommPort(strCmd, "Long")
                If strCmdStatus = "Fail" Then
                    WaitMsg("Off")
                    Exit Sub
                End If
            End If


            UserResponse = InputBox("Enter an IC Designation (Ex: U23)?" & vbCrLf & vbCrLf & "As a default, IC P/N, IO Format, and Checksum will be appended to the proposed filename." & vbCrLf & vbCrLf & "User may change filename as desired in next sceeen.", "IC Designation for Filename")
            ' The underscore joins the designation to the rest of the proposed name; an empty
            ' answer adds nothing.
            If UserResponse <> "" Then j = UserResponse + "_"
            If UserResponse = "" Then j = ""
        End If

        ' A path with no separator is reset to "C:\" so a start folder can always be taken from
        ' it.
        If InStr(txtDataFile.Text, IO.Path.DirectorySeparatorChar) = 0 Then txtDataFile.Text = "C:\"
        ' Everything up to and including the last separator becomes the start folder. For example,
        ' "C:\roms\a.hex" gives "C:\roms\".
        i = InStrRev(txtDataFile.Text, IO.Path.DirectorySeparatorChar)
        Using fsd1 As New SaveFileDialog  'Dialog box to get .hex file name

            If i <> 0 Then
                strPath = Microsoft.VisualBasic.Left(txtDataFile.Text, i)
                fsd1.InitialDirectory() = strPath
            End If

            If chkDirectFileDialog.Checked = False Then
                fsd1.FileName = j & strPartNo & strFileChksum & strIOCode
            Else
                ' Direct mode proposes a blank name.
                fsd1.FileName = " "
            End If

            fsd1.Title = "Save File As..."
            ' Fuse maps are saved as text; other data uses the filter for the IO format.
            If bFuseMap = True Then
                fsd1.Filter = "Text (*.txt)|*.txt|All files (*.*)|*.*"
            Else
                fsd1.Filter = FileFilter(intIOFormat)
            End If

            intIOFormat = CInt(Val(Microsoft.VisualBasic.Left(txtIOFormat.Text, 2)))
            fsd1.RestoreDirectory = True
            strFileStatus = ""

            If fsd1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                strFileName = fsd1.FileName
                strPath = Path.GetDirectoryName(fsd1.FileName)
                ' The trailing backslash lets strPath and strNameOnly be joined directly in the
                ' message shown after saving.
                If Microsoft.VisualBasic.Right(strPath, 1) <> "\" Then strPath = strPath & "\"
                strExtension = Path.GetExtension(fsd1.FileName)
                strNameOnly = Path.GetFileNameWithoutExtension(fsd1.FileName)
                txtDataFile.Text = strFileName
            Else
                ' "Cancel" tells SaveFuseMap to stop without reading.
                strFileStatus = "Cancel"
                Exit Sub
            End If
        End Using

    End Sub

    ''' <summary>
    ''' The reply to the read command is taken straight from SerialPort1 instead of through
    ''' Send_CommPort, because its raw bytes are what gets saved. strType is sent only in the setup
    ''' command for models other than LogicPak, the Uni family, 212 and Stag3000.
    ''' </summary>
    Public Sub SaveFuseMap(ByVal strType As String)
        ' When btn is Nothing or is btnViewRAM, no dialog is shown; with btn Nothing the bytes go
        ' to the strFileName already set.
        If Not (btn Is Nothing OrElse btn.Name = "btnViewRAM") Then
            SaveFile(1)
            If strFileStatus = "Cancel" Then Exit Sub
        End If

        start_time = Now()
        If strModel <> "LogicPak" And bUniFamily = False And strModel <> "212" Then
            strCmd = "C4" + "]" & vbCr & strType
            If strModel = "Stag3000" Then strCmd = "S1 3"
            Send_CommPort(strCmd, "Short")
            If strCmdStatus = "Fail" Then
                Exit Sub
            End If
            ' Each command is put in front of the serial monitor's send log, so the newest is on
            ' top.
            frmSerMon.rtbSend.Text = strCmd & vbLf & frmSerMon.rtbSend.Text
        End If
        If bUniFamily = True Or strModel = "Stag3000" Or strModel = "212" Then
            strCmd = "O" & vbCr   '{ O 0D }
        Else
            strCmd = "EA" & "]" & vbCr
        End If
        frmSerMon.rtbSend.Text = strCmd & vbLf & frmSerMon.rtbSend.Text


        ' The inner Try reports a port that cannot be opened and clears comport; the outer one
        ' reports a failed write.
        Try
            Try
                If SerialPort1.IsOpen() = False Then SerialPort1.Open()
            Catch ex As Exception
                Beep2()
                MsgBox("Unable to open Serial Port: " & SerialPort1.PortName & vbCrLf & "Perhaps already in use by another application?", CriticalOKOnly, "Open Serial Port Error")
                strCmdStatus = "Fail"
                comport = ""
                Exit Sub
            End Try

            SerialPort1.Write(strCmd)
        Catch ex As Exception
            Beep2()
            MsgBox("Unable to send command to Programmer!" & vbCrLf & "Check connections, baud rate, Programmer in Remote mode." & vbCrLf & ex.Message, CriticalOKOnly, "Serial Port Error")
            strCmdStatus = "Fail"
            Exit Sub
        End Try

        Dim intRecLen As Integer
        Dim i11 As Integer
        Dim intBytesRead As Integer
        Dim intBufferSize As Integer
        Dim strTestChars As String

        i11 = 0
        intBytesRead = 0
        ' The buffer is 20 times the hex block size, for example 800 hex (2048) gives 40960, and
        ' is fixed at 20000 for Stag3000; VB sizes the array by upper bound, so it holds one more
        ' byte.
        intBufferSize = 20 * Convert.ToInt32(txtBlockSize.Text, 16)
        If strModel = "Stag3000" Then intBufferSize = 20000
        txtBytesFromRam.Text = ""

        Dim myData(intBufferSize) As Byte 'prev:Size is 1 million bytes, base 0 ... no way! Had to handle more than the HxD buffer limit variables

        ' The timeout comes from strSerPortTimeout, replaced by the seconds entered in the serial
        ' monitor (converted to milliseconds) when that form exists and the box is filled.
        SerialPort1.ReadTimeout = CInt(strSerPortTimeout)
        If frmSerMon.IsHandleCreated = True And frmSerMon.mtxtSerReadTimeout.Text <> "" Then
            SerialPort1.ReadTimeout = 1000 * CInt(frmSerMon.mtxtSerReadTimeout.Text)
        End If
        WaitMsg("ON")
        ' The first wait gives the reply time to start. Because each pass waits 500 ms, reading
        ' ends once a pause that long brings no new bytes.
        wait(300)
        Try
            While SerialPort1.BytesToRead > 0
                intRecLen = SerialPort1.BytesToRead
                i11 = SerialPort1.Read(myData, intBytesRead, intRecLen)
                wait(500)
                intBytesRead = intBytesRead + intRecLen
                txtBytesFromRam.Text = String.Format(CStr(intBytesRead + 1), "#,0.")
                ' DoEvents lets the byte counter repaint and keeps the form responsive during the
                ' transfer.
                System.Windows.Forms.Application.DoEvents()
                If chkShowInfo.Checked = True Then Beep2()
            End While
        Catch ex As Exception
            Beep2()
            WaitMsg("OFF")
            MsgBox("Unable to read data from Programmer. Will abort!" & vbCrLf & ex.Message, CriticalOKOnly, "Get Fuse Map")
            Exit Sub
        End Try

        ' A trailing ">" CR LF prompt is logged to the receive monitor and left out of the data;
        ' for example, 1003 bytes ending in the prompt leave 1000 data bytes.
        If intBytesRead >= 3 Then
            strTestChars = Chr(myData(intBytesRead - 3)) & Chr(myData(intBytesRead - 2)) & Chr(myData(intBytesRead - 1))
            Debug.Print(strTestChars)
            Debug.Print(CStr(myData(intBytesRead - 3)))
            If strTestChars = ">" & vbCrLf Then
                frmSerMon.rtbReceive.Text = ">" & Cr & Lf & vbCrLf & frmSerMon.rtbReceive.Text
                intBytesRead = intBytesRead - 3
            End If
        End If

        i11 = intBytesRead - 1
        ' The array is trimmed to the bytes kept, so no unused buffer is written or shown; with
        ' nothing read, the bound is -1 and the array is empty.
        ReDim Preserve myData(intBytesRead - 1)
        If btn IsNot Nothing AndAlso btn.Name = "btnViewRAM" Then
            ' The bytes are decoded with the system default encoding, and null characters are
            ' removed; Stag3000 also loses characters 1 to 3.
            strTestChars = System.Text.Encoding.Default.GetString(myData)
            strTestChars = Replace(strTestChars, Chr(0), "") 'remove all null chars
            If strModel = "Stag3000" Then
                strTestChars = Replace(strTestChars, Chr(1), "")
                strTestChars = Replace(strTestChars, Chr(2), "")
                strTestChars = Replace(strTestChars, Chr(3), "")
            End If
            ' A legend line is placed above the fuse data.
            frmfuseMap.txtFusemap.Text = "0 or X = Intact;  1 or - = Open"
            frmfuseMap.txtFusemap.Text = frmfuseMap.txtFusemap.Text + vbCrLf + strTestChars
            frmfuseMap.txtMfg.Text = txtCompany.Text
            frmfuseMap.txtPN.Text = txtPartNumber.Text
            frmfuseMap.chkDummy.Select() 'focus the dummy control on frmfusemap
            frmfuseMap.Show()
            System.Windows.Forms.Application.DoEvents()
            ' Viewing ends here, so no file is written and no timing is reported.
            Exit Sub

        Else
            ' Any existing file is overwritten, not appended to.
            My.Computer.FileSystem.WriteAllBytes(strFileName, myData, False)
        End If

        stop_time = Now()
        elapsed_time = stop_time.Subtract(start_time)

        ' The extension is added back only for the message.
        strNameOnly = strNameOnly + strExtension
        WaitMsg("OFF")
        Beep2()
        If chkShowInfo.Checked = True Then
            Beep2()
            MsgBox("Saved..." & vbCrLf & strPath & vbCrLf & vbTab & strNameOnly & vbCrLf & CStr(i11) & " Bytes in " & elapsed_time.TotalSeconds.ToString("0.0") & " seconds!", InfoOKOnly, "Create File from RAM")
        End If
        ' Notepad takes precedence when both open options are checked.
        If chkOpnNP.Checked = True Then
            OpenWithNotepad(strFileName)
        ElseIf chkOpnHxD.Checked = True Then
            OpenWithHxd()
        End If

    End Sub

End Class
