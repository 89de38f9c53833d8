Partial Public Class frmMainMenu
    Inherits System.Windows.Forms.Form

#Region "Opening windows"

    ''' <summary>
    ''' frmModel sets strModel; a new model is then applied as GetSettings applies a saved one.
    ''' </summary>
    Private Sub btnSelectProg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectProg.Click
        Dim strOldModel As String = strModel
        frmModel.ShowDialog()
        If strModel <> strOldModel Then ConfigForModel() : btnLstPorts_Click(sender, e)
    End Sub

    ''' <summary>
    ''' frmHandshake only hides when closed, so it is shown again rather than tested for a handle.
    ''' </summary>
    Private Sub btnHandshake_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHandshake.Click
        frmHandshake.Show()
        frmHandshake.BringToFront()
    End Sub

    Private Sub btnEditLPT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditLPT.Click
        If frmLPT_Edit.IsHandleCreated Then
            frmLPT_Edit.WindowState = FormWindowState.Normal
            frmLPT_Edit.BringToFront()
        Else
            frmLPT_Edit.Show()
        End If
    End Sub

    ''' <summary>
    ''' The shared flag tells btnIOP_Click that the translate form is open; its Closing clears it.
    ''' </summary>
    Private Sub btnXlateFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnXlateFile.Click
        bfrmXlateFormOpen = True
        If frmXlateFormat.IsHandleCreated Then
            frmXlateFormat.WindowState = FormWindowState.Normal
            frmXlateFormat.BringToFront()
        Else
            frmXlateFormat.Show()
        End If
    End Sub

    Private Sub btnSplitShuffle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSplitShuffle.Click
        btn = CType(sender, Button)
        If Not PreConnectionTests() Then Exit Sub
        If frmRAMSplitShuffle.IsHandleCreated Then
            frmRAMSplitShuffle.WindowState = FormWindowState.Normal
            frmRAMSplitShuffle.BringToFront()
        Else
            frmRAMSplitShuffle.Show()
        End If
    End Sub

    ''' <summary>
    ''' The device lists take a while to load; frmUniFamICDetail's Load puts the cursor back.
    ''' </summary>
    Private Sub btnUniFamICs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUniFamICs.Click
        If frmUniFamICDetail.IsHandleCreated Then
            frmUniFamICDetail.WindowState = FormWindowState.Normal
            frmUniFamICDetail.BringToFront()
        Else
            Me.Cursor = Cursors.WaitCursor
            frmUniFamICDetail.Show()
        End If
    End Sub

    ''' <summary>
    ''' Logic devices show the fuse map (SaveFuseMap shows it when btn is btnViewRAM); memory
    ''' devices open the hex editor, which restores this button's caption and enables it on closing.
    ''' </summary>
    Private Sub btnViewRAM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewRAM.Click
        btn = btnViewRAM
        If Not PreConnectionTests() Then Exit Sub
        If LogicDevice Then
            SaveFuseMap("1")
            Exit Sub
        End If
        btnViewRAM.Text = "Please" & vbCrLf & "Wait"
        btnViewRAM.ForeColor = Color.Red
        btnViewRAM.Enabled = False
        frmHexEdit.Show()
    End Sub

#End Region

#Region "Programmer commands"

    ''' <summary>
    ''' "RAM SmCk" gets the RAM sum as btnChkSum does (txtRAMCS_TextChanged copies it here). "Show
    ''' Notes" (UniFamily, Series 1000, PSX500/1000) shows the footnotes whose key is in txtRAMCS2.
    ''' </summary>
    Private Sub btnChkSum2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChkSum2.Click
        If btnChkSum2.Text = "Show Notes" Then
            frmDeviceNotes.Close()
            frmDevSelect.FootnoteFind(txtRAMCS2.Text)
        Else
            btnChkSum_Click(sender, e)
        End If
    End Sub

    Private Sub txtRAMCS_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRAMCS.TextChanged
        If btnChkSum2.Text <> "Show Notes" Then txtRAMCS2.Text = txtRAMCS.Text
    End Sub

    ''' <summary>
    ''' The programmer's memory test (GetRAMSize), shown with the UniFamily system test message.
    ''' </summary>
    Private Sub btnSelfTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelfTest.Click
        If Not bUniFamily Then
            Beep2()
            MsgBox("For UniFamily programmer only! Will Abort.", CriticalOKOnly, "UniFamily Only")
            Exit Sub
        End If
        If bConnectionEstablished = False Then
            Beep2()
            MsgBox("Must establish connection first! Will Abort.", CriticalOKOnly, "No Connection Established")
            Exit Sub
        End If
        btn = btnSelfTest
        frmUniSysTest.Show()
        Application.DoEvents()
        GetRAMSize()
        frmUniSysTest.Close()
        Beep2()
        If chkShowInfo.Checked And strCmdStatus <> "Fail" Then MsgBox("Programmer RAM: " & txtRAMSize.Text, InfoOKOnly, "Self Test")
    End Sub

    ''' <summary>
    ''' After a reboot the link is made again; with Auto Poll checked the connection test waits for
    ''' the programmer to answer (see the boot disc hint of btnTestCOMMPort_Click).
    ''' </summary>
    Private Sub btnUsiteReboot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUsiteReboot.Click
        If Not bUniFamily Then
            Beep2()
            MsgBox("For UniFamily programmer only! Will Abort.", CriticalOKOnly, "UniFamily Only")
            Exit Sub
        End If
        btnCloseSerial_Click(sender, e)
        btnTestCOMMPort_Click(sender, e)
    End Sub

    ''' <summary>
    ''' "49]" hands the serial connector to a terminal, as frmSendCmd does.
    ''' </summary>
    Private Sub btnTerminal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTerminal.Click
        btn = btnTerminal
        If Not PreConnectionTests() Then Exit Sub
        Send_CommPort("49]", "Short")
        If strCmdStatus = "Fail" Then Exit Sub
        'important to close .NET Serial Port first
        btnCloseSerial_Click(sender, e)
        MsgBox("Switched to Terminal Mode!" & vbCrLf & _
            "Open terminal application configured for" & vbCrLf & _
            "same COM port and Baud rate as PL2260+." & vbCrLf & vbCrLf & _
            "To return to PL2260+..." & vbCrLf & _
            "a. Use terminal 'Remote control' command," & vbCrLf & _
            "b. Make terminal app relinquish COM port (exit the app?), and" & vbCrLf & _
            "c. Depending on changes made during terminal operation," & vbCrLf & _
            "   may need to reuse PL2260+ 'Make/Test Connection' button.", _
            InfoOKOnly, "Terminal Operation")
    End Sub

    ''' <summary>
    ''' Closes the port and marks the link down, so a new connection test is needed.
    ''' </summary>
    Private Sub btnCloseSerial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCloseSerial.Click
        If SerialPort1.IsOpen Then SerialPort1.Close()
        bConnectionEstablished = False
        comport = ""
        EnableDisableButtons("False")
        btnTestCOMMPort.BackColor = Color.LightGreen
        Beep2()
    End Sub

    ''' <summary>
    ''' Programmer RAM to a file on the PC, as Create File does.
    ''' </summary>
    Private Sub btnUpload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpload.Click
        btn = btnUpload
        If Not PreConnectionTests() Then Exit Sub
        btnCreateFile_Click(sender, e)
    End Sub

    ''' <summary>
    ''' A file on the PC to programmer RAM, as Load File does.
    ''' </summary>
    Private Sub btnDnLd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDnLd.Click
        btn = btnDnLd
        If Not PreConnectionTests() Then Exit Sub
        btnLoadFile_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Warm-starts the programmer with ";", the command FillRAM sends first.
    ''' </summary>
    Private Sub btnRestart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRestart.Click
        btn = btnRestart
        If Not PreConnectionTests() Then Exit Sub
        Send_CommPort(";", "Short")
        If strCmdStatus = "Fail" Then Exit Sub
        Beep2()
    End Sub

#End Region

#Region "Files and checks"

    ''' <summary>
    ''' Swaps each byte pair of the data file (as frmRAMSplitShuffle swaps RAM bytes) and saves the
    ''' result beside it with "-Endian" added to the name.
    ''' </summary>
    Private Sub btnEndian_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEndian.Click
        Dim bytData() As Byte
        If chkSameFile.Checked = True Then
            strFileName = txtDataFile.Text
        Else
            OpenFile("0")
            If strFileStatus = "Cancel" Then Exit Sub
        End If
        Try
            bytData = My.Computer.FileSystem.ReadAllBytes(strFileName)
        Catch ex As Exception
            Beep2()
            MsgBox("File not found or unavailable! Perhaps already in use.", CriticalOKOnly, "File Not Acquired")
            Exit Sub
        End Try
        For i As Integer = 0 To bytData.Length - 2 Step 2
            Dim b As Byte = bytData(i)
            bytData(i) = bytData(i + 1)
            bytData(i + 1) = b
        Next
        strFileName = IO.Path.Combine(IO.Path.GetDirectoryName(strFileName), _
            IO.Path.GetFileNameWithoutExtension(strFileName) & "-Endian" & IO.Path.GetExtension(strFileName))
        My.Computer.FileSystem.WriteAllBytes(strFileName, bytData, False)
        Beep2()
        If chkShowInfo.Checked Then MsgBox("Saved..." & vbCrLf & strFileName, InfoOKOnly, "Swap Endian")
    End Sub

    Private Sub btnNotepad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNotepad.Click
        OpenWithNotepad(txtDataFile.Text)
    End Sub

    Private Sub btnOpenCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpenCalc.Click
        OpnExternalApp("\System32\calc.exe", "")
    End Sub

    ''' <summary>
    ''' Load File with bchkNoXfer set reads the file and shows its sums and CRCs, then stops before
    ''' anything is sent.
    ''' </summary>
    Private Sub btnCRC32Input_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCRC32Input.Click
        bchkNoXfer = True
        Try
            btnLoadFile_Click(sender, e)
        Finally
            bchkNoXfer = False
        End Try
    End Sub

    ''' <summary>
    ''' Create File with bchkNoFile set reads programmer RAM into OutputData without saving it.
    ''' </summary>
    Private Sub btnCRC32Output_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCRC32Output.Click
        btn = btnCRC32Output
        If Not PreConnectionTests() Then Exit Sub
        OutputData = Nothing
        bchkNoFile = True
        btnCreateFile_Click(sender, e)
        If strCmdStatus = "Fail" OrElse OutputData Is Nothing Then Exit Sub
        GetBinaryFileSumcheck("16", OutputData.Length, OutputData)
        Beep2()
    End Sub

    Private Sub btnAboutCRC32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAboutCRC32.Click
        Beep2()
        MsgBox("CRC32 Srch looks up the CRC32 entered (0x + 8 hex digits) or, with 'Title'" & vbCrLf & _
               "checked, a title, in crc32Mame-1st-Half.txt and crc32Mame-2nd-Half.txt" & vbCrLf & _
               "and in the user's *.CRC files in:" & vbCrLf & strUserSettingsDir & vbCrLf & vbCrLf & _
               "It shows the IC and game each match belongs to.", InfoOKOnly, "About CRC32 Search")
    End Sub

#End Region

#Region "Fields"

    ''' <summary>
    ''' A file dragged onto the form or the data file field takes the data file's place.
    ''' </summary>
    Private Sub frmMainMenu_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragEnter, txtDataFile.DragEnter
        Dim s() As String = CType(e.Data.GetData(DataFormats.FileDrop), String())
        If s Is Nothing Then
            e.Effect = DragDropEffects.None
            Exit Sub
        End If
        e.Effect = DragDropEffects.Copy
        txtDataFile.Text = s(0)
    End Sub

    Private Sub txtDataFile_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles txtDataFile.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' A left-drag from the field drags the data file path as text.
            txtDataFile.DoDragDrop(txtDataFile.Text, DragDropEffects.Copy)
        End If
    End Sub

    ''' <summary>
    ''' Byte counts open in the converter, as the block size does.
    ''' </summary>
    Private Sub txtBytes_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBytesFromRam.DoubleClick, txtBytesToRam.DoubleClick, txtFileBytes.DoubleClick
        frmConversion.txtDecimal.Text = Replace(CType(sender, TextBox).Text, ",", "")
        frmConversion.Show()
    End Sub

    Private Sub txtCRC32_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCRC32.KeyPress
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            btnCRC_Chk_Click(sender, e)
        End If
    End Sub

    Private Sub txtDevID_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDevID.KeyDown
        ' Key code 13 is Enter.
        If e.KeyCode = 13 Then txtDevID_DoubleClick(sender, e)
    End Sub

    ''' <summary>
    ''' Same hex-only filter as txtBlockSize; the family/pinout code also takes its "/".
    ''' </summary>
    Private Sub txtHexCode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCompany.KeyPress, txtPartNumber.KeyPress, txtFillHex.KeyPress, txtFam_Pin.KeyPress
        If e.KeyChar = "/"c AndAlso sender Is txtFam_Pin Then Exit Sub
        If Not ("1234567890ABCDEF").Contains(Char.ToUpper(e.KeyChar)) AndAlso e.KeyChar <> vbBack Then
            e.Handled = True
            Beep2()
        End If
    End Sub

    Private Sub txtError_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtError.DoubleClick
        ErrorFind(txtError.Text)
    End Sub

    ''' <summary>
    ''' The message box styles that frmMainMenu_Load sets under Mute; Beep2 reads the box itself.
    ''' </summary>
    Private Sub chkMute_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkMute.CheckedChanged
        If chkMute.Checked Then
            CriticalOKOnly = MsgBoxStyle.Exclamation
            InfoOKOnly = MsgBoxStyle.Information + MsgBoxStyle.Question
        Else
            CriticalOKOnly = MsgBoxStyle.Critical
            InfoOKOnly = MsgBoxStyle.Information
        End If
    End Sub

#End Region

End Class
