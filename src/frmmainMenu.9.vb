Option Explicit On

Imports System.Threading
Imports System.IO
Imports Microsoft.VisualBasic.FileIO
Partial Public Class frmMainMenu
    Inherits System.Windows.Forms.Form

    Private Sub UniPak2_Over64k(ByVal strFmt As String, ByVal intCurrentBlk As Integer) 'Firmware v5.21 ---------------
        'sets input data format to 0x10000 mode (factory mode)
        'sets the Write address range>65535 for Uni programmer
        'not used with UniPak3
        Dim strHexBlk As String
        '
        strCmd = "10000;"
        ' The 0x10000 load mode must be set before the address command, so the address that
        ' follows is read in that mode.
        Send_CommPort(strCmd, "Short")         'Set load address mode to 65536
        '
        'set the address to (n +1) blocks
        Dim numAddr As Integer
        ' Blocks are 1-based and each spans 65536 addresses: block 1 gives 0, block 3 gives
        ' 131072, sent as "20000<". Blocks above 32768 overflow the Integer product.
        numAddr = 65536 * (intCurrentBlk - 1)    'convert to number
        strHexBlk = Hex(numAddr)              'convert to hex string + blk number
        strCmd = strHexBlk & "<"              'Set RAM address command using new mode 0x10000
        Send_CommPort(strCmd, "Short")        'send write address command
    End Sub
    Private Sub btnViewCOMM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewCOMM.Click
        'main menu Serial Comm btn
        If frmSerMon.IsHandleCreated Then
            'frmMonitor has been loaded
            frmSerMon.WindowState = FormWindowState.Normal
            frmSerMon.BringToFront()
        Else
            frmSerMon.Show()
        End If
    End Sub
    Private Sub btnSelectDev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectDev.Click
        'launch device selection form from Setup menu
        'modeled after 7000SizeAdapPartNum() sub from Module2260.vb
        frmDevSelect.rbtMemory.Enabled = True
        frmDevSelect.rbtlogic.Enabled = True
        frmDevSelect.rbtMicro.Enabled = True

        GetProgTest()                     'ModelSelected = True or false
        ' GetProgTest sets ModelSelected.
        If ModelSelected = False Then
            Beep2()
            MsgBox("A programmer must be selected!", CriticalOKOnly, "Establish Connection")
            Exit Sub
        End If
        '
        DeviceChanged = False

        'set the device selection based partnumber
        frmDevSelect.ShowDialog()              'launch form to select device
        ' DeviceChanged is reset before the dialog. If the dialog closes without setting it, the
        ' form is left unchanged.
        If DeviceChanged = False Then Exit Sub
        '
        If strModel = "Series 22A+FORD" Then
            lblICPkg.Text = "IC Package"
            ' Cleared on every selection and set only for the listed part numbers, and only on the
            ' Series 22A+FORD model. Other models leave bFORD_Device unchanged.
            bFORD_Device = False
            If txtPartNumber.Text = "8762-0" Or txtPartNumber.Text = "8762-1" _
              Or txtPartNumber.Text = "8763-0" Or txtPartNumber.Text = "8763-1" _
              Or txtPartNumber.Text = "87C66-0" Or txtPartNumber.Text = "87C66-1" _
              Or txtPartNumber.Text = "87C66-2" Or txtPartNumber.Text = "87F66" Then
                bFORD_Device = True
                lblICPkg.Text = "Addr Range"
                ParamsForFord()             'Mod_FORD_ICs.vb
            End If
        End If
        '
        If InStr(strModel, "XPRO1") Then XPRO1_AlgoCheck()
        SetUpChangedDevice()

    End Sub

    Public Sub Get_Device_Type()
        Dim xstr As String = ""
        Dim typestr As String

        ' Send_CommPort below overwrites strCmd, so the previous command is kept here for the
        ' error message.
        typestr = strCmd
        Try
            strCmd = "0B]"
            Send_CommPort(strCmd, "short")
            ' On failure txtAdapter keeps its previous value.
            If strCmdStatus = "Fail" Then
                Exit Sub
            End If
            ' Drops the last two characters of the reply, leaving only the type code. A reply
            ' shorter than two characters gives Mid a negative length, which throws and lands in
            ' the Catch below.
            xstr = Mid(strRead, 1, Len(strRead) - 2)

            ' Codes not listed here are shown in txtAdapter as the raw code. "4002" is the one
            ' multi-character code.
            Select Case (xstr)
                Case "1"
                    xstr = "EPROM"
                Case "2"
                    xstr = "PROM Elect Erasable"
                Case "3"
                    xstr = "TTL PAL"
                Case "4"
                    xstr = "PROM - Bipolar"
                Case "5"
                    xstr = "PROM - AIM"
                Case "6"
                    xstr = "PAL Elect Erasable"
                Case "7"
                    xstr = "MICRO w/ EPROM"
                Case "8"
                    xstr = "POF PAL"
                Case "9"
                    xstr = "Static RAM"
                Case "A"
                    xstr = "POF w/pkt#17"
                Case "B"
                    xstr = "LOF Device"
                Case "C"
                    xstr = "POF erasable w/pkt#17"
                Case "D"
                    xstr = "ACTEL FPGA"
                Case "4002"
                    xstr = "EEPROM byte erasable"
            End Select
            txtAdapter.Text = xstr
        Catch ex As Exception
            MsgBox("Failed getting Device Type using: 0B]." & vbNewLine & "Previous command sent was: " & typestr _
            & vbNewLine & vbNewLine & "System error is: " & ex.Message, CriticalOKOnly, "Device Type Failure")

        End Try

    End Sub
    Public Sub XPRO1_AlgoCheck()         '1.6.0.0
        'checks the algo used in XPro so that the
        'P/N currently loaded in XPRO1 will be loaded into RAM address zero

        If bConnectionEstablished = False Then Exit Sub
        Dim rntval As String
        strCmd = "/A"                                      'command to get ProgMain firmware ID
        Send_CommPort(strCmd, "short")
        '
        strRead = Replace(strRead, ControlChars.NullChar, " ")
        Dim x As Integer = InStr(strRead, " ")             'get location of partnumber
        '
        'compare algo P/N with current device selection P/n
        '
        Try
            ' If the reply has no space, x is 0 and Mid gets a length of -1 and throws. The Catch
            ' only shows a message, and the download below still runs.
            Dim algo As String = UCase(Mid(strRead, 1, x - 1))   'P/N of algo currently loaded in PC
            ' The comparison ignores case on both sides.
            If algo <> UCase(txtAdapter.Text) Then               'incorrect algo loaded in XPRO1
                rntval = MsgBox("The selected P/N requires a different Algorithm File." _
                    & vbNewLine & "Do you wish to load it now?", vbYesNo, "Algorithm File Mismatch")
                If rntval <> vbYes Then Exit Sub
            Else
                Exit Sub           'algo is correct
            End If
        Catch ex As Exception
            MsgBox("Error occurred checking Alogrithm type! Perhaps wrong baud rate used." & vbNewLine & ex.Message, CriticalOKOnly, "Algorithm Check")
        End Try
        '
        '##################Load Algo Correctly Into Xpro1#################################
        strFileName = Application.StartupPath & "\XPRO1_Algo\" & txtAdapter.Text
        ' This array is replaced by the one ReadAllBytes returns, so its declared size does not
        ' cap the file size.
        Dim intBufferOut(100000) As Byte   'max buffer size (XPRO1)
        Try
            'get location of algo file
            '
            Dim fname As String = ""
            Dim path As String = Application.StartupPath & "\XPRO1_Algo"
            ' Matches file names without regard to case. A missing XPRO1_Algo folder throws
            ' DirectoryNotFoundException, an IOException, so the Catch below reports it.
            For Each foundFile As String In Directory.GetFiles(path)
                If UCase(foundFile) = UCase(path & IO.Path.DirectorySeparatorChar & txtAdapter.Text) Then
                    fname = foundFile
                    Exit For
                End If
            Next
            If fname = "" Then 'Alog file not found
                fname = " *Algo file not found!"
                MsgBox(txtAdapter.Text & fname, vbCritical)
                Exit Sub
            End If
            '
            intBufferOut = My.Computer.FileSystem.ReadAllBytes(fname)
            '
            '###########################################################################
            Dim intXferLen As Integer = UBound(intBufferOut) + 1             'total file size
            '
            '------------------------Send Write Ram Command From PC to Programmer--------
            start_time = Now
            'set output buffer data format to ignore 
            'blank data and send address in hex format
            strCmd = "I"
            Send_CommPort(strCmd, "short")
            '
            'Serial write command to program RAM on Algo file
            '
            strCmd = "T"                     'write command for RAM
            ' Written straight to the port, not through Send_CommPort, so no reply is awaited
            ' before the file data streams out.
            SerialPort1.Write(strCmd)               'send command
            Call WaitMsg("ON")                      'disable/enable btns, form Wait
            Debug.Print(SerialPort1.WriteBufferSize)    'use this info to see if Xoff/Xon is needed during write
            '
            'Figure out how to break up the data to send to fit into 256 byte
            'serial buffer.  Always break up into 256 byte chunks for
            'highest transfer rate
            '
            Dim intBufSize As Integer = SerialPort1.WriteBufferSize   '256 bytes
            ' With WriteBufferSize 2048 and a 5000-byte file, this sends 2 full blocks of 2048,
            ' then a partial block of 904 bytes.
            Dim intFullBlocks As Integer = intXferLen \ intBufSize    'number of full buffer writes
            Dim intPartial As Integer = intXferLen Mod intBufSize     'number of bytes left over
            Dim intDynaBufSize As Integer = 0
            '
            'Send intFullBlocks to programmer of buffer size = intBufSize
            '
            If intFullBlocks > 0 Then         'loop till intCount = intFullBlocks
                For intCount = 0 To intFullBlocks - 1
                    SerialPort1.Write(intBufferOut, (0 + (intBufSize * intCount)), intBufSize)
                    ' Progress is counted in whole blocks, so it shows a multiple of intBufSize.
                    txtBytesToRam.Text = CStr((intCount + 1) * intBufSize)     'for user feedback
                    txtFileBytes.Text = txtBytesToRam.Text
                    Application.DoEvents()
                    Do
                    Loop Until SerialPort1.BytesToWrite < 256 'wait until data has been shifted out
                    ' Counts the full blocks sent, so it ends equal to intFullBlocks and the
                    ' partial block starts right after the last full one.
                    intDynaBufSize = intDynaBufSize + 1
                Next
            End If
            '
            'Send lastBlock (partial block) to programmer 
            '
            If intPartial > 0 Then                   'write out last partial block
                SerialPort1.Write(intBufferOut, (intBufSize * intDynaBufSize), intPartial)
                txtBytesToRam.Text = CStr(intXferLen - intPartial)       'for user feedback
                txtBytesToRam.Text = Val(txtBytesToRam.Text) + intPartial
            End If
            Do
            Loop Until SerialPort1.BytesToWrite = 0 'wait until data has been shifted out
            'now, look for the CtsHolding state
            wait(txtBaudDelay.Text)            'original give 300 for 76800 with XPRO1
            ' The programmer raises CTS when it is ready. Without CTS within the read timeout the
            ' download ends with a message.
            Dim ctsStart As Date = Now
            Do
                If Now.Subtract(ctsStart).TotalMilliseconds > SerialPort1.ReadTimeout Then Call WaitMsg("OFF") : Beep2() : MsgBox("Clear to send not received from programmer.", CriticalOKOnly, "Algorithm Change") : Exit Sub
            Loop Until SerialPort1.CtsHolding = True  'wait until CtsHolding is true
            '
            strCmd = vbLf
            Send_CommPort(strCmd, "Short")       'send terminator to 97xx, also possible that $0A will work
            '
            Call WaitMsg("OFF")              'reset btns and Wait form
            stop_time = Now
            elapsed_time = stop_time.Subtract(start_time)

        Catch ex As System.IO.IOException
            Call WaitMsg("OFF")              'reset btns and Wait form
            Beep2()
            MsgBox("Error. Perhaps file open in another application." & vbNewLine _
            & ex.Message, CriticalOKOnly, "File Error")
            '
            Exit Sub
        End Try
        ' The elapsed time is only shown when chkShowInfo is checked.
        If chkShowInfo.Checked = True Then
            Beep2()
            MsgBox("Algorithm download in " & _
           elapsed_time.TotalSeconds.ToString("0.0") _
           & " seconds!", InfoOKOnly, "Algorithm Change")
        End If
    End Sub

    Public Sub SetUpChangedDevice() 'was  Change_Device(oldpartnumber As String)   formerly 
        'A Part Number was selected. The form must be reset to match the selections.
        'Determine what changed. If anything , determine what changed in the form and fix it.

        txtRAMCS.Text = "SumChk"
        txtBlankCheck.Text = ""  'reset
        txtVerifyDev.Text = ""    'reset
        txtIllegalBitTest.Text = ""
        txtDevID.Text = ""
        ' The Test button is enabled only when a port is selected in the list.
        If lbxCOMMPort.SelectedIndex >= 0 Then 'at least one port found
            btnTestCOMMPort.Enabled = True
        End If
        ' The form is configured before the new part number is sent, so the fields match the
        ' device even when sending fails.
        ConfigFrm_For_DeviceType()              'sets the main form to match selected device

        ' Sends the new part number only when a port is set and a connection is up.
        If comport <> "" And bConnectionEstablished = True Then
            'send new pn to 97*x
            strLastError = ""
            SendFamPinOut()                 ' 'load device info for new P/N
            ' For the Uni family, any of these error codes triggers exactly one retry of
            ' SendFamPinOut.
            If bUniFamily = True Then
                If strLastError = "B8" _
                Or strLastError = "B9" _
                Or strLastError = "BD" _
                Or strLastError = "BE" _
                Or strLastError = "C3" _
                Or strLastError = "C4" _
                Or strLastError = "C5" _
                Or strLastError = "C6" _
                Or strLastError = "C7" _
                Or strLastError = "C8" Then
                    SendFamPinOut()                     'this fixes UniPak2 failure to send
                End If
            End If
            'mod 2.0.6
            If strCmdStatus = "Fail" Then Exit Sub
        End If
    End Sub

    Private Sub ConfigFrm_For_DeviceType()
        'reconfigures some parameters/setting on the main form any time a new device is selected
        'fm ConfigForm_For_DeviceType(), Module2260.vb
        'collates data from old PL2260 labels that went away to reduce clutter
        'Dev_Filetype_btn, FillRAM_param_btn, RAMparam_btn, FileParamF_btn, DevParam_btn

        Dim bAllowEdit, bNewrb2048 As Boolean
        ' Fields start out editable. bNewrb2048 becomes True only for logic devices and drives
        ' chkSecFuse below.
        bAllowEdit = True : bNewrb2048 = False
        txtStartDevAddr.Text = "0"                 'staring address (hex) of device
        txtStartRAMAddr.Text = "0"                 'starting address in PC RAM
        ' The default offset is FFFFFFFF. Stag3000 overrides it with 0.
        txtIO_Offset.Text = "FFFFFFFF"              'used with micro eproms

        If strModel = "Stag3000" Then
            txtIO_Offset.Text = "0"              'micro eprom address offset
        End If
        '
        If InStr(strModel, "XPRO") <> 0 AndAlso txtBlockSize.Text <> "" Then
            rb2048.Enabled = True
        End If
        '
        If LogicDevice = True Then
            'Logic as Device is selected so some parameters/settings are not applicable
            bAllowEdit = False
            bNewrb2048 = True
            txtRAMSize.Text = "n/a"
            txtStartDevAddr.Text = "n/a"
            txtStartRAMAddr.Text = "n/a"
            txtIO_Offset.Text = "n/a"
            chkHiSpeed.Enabled = False
            txtBaudDelay.Enabled = False
            btnTip.Text = "Tips for" & vbNewLine & "PAL to Gal"
            ToolTip1.SetToolTip(btnTip, "Tips to convert PALs to GALs using" _
                                & vbNewLine & "'Logic As' Device selection.")
        Else
            chkHiSpeed.Enabled = True
            txtBaudDelay.Enabled = True
            btnTip.Text = "Tips to" & vbNewLine & "Split Image"
            ToolTip1.SetToolTip(btnTip, "Split/Load large ERPOM images" _
                                & vbNewLine & "to/from separate files.")
        End If
        txtStartRAMAddr.Enabled = bAllowEdit
        txtStartDevAddr.Enabled = bAllowEdit
        ' Runs after bAllowEdit is applied, so FORD devices always lock the start address.
        If bFORD_Device = True Then     'Mod_FORD_ICs.vb
            txtStartDevAddr.Enabled = False
            btnSplitShuffle.Enabled = False
        End If
   
        If strModel = "Stag3000" And bNewrb2048 = True Then
            txtRAMSize.Enabled = False
            Label3.Enabled = False
        Else
            txtRAMSize.Enabled = True
            Label3.Enabled = True
        End If

        txtIO_Offset.Enabled = bAllowEdit
        chkSecFuse.Enabled = bNewrb2048 'only usable with PALs
        '
        If bUniFamily = True Then
            chkIDChk.Enabled = False
            chkSecFuse.Enabled = False
        End If
        '
        If strModel = "Model 60" Then
            chkIDChk.Enabled = bAllowEdit 'checking for more than one Device ID
        End If
        Label4.Text = "Absolute Binary"            'IOformat changes for LogicDevice
        Label11.Enabled = bAllowEdit               'Starting Device Addr
        Label12.Enabled = bAllowEdit               'Starting Ram Addr
        Label22.Enabled = bAllowEdit               'IO_Offset
        If LogicDevice = True Then
            'special case for special sized files used with LogicAs
            If strModel <> "Stag3000" Then
                ' Keeps JEDEC - Kernel if it is already chosen, otherwise forces JEDEC - Full. On
                ' Stag3000, Signetics is kept, otherwise JEDEC.
                If txtIOFormat.Text <> "92, JEDEC - Kernel" Then txtIOFormat.Text = "91, JEDEC - Full"
            Else
                If txtIOFormat.Text <> "1, Signetics" Then txtIOFormat.Text = "0, JEDEC"
                btnClrRAM.Enabled = False
                btnFillRAM.Enabled = False
            End If
            Label4.Text = "JEDEC File"
            Label14.Text = "# of Fuses"
            btnViewRAM.Text = "View Fuse" & vbNewLine & "Map"
            rb256.Visible = False   'makes no sense with JEDEC
            rb512.Visible = False
            rb1024.Visible = False
            rb2048.Visible = False
            btnClrRAM.Text = "Fill Fuse" & vbNewLine & "Map with 1's"
            btnFillRAM.Text = "Fill Fuse" & vbNewLine & "Map with 0's"
            txtRAMSize.Text = "n/a"
            Label18.Visible = False
            txtFillHex.Visible = False
            btnSplitShuffle.Visible = False

            Label16.Text = "Fuse SumCk:"
            Label40.Text = "Xmit SumCk:"
            txtXOR.Text = "SumChk"
            ToolTip1.SetToolTip(txtXOR, "Xmission sumcheck of JEDEC file.")
            ToolTip1.SetToolTip(txtFileCS, "Fuse sumcheck of JEDEC file.")
        Else                                    'All Other Devices
            ' Labels and buttons are restored only when leaving a JEDEC format. If a non-JEDEC
            ' format is already set, they stay as they are.
            If txtIOFormat.Text = "91, JEDEC - Full" _
                Or txtIOFormat.Text = "92, JEDEC - Kernel" _
                Or txtIOFormat.Text = "0, JEDEC" _
                Or txtIOFormat.Text = "1, Signetics" Then
                'select me if the chosen device is not logicAs
                If strModel <> "Stag3000" Then txtIOFormat.Text = "16, Absolute Binary * !" Else txtIOFormat.Text = ""
                Label14.Text = "Block Size Hex"
                btnViewRAM.Text = "View/Edit" _
                                  & vbNewLine & "RAM"
                rb256.Visible = True
                rb512.Visible = True
                rb1024.Visible = True
                rb2048.Visible = True
                btnClrRAM.Text = "Fill RAM" & vbNewLine & "with FF"
                btnFillRAM.Text = "Fill RAM" & vbNewLine & "with 00"
                Label18.Visible = True
                txtFillHex.Visible = True
                btnSplitShuffle.Visible = True

                Label16.Text = "File SumCk:"
                Label40.Text = "File XOR:"
                txtXOR.Text = "XOR"
                ToolTip1.SetToolTip(txtXOR, "Result of XOR operation of data.")
                ToolTip1.SetToolTip(txtFileCS, "Sumcheck of Absolute Binary file.")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sleeps on the calling thread. From the UI thread, the form does not repaint during the wait.
    ''' </summary>
    Public Sub wait(ByVal msec As Integer)
        Thread.Sleep(msec)
    End Sub

    Public Sub btnLstPorts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLstPorts.Click
        'list serial and lpt ports found on pc into lbxCOMMPort
        'fm btnLstPorts_Click(), Module2260.vb


        Dim mport, fileprefix, newList, listline As String
        Dim IO As StreamReader
        Dim i1 As Integer

        ' The selection is read before Clear, and it is matched by text at the end to reselect it.
        mport = lbxCOMMPort.SelectedItem     'used to reselect last comm port
        lbxCOMMPort.Items.Clear()       'clear the list
        wait(250)                       '2.0.7 shortened
        '
        'add serial ports using system resource
        For Each pName As String In My.Computer.Ports.SerialPortNames
            lbxCOMMPort.Items.Add(UCase(pName))
        Next pName
        '
        If bUniFamily = True Then 'UniPaks can use LPT ports
            'add LPT ports found in LPT_Ports.txt file
            fileprefix = "LPT_Ports.txt"
            ' A LPT_Ports.txt in the user settings folder takes precedence. Otherwise the bare
            ' file name is resolved against the current directory.
            newList = strUserSettingsDir & fileprefix               'full path
            If My.Computer.FileSystem.FileExists(newList) = True Then
                fileprefix = newList     'user specified LPT_Ports.txt file
            Else
                fileprefix = fileprefix  'use generic LPT_Ports.txt file
            End If
            IO = New StreamReader(fileprefix)
            Do While IO.Peek() <> -1
                'read in comments first
                listline = IO.ReadLine()
                ' Any line containing "*" is skipped. Other lines lose their commas and outer
                ' spaces, so "LPT1, " becomes "LPT1".
                If InStr(listline, "*") Then
                Else
                    listline = Replace(listline, ",", "")
                    listline = Trim(listline)
                    lbxCOMMPort.Items.Add(listline)
                End If
                '
            Loop
            IO.Close()
            IO.Dispose()
        End If
        '
        If lbxCOMMPort.Items.Count = 0 Then          'none found
            lbxCOMMPort.Items.Add("None")
            lbxCOMMPort.Items.Add("Found!")
        End If
        ' A lone port is selected automatically. With more than one, only the match on the
        ' previous selection below reselects.
        If lbxCOMMPort.Items.Count = 1 Then          'one found
            lbxCOMMPort.SelectedIndex = 0
        Else                                   'at least one found so reselect old port
        End If
        '
        If bUniFamily = True Then    'for UniPaks
            btnEditLPT.Visible = True
            lblSerialConfig.Visible = False
        Else                         'all non-UniPaks
            btnEditLPT.Visible = False
            lblSerialConfig.Visible = True
        End If

        If mport IsNot Nothing Then
            For i1 = 0 To lbxCOMMPort.Items.Count - 1     'reselect last comm port
                If lbxCOMMPort.Items(i1).ToString = mport Then
                    lbxCOMMPort.SelectedIndex = i1
                    Exit For 'Found it! Done!
                End If
            Next
        End If
        Beep2()
    End Sub

    Public Sub WaitMsg(ByVal state As String) 'disable/enable buttons while 97xxx writes/reads
        If UCase(state) = "ON" Then
            Call EnableDisableButtons("False")
            chkPrgBar.Select()
            Me.Cursor = Cursors.WaitCursor 'wait Hourglass
        Else
            Call EnableDisableButtons("True")
            If btn IsNot Nothing Then btn.Select() 'return selected button to focus
            ' Only the OFF state closes frmWait and clears strWaitMsg.
            frmWait.Close()                  'remove wait form
            Me.Cursor = Cursors.Default      'normal cursor
            strWaitMsg = "" ''May2014
        End If
        ' Pumps messages so the cursor and button states appear before a long serial operation
        ' begins.
        Application.DoEvents()
    End Sub

End Class
