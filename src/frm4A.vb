''' <summary>
''' Drives a device called the 4A over the main menu's shared serial port, turning each button into
''' a short ASCII command that is sent with a trailing carriage return. Most handlers set the shared
''' Cmd field and call Send, which opens the port if needed, writes the command, waits for a reply,
''' logs both sides newest first and closes the port once the reply stops. BlockSize maps the
''' checked block radio button to the Block, BlockStart and BlockEnd fields that the load, verify
''' and move handlers read, so it runs before those fields are used. The checksum handlers read the
''' first four reply characters as hex and add them to a running total kept in txtCksums. BtnDump
''' sends setup commands through Send, then GetData streams the bulk reply into a buffer and writes
''' it to a file chosen through SaveFile.
''' </summary>
Public Class frm4A

    ''' <summary>
    ''' Command text without its terminating CR. Every handler sets it before calling Send or
    ''' GetData, which read it from here.
    ''' </summary>
    Dim Cmd As String
    Dim ByteResponse As Byte
    ''' <summary>
    ''' Reply to the last Send, with CR and LF shown as "cr" and "lf" and bytes below 0x0A dropped.
    ''' The checksum handlers treat an empty value as a timeout.
    ''' </summary>
    Dim StrResponse As String
    Dim Block As String
    Dim BlockStart As String
    Dim BlockEnd As String
    Dim strFileName As String

    Private Sub frm4A_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The port name comes from the main menu's selected list item. The port is only configured
        ' here; Send or GetData opens it later.
        comport = frmMainMenu.lbxCOMMPort.SelectedItem

        'Set device parms for 4A
        If frmMainMenu.SerialPort1.IsOpen = True Then frmMainMenu.SerialPort1.Close()
        ' The port is closed just above because PortName cannot be changed on an open port. The 4A
        ' link runs at 1200 baud with 7 data bits, no parity and two stop bits.
        With frmMainMenu.SerialPort1
            .PortName = comport        'Use selected COM port
            .BaudRate = 1200
            .Parity = IO.Ports.Parity.None
            .DataBits = 7
            .StopBits = IO.Ports.StopBits.Two
            .ReadTimeout = 2500
            .WriteTimeout = 2500
            .Handshake = IO.Ports.Handshake.None
        End With
    End Sub

    ''' <summary>
    ''' Sends Cmd and collects the reply into StrResponse and txtResponse. Every reply-driven
    ''' handler goes through here, so its timeout and its end-of-reply rule apply to all of them.
    ''' </summary>
    Private Sub Send()
        Dim sectot As Integer = 0

        If frmMainMenu.SerialPort1.IsOpen = False Then frmMainMenu.SerialPort1.Open()
        frmMainMenu.SerialPort1.Write(Cmd & vbCr)
        ' The sent log is prepended, so the newest command stays on top. The "cr" marks the
        ' carriage return that went out with it.
        txtSent.Text = Cmd & "cr" & vbCrLf & txtSent.Text
        Application.DoEvents()

        ' The device does not answer C7, so Send returns before waiting. StrResponse keeps its
        ' earlier value and the port stays open.
        If Cmd = "C7" Then
            MsgBox("4A placed into Local Mode")
            Exit Sub
        End If

        ' Gives the 4A time to start answering before polling begins.
        frmMainMenu.wait(200)

        ' Polls every 200 ms. After 40 polls, 8 seconds in all, it gives up and leaves StrResponse
        ' empty.
        While frmMainMenu.SerialPort1.BytesToRead = 0
            frmMainMenu.wait(200)
            sectot = sectot + 1
            If sectot = 40 Then             'max of 8 seconds waiting for response
                MsgBox("No response from 4A for 8 seconds!")
                StrResponse = ""
                Exit Sub
            End If
        End While

        'Receive response
        StrResponse = ""
        ' After draining the buffer, the loop waits 200 ms. If more bytes have arrived it keeps
        ' reading; otherwise it closes the port. A reply therefore ends at its first gap of about
        ' 200 ms.
        While frmMainMenu.SerialPort1.BytesToRead <> 0
            While frmMainMenu.SerialPort1.BytesToRead <> 0
                ByteResponse = frmMainMenu.SerialPort1.ReadByte
                Select Case ByteResponse
                    ' Bytes "1", "2", "A", "F", 0x0D, 0x0A become "12AFcrlf". Control bytes below
                    ' LF are dropped, and every other byte is kept as its character.
                    Case Is < &HA       'If less than &HA, then don't print
                    Case Is = &HA       'LF
                        StrResponse = StrResponse & "lf"
                    Case Is = &HD       'CR
                        StrResponse = StrResponse & "cr"
                    Case Else
                        StrResponse = StrResponse & Chr(ByteResponse)
                End Select
            End While

            frmMainMenu.wait(200)

            If frmMainMenu.SerialPort1.BytesToRead <> 0 Then
            Else
                frmMainMenu.SerialPort1.Close()
                Exit While
            End If
        End While
        txtResponse.Text = StrResponse & vbCrLf & txtResponse.Text
        Application.DoEvents()
        Beep2()
    End Sub

    Private Sub btnPROG_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPROG.Click
        Cmd = "P"
        Send()
    End Sub

    Private Sub btnLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoad.Click
        Cmd = "L"
        Send()

        frmMainMenu.wait(1000)

        ' btnSetDevice enables block 2 only for devices with more than one block. For single-block
        ' devices no range is sent. The range goes out as a single digit from "1" to "8".
        If rbBlk2.Enabled = True Then       'If not enabled then it's required to assume
            BlockSize()                     'full block range
            Cmd = Block                     'Send Block Range D1-D8 as required
            Send()
        End If
    End Sub

    Private Sub btnVerMstrtoCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVerMstrtoCopy.Click
        Cmd = "V"
        Send()
    End Sub

    Private Sub btnVerRAMtoCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVerRAMtoCopy.Click
        Dim SelDev As String = ""
        Dim RadAddr As Integer = 0
        Dim RadAddrX As String = ""

        ' Fills Block from the checked block radio button. Block supplies the address suffix
        ' below.
        BlockSize()                                 'Get current Block Range setting for QTY
        Cmd = "AV"

        For Each rb As Control In grpDevice.Controls
            If TypeOf rb Is RadioButton Then
                Dim rd As RadioButton = rb
                If rd.Checked Then
                    ' Takes the fourth character of the device radio button's name, so "rbD7"
                    ' gives "7". Only devices above 5 get the block digit appended; for example,
                    ' block 2 gives "AV2". Because Block is one digit from 1 to 8, the hex round
                    ' trip returns the same digit.
                    SelDev = Mid(rd.Name, 4, 1)
                    If Val(SelDev) > 5 Then
                        RadAddr = System.Convert.ToInt32(Block, 16)
                        RadAddrX = RadAddr.ToString("X1")
                        Cmd = Cmd & RadAddrX
                    End If
                    Exit For
                End If
            End If
        Next             'Fetch Device to be checked
        Send()
    End Sub

    Private Sub btnStep_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStep.Click
        Cmd = "S"
        Send()
    End Sub

    Private Sub btnReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReset.Click
        Cmd = "R"
        Send()
    End Sub

    ''' <summary>
    ''' Each block spans 0x800 bytes: block 1 covers 0000-07FF and block 8 covers 3800-3FFF. If no
    ''' block button is checked, all three fields keep their previous values.
    ''' </summary>
    Private Sub BlockSize()
        If rbBlk1.Checked = True Then 'Set Block Range Start and End A10-A13
            Block = "1"                             'These are system command characters 
            BlockStart = "0000"
            BlockEnd = "07FF"
        End If
        If rbBlk2.Checked = True Then
            Block = "2"
            BlockStart = "0800"
            BlockEnd = "0FFF"
        End If
        If rbBlk3.Checked = True Then
            Block = "3"
            BlockStart = "1000"
            BlockEnd = "17FF"
        End If
        If rbBlk4.Checked = True Then
            Block = "4"
            BlockStart = "1800"
            ' The mixed-case "1fFF" still parses as hex 1FFF when it is converted later.
            BlockEnd = "1fFF"
        End If
        If rbBlk5.Checked = True Then
            Block = "5"
            BlockStart = "2000"
            BlockEnd = "27FF"
        End If
        If rbBlk6.Checked = True Then
            Block = "6"
            BlockStart = "2800"
            BlockEnd = "2FFF"
        End If
        If rbBlk7.Checked = True Then
            Block = "7"
            BlockStart = "3000"
            BlockEnd = "37FF"
        End If
        If rbBlk8.Checked = True Then
            Block = "8"
            BlockStart = "3800"
            BlockEnd = "3FFF"
        End If
    End Sub

    ''' <summary>
    ''' Resets the choice to block 1 with only block 1 enabled, then widens it per device. D1, D2,
    ''' D4 and D5 stay at one block, D6 and D7 add block 2, and every other value adds blocks 2 to
    ''' 4. If no device button is checked, Cmd keeps its last value and falls into Case Else.
    ''' </summary>
    Private Sub btnSetDevice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetDevice.Click
        rbBlk1.Checked = True
        rbBlk1.Enabled = True
        rbBlk2.Enabled = False
        rbBlk3.Enabled = False
        rbBlk4.Enabled = False
        If rbD1.Checked = True Then Cmd = "D1"
        If rbD2.Checked = True Then Cmd = "D2"
        If rbD3.Checked = True Then Cmd = "D3"
        If rbD4.Checked = True Then Cmd = "D4"
        If rbD5.Checked = True Then Cmd = "D5"
        If rbD6.Checked = True Then Cmd = "D6"
        If rbD7.Checked = True Then Cmd = "D7"
        If rbD8.Checked = True Then Cmd = "D8"
        If rbD9.Checked = True Then Cmd = "D9"

        Select Case Cmd
            Case "D1", "D2", "D4", "D5"
            Case "D6", "D7"
                rbBlk2.Enabled = True
            Case Else
                rbBlk2.Enabled = True
                rbBlk3.Enabled = True
                rbBlk4.Enabled = True
        End Select

        Send()
    End Sub

    Private Sub btnRemote_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemote.Click
        ' After the remote-mode command, the device selection is re-sent by calling its handler
        ' directly, whose sender and event arguments are not used.
        Cmd = "C6L0S0S"
        Send()
        btnSetDevice_Click(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' The checksum reply's first four characters are read as hex and added to the running total.
    ''' For example, a reply "1A2B" with a total of "FFFF" gives 0x11A2A, shown unpadded as "11A2A"
    ''' because of the "X1" format.
    ''' </summary>
    Private Sub btnCOPYcs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCOPYcs.Click
        Dim sectot As Integer = 0
        Dim Hexstring As String = ""

        txtCOPYCkSm.Text = ""
        Cmd = "C3"
        Send()
        ' An empty reply means Send timed out, so the boxes stay cleared and the total is
        ' untouched.
        If StrResponse = "" Then Exit Sub

        txtCOPYCkSm.Text = Mid(StrResponse, 1, 4)
        sectot = System.Convert.ToInt32(Mid(StrResponse, 1, 4), 16)
        If txtCksums.Text <> "" Then sectot = sectot + System.Convert.ToInt32(txtCksums.Text, 16)
        Hexstring = sectot.ToString("X1")
        txtCksums.Text = Hexstring

    End Sub

    ''' <summary>
    ''' Same flow as the copy checksum, using C2 and the master box.
    ''' </summary>
    Private Sub btnMSTRcs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMSTRcs.Click
        Dim sectot As Integer = 0
        Dim Hexstring As String = ""

        txtMSTRCkSm.Text = ""
        Cmd = "C2"
        Send()
        If StrResponse = "" Then Exit Sub

        txtMSTRCkSm.Text = Mid(StrResponse, 1, 4)
        sectot = System.Convert.ToInt32(Mid(StrResponse, 1, 4), 16)
        If txtCksums.Text <> "" Then sectot = sectot + System.Convert.ToInt32(txtCksums.Text, 16)
        Hexstring = sectot.ToString("X1")
        txtCksums.Text = Hexstring
    End Sub

    ''' <summary>
    ''' Same flow as the copy checksum, using C1 and the RAM box.
    ''' </summary>
    Private Sub btnRAMcs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRAMcs.Click
        Dim sectot As Integer = 0
        Dim Hexstring As String = ""

        txtRAMCkSm.Text = ""
        Cmd = "C1"
        Send()
        If StrResponse = "" Then Exit Sub

        txtRAMCkSm.Text = Mid(StrResponse, 1, 4)
        sectot = System.Convert.ToInt32(Mid(StrResponse, 1, 4), 16)
        If txtCksums.Text <> "" Then sectot = sectot + System.Convert.ToInt32(txtCksums.Text, 16)
        Hexstring = sectot.ToString("X1")
        txtCksums.Text = Hexstring
    End Sub

    ''' <summary>
    ''' Shifts the selected block up by 0x4000. For block 2 this gives 0x0800+0x4000=0x4800 to
    ''' 0x0FFF+0x4000=0x4FFF, so the command is "AP4800S4FFFS0000S". The reply's checksum goes into
    ''' the RAM box and the total.
    ''' </summary>
    Private Sub btnMoveCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveCopy.Click
        Dim sectot As Integer = 0
        Dim Hexstring As String = ""

        BlockSize()
        Cmd = "AP"
        sectot = System.Convert.ToInt32(BlockStart, 16) + System.Convert.ToInt32("4000", 16)
        Hexstring = sectot.ToString("X4")
        Cmd = Cmd & Hexstring & "S"

        sectot = System.Convert.ToInt32(BlockEnd, 16) + System.Convert.ToInt32("4000", 16)
        Hexstring = sectot.ToString("X4")
        Cmd = Cmd & Hexstring & "S"
        Cmd = Cmd & "0000S"
        Send()
        If StrResponse = "" Then Exit Sub

        txtRAMCkSm.Text = Mid(StrResponse, 1, 4)
        sectot = System.Convert.ToInt32(Mid(StrResponse, 1, 4), 16)
        If txtCksums.Text <> "" Then sectot = sectot + System.Convert.ToInt32(txtCksums.Text, 16)
        Hexstring = sectot.ToString("X1")
        txtCksums.Text = Hexstring
    End Sub

    ''' <summary>
    ''' Same as the copy move, but the offset is 0x2000. For example, block 1 gives
    ''' "AP2000S27FFS0000S".
    ''' </summary>
    Private Sub MoveMASTER_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveMASTER.Click
        Dim sectot As Integer = 0
        Dim Hexstring As String = ""

        BlockSize()
        Cmd = "AP"
        sectot = System.Convert.ToInt32(BlockStart, 16) + System.Convert.ToInt32("2000", 16)
        Hexstring = sectot.ToString("X4")
        Cmd = Cmd & Hexstring & "S"

        sectot = System.Convert.ToInt32(BlockEnd, 16) + System.Convert.ToInt32("2000", 16)
        Hexstring = sectot.ToString("X4")
        Cmd = Cmd & Hexstring & "S"
        Cmd = Cmd & "0000S"
        Send()
        If StrResponse = "" Then Exit Sub

        txtRAMCkSm.Text = Mid(StrResponse, 1, 4)
        sectot = System.Convert.ToInt32(Mid(StrResponse, 1, 4), 16)
        If txtCksums.Text <> "" Then sectot = sectot + System.Convert.ToInt32(txtCksums.Text, 16)
        Hexstring = sectot.ToString("X1")
        txtCksums.Text = Hexstring
    End Sub

    Private Sub btnSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSend.Click
        If txtSend.Text = "" Then Exit Sub
        ' The typed command is sent in upper case, matching the commands the buttons build.
        Cmd = UCase(txtSend.Text)
        Send()
    End Sub

    ''' <summary>
    ''' Each output format first sends a BP setup command through Send, then GetData sends the final
    ''' command and receives the bulk data. ASCII hex uses BP6, Intel and absolute binary use BP5,
    ''' and the list uses BP6 followed by BPBS.
    ''' </summary>
    Private Sub BtnDump_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDump.Click
        If rbASCIIHex.Checked = True Then
            Cmd = "BP6"
            Send()
            Cmd = "R"
            Send()
            Cmd = "BS"      'select RAM and send data
            GetData()       'Retrieve Data from 4A
        End If

        If rbIntel.Checked = True Or rbAbsBin.Checked = True Then
            Cmd = "BP5"
            Send()
            Cmd = "R"
            Send()
            Cmd = "BS"      'select RAM and send data
            GetData()       'Retrieve Data from 4A
        End If

        If rbList.Checked = True Then
            Cmd = "BP6"
            Send()
            Cmd = "R"
            Cmd = "BPBS"    'select both RAM  & data
            GetData()       'Retrieve Data from 4A
        End If

    End Sub

    ''' <summary>
    ''' Sends Cmd, waits up to 8 seconds for the first byte, then reads until the line goes quiet.
    ''' It trims the buffer, converts it when absolute binary is chosen, closes the port and writes
    ''' the bytes to the file chosen in SaveFile.
    ''' </summary>
    Private Sub GetData()
        Dim BytesInBuffer, i, LaggingStart As Integer
        Dim ReadBuffer() As Byte

        ' The byte counter's colour is saved so it can be restored after the green in-progress
        ' colour.
        Dim bcolor = txtBytesRecd.BackColor

        ' 20 * 0x800 is 40960, and New Byte(i) gives 40961 elements. That is room for 20 blocks of
        ' 0x800 bytes.
        i = 20 * Val("&H800")
        ReadBuffer = New Byte(i) {}
        BytesInBuffer = 0
        LaggingStart = 0
        Dim tmeout As Integer

        If frmMainMenu.SerialPort1.IsOpen = False Then frmMainMenu.SerialPort1.Open()
        frmMainMenu.SerialPort1.Write(Cmd & vbCr)
        txtSent.Text = Cmd & "cr"
        Application.DoEvents()

        frmMainMenu.wait(500)

        ' The download is started by BS and answered only once the 4A begins sending. As in Send,
        ' it gives up after 40 polls, 8 seconds in all.
        While frmMainMenu.SerialPort1.BytesToRead = 0
            frmMainMenu.wait(200)
            tmeout = tmeout + 1
            If tmeout = 40 Then             'max of 8 seconds waiting for response
                MsgBox("No response from 4A for 8 seconds!")
                Exit Sub
            End If
        End While

        txtBytesRecd.BackColor = Color.LightGreen

        'Receive data 
        While frmMainMenu.SerialPort1.BytesToRead > 0

            ' Each pass reads whatever is buffered into the next free position. LaggingStart holds
            ' the running total received. The loop ends at the first 500 ms wait with no new
            ' bytes.
            BytesInBuffer = frmMainMenu.SerialPort1.BytesToRead
            ' tmeout is reused here to hold Read's return count, which nothing else uses.
            tmeout = frmMainMenu.SerialPort1.Read(ReadBuffer, LaggingStart, BytesInBuffer)
            LaggingStart = LaggingStart + BytesInBuffer
            frmMainMenu.wait(500)
            ' The "#,0." format adds thousands separators, so 12345 shows as "12,345".
            txtBytesRecd.Text = LaggingStart.ToString("#,0.")
            Application.DoEvents()
        End While

        Beep2()
        txtBytesRecd.BackColor = bcolor
        ' StrResponse still holds the reply from the last Send, not the downloaded data.
        txtResponse.Text = StrResponse
        Application.DoEvents()

        ' The array is cut to the bytes received, so each format's file ends with its text.
        ReDim Preserve ReadBuffer(LaggingStart - 1)

        'Intel Binary Absolute
        If rbAbsBin.Checked = True Then
            If rbAbsBin.Checked = True Then
                ReadBuffer = ModConvFmts.Convert83_TO_16(ReadBuffer)    'Convert Intel MDS to Absolute Binary
            End If
        End If

        'Calculate Elapsed download time
        stop_time = Now
        elapsed_time = stop_time.Subtract(start_time)

        ' Closing the port here means the next Send or GetData reopens it.
        frmMainMenu.SerialPort1.Close()
        SaveFile()
        ' On a cancelled dialog the received data is not written anywhere. Otherwise,
        ' WriteAllBytes with False overwrites any existing file.
        If strFileStatus <> "Cancel" Then
            My.Computer.FileSystem.WriteAllBytes(strFileName, ReadBuffer, False)
            If rbList.Checked = True Then         'Fire up Notepad and open file
                OpenWithNotepad(strFileName)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Asks for the output file. It sets strFileName and the shared path, extension and name
    ''' fields, and sets strFileStatus to "Cancel" when the dialog is dismissed, which GetData
    ''' checks before writing.
    ''' </summary>
    Private Sub SaveFile()

        Dim lngPos As Integer
        ' The dialog's start folder comes from the main menu data file path. It falls back to C:\
        ' when that path has no separator.
        If InStr(frmMainMenu.txtDataFile.Text, IO.Path.DirectorySeparatorChar) = 0 Then frmMainMenu.txtDataFile.Text = "C:\"
        ' The folder is everything up to and including the last separator, so "C:\data\x.bin"
        ' gives "C:\data\".
        lngPos = InStrRev(frmMainMenu.txtDataFile.Text, IO.Path.DirectorySeparatorChar)

        Using SaveFileDialog1 As New SaveFileDialog
            If lngPos <> 0 Then
                strPath = Microsoft.VisualBasic.Left(frmMainMenu.txtDataFile.Text, lngPos)
                SaveFileDialog1.InitialDirectory = strPath
            End If

            SaveFileDialog1.FileName = " "
            SaveFileDialog1.Title = "Save File As..."
            If rbList.Checked = True Then         'Set file list for Data list
                SaveFileDialog1.Filter = "Text (*.txt)|*.txt|All files (*.*)|*.*"
            Else : SaveFileDialog1.Filter = "Binary (*.bin)|*.bin|All files (*.*)|*.*"
            End If
            SaveFileDialog1.RestoreDirectory = True
            strFileStatus = ""
            If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
                strFileName = SaveFileDialog1.FileName
                strPath = System.IO.Path.GetDirectoryName(SaveFileDialog1.FileName)
                ' Keeps the shared path ending in a backslash, the same form as the start folder
                ' taken above.
                If Microsoft.VisualBasic.Right(strPath, 1) <> "\" Then strPath = strPath & "\"
                strExtension = System.IO.Path.GetExtension(SaveFileDialog1.FileName)
                strNameOnly = System.IO.Path.GetFileNameWithoutExtension(SaveFileDialog1.FileName)
            Else : strFileStatus = "Cancel"
            End If
        End Using

    End Sub

    Private Sub btnCompRAM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCompRAM.Click
        Cmd = "EL"
        Send()
    End Sub

    Private Sub btnMove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMove.Click
        ' All three fields are needed to build the move command.
        If txtFrmAddr.Text = "" Or txtQty.Text = "" Or txtToAddr.Text = "" Then
            MsgBox("One or more parameters are missing", CriticalOKOnly)
        Else
            ' The end address is start + quantity - 1. Val reads the quantity as decimal, while
            ' the start is read as hex. For example, From "0100" and Qty "256" give
            ' 0x100+256-1=0x1FF, so the command is "AP0100S01FFS" followed by the target address
            ' and "S".
            Dim intTo As Integer = Val(txtQty.Text) + System.Convert.ToInt32(txtFrmAddr.Text, 16) - 1
            Dim strTo As String = intTo.ToString("X4")

            Cmd = "AP" & UCase(txtFrmAddr.Text) & "S" & strTo & "S" & UCase(txtToAddr.Text) & "S"
            Send()
        End If
    End Sub

    Private Sub btnClrSent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClrSent.Click
        txtSent.Text = ""
    End Sub

    Private Sub btnClrResponse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClrResponse.Click
        txtResponse.Text = ""
    End Sub

    Private Sub btnLocal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLocal.Click
        Cmd = "C7"
        Send()
    End Sub

    Private Sub btnErrorCodes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnErrorCodes.Click
        ' Deselecting stops the error list from opening with its text highlighted.
        frm4AErrors.Show()
        frm4AErrors.txt4AErrors.DeselectAll()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Clears the running checksum total, so the next checksum button starts a fresh sum.
        txtCksums.Text = ""
    End Sub
End Class
