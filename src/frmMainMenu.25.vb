Imports System.IO

Partial Public Class frmMainMenu
    Inherits System.Windows.Forms.Form

#Region "Serial and LPT transport"

    ''' <summary>
    ''' Sends one command and its CR, then waits for the reply with the Short or Long timeout. The
    ''' reply is kept in strRead without its LF, and strCmdStatus says "Pass" or "Fail". A reply of
    ''' "F" is answered with "X", whose error code is left in strRead and strLastError.
    ''' </summary>
    Public Sub Send_CommPort(ByVal strSend As String, ByVal strMode As String)
        Dim intTimeout As Integer = CInt(strSerPortTimeoutShort)
        Dim strReply As String = ""
        strCmd = strSend
        strCmdStatus = "Pass"
        If UCase(strMode) = "LONG" Then
            intTimeout = CInt(strSerPortTimeout)
            If frmSerMon.IsHandleCreated AndAlso frmSerMon.mtxtSerReadTimeout.Text <> "" Then
                intTimeout = 1000 * CInt(frmSerMon.mtxtSerReadTimeout.Text)
            End If
            If strWaitMsg <> "" Then frmWait.Show() : Application.DoEvents()
        End If
        frmSerMon.rtbSend.Text = Format_for_TextDisplay(strSend) & Cr & vbCrLf & frmSerMon.rtbSend.Text
        Try
            If bLPTport Then
                LPTPortWrite(strSend & vbCr, 3)
                If strCmdStatus <> "Fail" Then strReply = LPTPortRead()
            Else
                If Not SerialPort1.IsOpen Then SerialPort1.Open()
                SerialPort1.DiscardInBuffer()
                SerialPort1.Write(strSend & vbCr)
                Dim dtEnd As Date = Now.AddMilliseconds(intTimeout)
                Dim dtLast As Date = Now
                Do While Now < dtEnd
                    If SerialPort1.BytesToRead > 0 Then
                        strReply &= SerialPort1.ReadExisting() : dtLast = Now
                    ElseIf InStr(strReply, ">") > 0 OrElse (InStr("F?", Strings.Left(strReply, 1)) > 0 _
                           AndAlso InStr(strReply, vbLf) > 0) OrElse (InStr(strModel, "XPRO1") > 0 AndAlso strReply <> "" _
                           AndAlso (Strings.Right(strReply, 1) = "*" OrElse Now > dtLast.AddMilliseconds(300))) Then
                        wait(30)
                        If SerialPort1.BytesToRead = 0 Then Exit Do
                    Else
                        wait(10)
                    End If
                Loop
            End If
        Catch ex As Exception
            strCmdStatus = "Fail"
        End Try
        strRead = Replace(strReply, vbLf, "")
        strRead1 = Format_for_TextDisplay(strReply)
        frmSerMon.rtbReceive.Text = strRead1 & vbCrLf & frmSerMon.rtbReceive.Text
        If strModel = "Stag3000" AndAlso InStr(strRead, ">") > 0 Then
            ' CR LF [data CR LF] status CR LF ">": strRead keeps the data; a status other than
            ' "00" is the error code.
            Dim strLines() As String = Replace(strRead, ">", "").Split(New Char() {ChrW(13)}, StringSplitOptions.RemoveEmptyEntries)
            strRead = String.Join(vbCr, strLines, 0, Math.Max(strLines.Length - 1, 0))
            If strLines.Length = 0 OrElse strLines(strLines.Length - 1) <> "00" Then
                strCmdStatus = "Fail" : strRead = If(strLines.Length = 0, "", strLines(strLines.Length - 1)) : strLastError = strRead
            End If
            Exit Sub
        End If
        If strSend = "X" AndAlso strReply <> "" AndAlso Strings.Left(strRead, 1) <> "?" Then
            ' "X" answers the error code, "00" when there is none.
            strRead = Replace(Replace(strRead, ">", ""), vbCr, "")
            If strRead <> "00" Then strCmdStatus = "Fail" : strLastError = strRead
        ElseIf strReply = "" OrElse Strings.Left(strRead, 2) = "F" & vbCr OrElse Strings.Left(strRead, 1) = "?" Then
            strCmdStatus = "Fail"
            If strSend = "X" Then Exit Sub
            Dim bFailed As Boolean = (Strings.Left(strRead, 1) = "F")
            ProgrammerError()
            If bFailed Then strCmdStatus = "Fail"
        End If
    End Sub

    ''' <summary>
    ''' Sends the converted file that follows the load command, in blocks, showing the progress.
    ''' </summary>
    Public Sub LoadFiletoProgrammer(ByVal pointFile As Byte(), ByVal filesize As Integer)
        Const intBlock As Integer = 256
        Dim intSent As Integer = 0
        ProgressBar1.Maximum = Math.Max(filesize, 1)
        ProgressBar1.Value = 0
        ProgressBar1.Visible = chkPrgBar.Checked
        Do While intSent < filesize
            Dim intCount As Integer = Math.Min(intBlock, filesize - intSent)
            SerialPort1.Write(pointFile, intSent, intCount)
            intSent += intCount
            ProgressBar1.Value = intSent
            txtBytesToRam.Text = intSent.ToString("#,0")
            Application.DoEvents()
        Loop
        frmSerMon.rtbSend.Text = "{" & CStr(filesize) & " bytes}" & vbCrLf & frmSerMon.rtbSend.Text
    End Sub

    Public Sub showStrReadInfo()
        frmInfo.txtMsg.Text = Format_for_TextDisplay(strRead)
        frmInfo.Show()
    End Sub

    ''' <summary>
    ''' Writes cmd byte by byte to the data register while /Ready (status bit 3 clear) is held.
    ''' Mode 1 is the wake-up, mode 3 a command or, with no text, a poll (a bare CR). A wake-up that
    ''' fails throws a TimeoutException, which the connection test reports.
    ''' </summary>
    Public Sub LPTPortWrite(ByVal strSend As String, ByVal intMode As Integer)
        strCmdStatus = "Pass"
        If strSend = "" Then strSend = vbCr
        Try
            If intMode = 1 Then Out(ControlReg, &H4) : wait(50)
            Out(ControlReg, &H5)
            If (Inp(StatusReg) And &H8) <> 0 Then
                frmSerMon.rtbReceive.Text = "(/Ready not detected)" & vbCrLf & frmSerMon.rtbReceive.Text
                strCmdStatus = "Fail"
                Exit Try
            End If
            For Each ch As Char In strSend
                Out(LPTAddress, Asc(ch))
            Next
        Catch ex As Exception
            strCmdStatus = "Fail"
        End Try
        If intMode = 1 AndAlso strCmdStatus = "Fail" Then Throw New TimeoutException()
    End Sub

    ''' <summary>
    ''' Reads one reply line (up to its LF) from the data register with the direction set to input,
    ''' a byte each time status bit 6 says one is waiting.
    ''' </summary>
    Public Function LPTPortRead() As String
        Dim strReply As String = ""
        Dim intByte As Integer
        Dim dtEnd As Date = Now.AddMilliseconds(CInt(strSerPortTimeout))
        Try
            Out(ControlReg, &H4)
            Do While Now < dtEnd
                If (Inp(StatusReg) And &H40) = 0 Then
                    wait(5)
                Else
                    intByte = Inp(LPTAddress)
                    strReply &= Chr(intByte)
                    If intByte = 10 Then Exit Do
                End If
            Loop
        Catch ex As Exception
        End Try
        If strReply = "" Then strCmdStatus = "Fail"
        Return strReply
    End Function

    ''' <summary>
    ''' Collects the bytes the programmer sends until it stays silent for 500 ms.
    ''' </summary>
    Public Function LPTPortReadOData() As Byte()
        Dim lstData As New List(Of Byte)
        Dim dtQuiet As Date = Now.AddMilliseconds(500)
        Out(ControlReg, &H4)
        Do While Now < dtQuiet
            If (Inp(StatusReg) And &H40) <> 0 Then
                lstData.Add(CByte(Inp(LPTAddress)))
                dtQuiet = Now.AddMilliseconds(500)
            End If
        Loop
        Return lstData.ToArray()
    End Function

    ''' <summary>
    ''' Sends the load command held in strCmd and then the data over the LPT port.
    ''' </summary>
    Public Sub LPTPortWriteIData(ByVal pointFile As Byte())
        LPTPortWrite(strCmd, 3)
        If strCmdStatus = "Fail" Then Exit Sub
        Try
            For Each b As Byte In pointFile
                Out(LPTAddress, b)
            Next
        Catch ex As Exception
            strCmdStatus = "Fail"
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Shows the sum, CRC-32, CRC-16, Fluke signature and XOR of the input file as binary. A file
    ''' that the IO format's converter cannot read sets strCmdStatus to "Fail". JEDEC (91, 92) has
    ''' its own pass, GetJEDECFileSumcheck.
    ''' </summary>
    Public Sub GetInputFileCkSum(ByVal pointFile As Byte(), ByVal strFormat As String)
        Dim binData As Byte()
        strCmdStatus = "Pass"
        If strFormat = "91" Or strFormat = "92" Then Exit Sub
        binData = ConvertArrays_To_16(strFormat, pointFile)
        If bNonzeroInputFileCancel Then Exit Sub
        If strCmdStatus = "Format Not Supported" Or binData Is Nothing OrElse binData.Length = 0 Then
            strCmdStatus = "Fail"
            Exit Sub
        End If
        GetBinaryFileSumcheck("16", binData.Length, binData)
    End Sub

    ''' <summary>
    ''' Reads the UniFamily system configuration into frmSysConf and shows it.
    ''' </summary>
    Public Sub GetUniSite_Syst_Config(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim strFields() As String
        Dim intMask As Integer
        ReDim UniPrevSysConfigStates(5)
        Send_CommPort("B8]", "Short")
        If strCmdStatus = "Fail" Then Exit Sub
        strFields = Split(Strings.Left(strRead, Len(strRead) - 2) & ",,,,,,,,,", ",")
        With frmSysConf
            .txtRomVer.Text = txtVersion.Text
            .txtSysDiskVer.Text = strFields(0)
            .txtAlgDiskVer.Text = strFields(1)
            .txt64kBanks.Text = strFields(2)
            .txtPinDrvrs.Text = strFields(3)
            .txtPSMMod.Text = strFields(4)
            .txtFSMMod.Text = strFields(5)
            .txtPPIBase.Text = strFields(6)
            .txtPrgmType.Text = strFields(7)
            .txtSystemID.Text = strFields(8)
            .txtSocketAdap.Text = strFields(9)
        End With
        Send_CommPort("2A]", "Short")
        If strCmdStatus = "Fail" Then Exit Sub
        intMask = Convert.ToInt32(Strings.Left(strRead, Len(strRead) - 2), 16)
        UniPrevSysConfigStates(0) = (intMask And 1) <> 0
        UniPrevSysConfigStates(1) = (intMask And 2) <> 0
        UniPrevSysConfigStates(2) = (intMask And 64) <> 0
        UniPrevSysConfigStates(3) = (intMask And 8) <> 0
        Send_CommPort("03]", "Short")
        If strCmdStatus = "Fail" Then Exit Sub
        UniPrevSysConfigStates(4) = Strings.Left(strRead, 1) = "1"
        Send_CommPort("24]", "Short")
        If strCmdStatus = "Fail" Then Exit Sub
        UniPrevSysConfigStates(5) = Strings.Left(strRead, 1) = "1"
        frmSysConf.Show()
    End Sub

    ''' <summary>
    ''' Reads the programmer's RAM in the IO format set into OutputData (as binary) and, unless
    ''' No File is checked, saves it to the file chosen in SaveFile. Logic devices save the fuse map.
    ''' </summary>
    Public Sub btnCreateFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCreateFile.Click
        Dim bNoFile As Boolean = chkNoFile.Checked Or bchkNoFile
        Dim strFormat As String = Strings.Left(txtIOFormat.Text, 2)
        Dim strXferFormat As String = strFormat
        Dim lstData As New List(Of Byte)
        Dim rawData As Byte()
        bchkNoFile = False
        If TypeOf sender Is Button Then btn = CType(sender, Button) Else btn = btnCreateFile
        bFuseMap = LogicDevice
        If LogicDevice Then
            SaveFuseMap("1")
            Exit Sub
        End If
        ' SaveFile asks the programmer's sum of the range set, so the range is set first; it is set
        ' again after, as SaveFile may leave another (UniPak2 64K segments, Ford).
        MemoryParameters()
        If strCmdStatus = "Fail" Then WaitMsg("Off") : Exit Sub
        If Not bNoFile Then
            SaveFile(0)
            If strFileStatus = "Cancel" Then Exit Sub
            MemoryParameters()
            If strCmdStatus = "Fail" Then WaitMsg("Off") : Exit Sub
        End If
        start_time = Now
        ' The programmer sends in the format that Load File sends it (btnLoadFile_Click).
        If strModel = "Stag3000" Then
            strFormat = Strings.Left(txtIOFormat.Text, 1)
            strXferFormat = If(strFormat = "Z", "A", If(strFormat = "X", "7", strFormat))
        ElseIf strFormat = "16" AndAlso Not bUniFamily AndAlso InStr(strModel, "XPRO1") = 0 Then
            strXferFormat = "10"
            If strModel = "201" Or strModel = "280" Or strModel = "Model 60" Then strXferFormat = "87"
            If strModel = "Minato1866" Then strXferFormat = "07"
            If strModel = "Minato1890A" Then strXferFormat = "0C"
            If strModel = "Digelec804-5" Then strXferFormat = "31"
        End If
        InitializeForFiletransfer(strXferFormat)
        If strCmdStatus = "Fail" Then WaitMsg("Off") : Exit Sub
        strWaitMsg = "Reading RAM..." & vbCrLf
        WaitMsg("On")
        strCmd = "O" & vbCr
        If strModel = "Minato1866" Or strModel = "Minato1890A" Then
            strCmd = "P" & txtStartRAMAddr.Text & "," & Hex(Convert.ToInt32(txtStartRAMAddr.Text, 16) + Convert.ToInt32(txtBlockSize.Text, 16) * Math.Max(intWordSize \ 8, 1) - 1) & vbCr
        End If
        frmSerMon.rtbSend.Text = Format_for_TextDisplay(strCmd) & vbCrLf & frmSerMon.rtbSend.Text
        Try
            If bLPTport Then
                LPTPortWrite(strCmd, 3)
                lstData.AddRange(LPTPortReadOData())
            Else
                SerialPort1.DiscardInBuffer()
                SerialPort1.Write(strCmd)
                wait(300)
                Dim buf(4095) As Byte
                Do While SerialPort1.BytesToRead > 0
                    Dim intCount As Integer = SerialPort1.Read(buf, 0, Math.Min(buf.Length, SerialPort1.BytesToRead))
                    lstData.AddRange(buf.Take(intCount))
                    txtBytesFromRam.Text = lstData.Count.ToString("#,0")
                    Application.DoEvents()
                    If SerialPort1.BytesToRead = 0 Then wait(500)
                Loop
            End If
        Catch ex As Exception
            WaitMsg("Off")
            MsgBox("Unable to read data from Programmer. Will abort!" & vbCrLf & ex.Message, CriticalOKOnly, "Create File from RAM")
            strCmdStatus = "Fail"
            Exit Sub
        End Try
        ' The Minato and XPRO1 send the data alone, with no ">" CR LF after it.
        If strModel <> "Minato1866" AndAlso strModel <> "Minato1890A" AndAlso InStr(strModel, "XPRO1") = 0 AndAlso _
           lstData.Count >= 3 AndAlso lstData(lstData.Count - 3) = Asc(">") AndAlso lstData(lstData.Count - 1) = 10 Then
            lstData.RemoveRange(lstData.Count - 3, 3)
            frmSerMon.rtbReceive.Text = ">" & Cr & Lf & vbCrLf & frmSerMon.rtbReceive.Text
        End If
        ' The Stag3000 ends with its status CR LF "00" CR LF ">", as frmHexEdit.3.vb drops it.
        If strModel = "Stag3000" AndAlso lstData.Count >= 7 AndAlso lstData(lstData.Count - 1) = Asc(">") Then lstData.RemoveRange(lstData.Count - 7, 7)
        ' The Minato1866 answers a first line up to DC2 before the data, as frmHexEdit.3.vb reads it.
        If strModel = "Minato1866" AndAlso lstData.Contains(18) Then lstData.RemoveRange(0, lstData.IndexOf(18) + 1)
        rawData = lstData.ToArray()
        frmSerMon.rtbReceive.Text = "{" & CStr(rawData.Length) & " bytes}" & vbCrLf & frmSerMon.rtbReceive.Text
        ' A programmer that refuses the output answers "F" CR LF; "X" asks its error code, as Load File does.
        If rawData.Length = 3 AndAlso rawData(0) = Asc("F") AndAlso rawData(1) = 13 Then
            WaitMsg("Off")
            Send_CommPort("X", "Short")
            ErrorFind(strRead)
            strCmdStatus = "Fail"
            Exit Sub
        End If
        OutputData = ConvertArrays_To_16(strXferFormat, rawData)
        If strCmdStatus = "Not Found" Or strCmdStatus = "Fail" Then WaitMsg("Off") : Exit Sub
        If strXferFormat <> strFormat Then rawData = OutputData
        txtBytesFromRam.Text = rawData.Length.ToString("#,0")
        WaitMsg("Off")
        If bNoFile Then Exit Sub
        My.Computer.FileSystem.WriteAllBytes(strFileName, rawData, False)
        stop_time = Now
        elapsed_time = stop_time.Subtract(start_time)
        Beep2()
        If chkShowInfo.Checked Then
            MsgBox("Saved..." & vbCrLf & strFileName & vbCrLf & CStr(rawData.Length) & " Bytes in " & _
                   elapsed_time.TotalSeconds.ToString("0.0") & " seconds!", InfoOKOnly, "Create File from RAM")
        End If
    End Sub

    ''' <summary>
    ''' An "LPTn 0xADDR" item sets the LPT base address. comport is left to the connection test,
    ''' which sets it to the port it connects on.
    ''' </summary>
    Private Sub lbxCOMMPort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbxCOMMPort.Click
        Dim strFullCommPortName As String = CStr(lbxCOMMPort.SelectedItem)
        If strFullCommPortName = "" Then Exit Sub
        If InStr(strFullCommPortName, "LPT") <> 0 AndAlso InStr(UCase(strFullCommPortName), "0X") <> 0 Then
            intLPTAddr = Convert.ToInt32(Mid(strFullCommPortName, InStr(UCase(strFullCommPortName), "0X") + 2), 16)
        End If
    End Sub

    Private Sub btnShowMore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShowMore.Click
        If grpMore.Visible = False Then
            grpMore.Visible = True
            btnShowMore.Text = "Hide More ▼"
            If grpExtras.Visible = False Then
                Me.Size = New Size(MoreWt, MoreHt)
                btnShowExtras.Text = "Show Extras  ►"
            End If
        Else
            grpMore.Visible = False : grpExtras.Visible = False
            btnShowMore.Text = "Show More ▼"
            btnShowExtras.Text = "Show ALL ▼ ►"
            Me.Size = New Size(MainWt, MainHt)
        End If
    End Sub

    ''' <summary>
    ''' Clears the selected IC so that a new model and device start from blank fields.
    ''' </summary>
    Private Sub btnClrIC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClrIC.Click
        txtCompany.Text = "" : txtPartNumber.Text = "" : txtFam_Pin.Text = ""
        txtBlockSize.Text = "" : txtWordSize.Text = "" : txtAdapter.Text = ""
        txtPackage.Text = "" : txtVer.Text = "" : txtRAMCS2.Text = ""
        txtRAMCS.Text = "SumChk" : txtBlankCheck.Text = "" : txtVerifyDev.Text = ""
        txtIllegalBitTest.Text = "" : txtDevID.Text = ""
        bFam_Pin_Current = False
    End Sub

End Class
