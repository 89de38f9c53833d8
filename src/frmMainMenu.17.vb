' Runs the main form's programmer operations: the illegal bit test, RAM clear and fill, the error
' code query and settings reload, plus the helper dialogs, port and baud selection, and enabling
' of the operation buttons. Each operation picks a command string from strModel and LogicDevice,
' sends it through Send_CommPort, then reads the shared strCmdStatus, where "Fail" ends the
' operation. btn records the button that started an action, and EnableDisableButtons reads it to
' decide whether btnGetSettings stays usable. FillRAM clears bRAMcleared on entry and sets it only
' after a good send, so the clear and fill handlers must check it after the call to decide whether
' to take a checksum.
Imports System.Windows.Forms
Imports Microsoft.VisualBasic.FileIO
Imports System.IO
Imports System.Security.Permissions
Imports System.Drawing
Imports System.Globalization.CultureInfo 'allows format currency for current culture
Imports System.Net.Mail
Imports System
Imports PL2260B_Plus.Module2260

Partial Public Class frmMainMenu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the illegal bit test once, or repeatedly while chkRepeat stays checked. The result box
    ''' shows "?" until a reply arrives and turns "OK" only for the expected prompt reply, or "FAIL"
    ''' when the send fails.
    ''' </summary>
    Private Sub btnIllegalBitTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIllegalBitTest.Click
        ' Recorded so EnableDisableButtons can tell which action was last started.
        btn = CType(sender, Button)

        txtIllegalBitTest.Text = "?"
        SendFamPinOut()

        Dim nLoop As Integer
        Dim showInfo As Boolean
        ' Memory parameters are sent only for non-logic devices, and never for the model excluded
        ' here; a failure there ends the test before the wait message is shown.
        If strModel <> "LogicPak" Then
            If Not LogicDevice Then
                MemoryParameters()
                If strCmdStatus = "Fail" Then Exit Sub
            End If
        End If
        sendchkID()
        If strCmdStatus = "Fail" Then Exit Sub
        strWaitMsg = "Illegal Bit Test in Progress..." & vbCrLf
        WaitMsg("On")
        start_time = Now
        ' The command depends on the model. One pair of models gets a setup command first and then
        ' always has the set size prefixed. Two others prefix it only when it is not 1. All others
        ' send the bare "T". For example, a set size of "4" on a prefixing model gives "4T".
        If strModel = "Series 1000" Or strModel = "PSX500/1000" Then
            'SERIES 1000 AND PSX-500/1000
            strCmd = "131]"
            Send_CommPort(strCmd, "Short")
            ' The wait message is already on here, so it must be turned off before leaving.
            If strCmdStatus = "Fail" Then
                WaitMsg("Off")
                Exit Sub
            End If
            strCmd = numSetSize.Text & "T"
        ElseIf (strModel = "280" OrElse strModel = "288") AndAlso numSetSize.Text <> "1" Then
            strCmd = numSetSize.Text & "T"
        Else
            strCmd = "T"
        End If

        nLoop = 0
        If chkRepeat.Checked Then
            txtRptCnt.Text = ""
            txtElapsedTime.Text = ""
            showInfo = chkShowInfo.Checked
            ' The info popup is switched off for the whole run so no message box blocks the loop;
            ' the saved value is restored at the end.
            chkShowInfo.Checked = False
            ' Timing restarts here, so the elapsed time in repeat mode counts from the first pass
            ' rather than from the setup sends.
            start_time = Now
            ' The only ways out are the user unchecking chkRepeat, which DoEvents lets through, or
            ' a failed send.
            Do While chkRepeat.Checked 'Print, but keep looping until Stop button is pressed
                Application.DoEvents()
                ' Pauses 200 ms between passes, so the reported time includes these pauses.
                wait(200)
                Send_CommPort(strCmd, "Long")
                If strCmdStatus = "Fail" Then Exit Do
                stop_time = Now
                elapsed_time = stop_time.Subtract(start_time)
                nLoop += 1
                ' The integer count is converted implicitly to text for the box.
                txtRptCnt.Text = nLoop
                txtElapsedTime.Text = elapsed_time.TotalSeconds.ToString("0.000")
                Application.DoEvents()
            Loop
        Else
            Send_CommPort(strCmd, "Long")
        End If
        stop_time = Now
        WaitMsg("Off")
        If strCmdStatus = "Fail" Then
            txtIllegalBitTest.Text = "FAIL"
        Else
            elapsed_time = stop_time.Subtract(start_time)
            ' "OK" needs the reply to be exactly ">" followed by a carriage return; any other
            ' successful reply leaves "?" in place.
            If strRead = ">" & vbCr Then txtIllegalBitTest.Text = "OK"
            Beep2()
            ' In repeat mode chkShowInfo was cleared above, so this message appears only for a
            ' single run.
            If chkShowInfo.Checked Then MsgBox("Device Illegal Bit Test in " & elapsed_time.TotalSeconds.ToString("0.0") & " seconds!", InfoOKOnly, "Device Illegal Bit Test")
        End If
        ' showInfo stays False on the single-run path, so this restores the box only after a
        ' repeat run.
        If showInfo Then chkShowInfo.Checked = True
    End Sub

    ''' <summary>
    ''' Clears programmer RAM with the fill value from txtFillHex, or with a fixed command for logic
    ''' devices. For the two remote models that cannot fill remotely, it gives manual instructions
    ''' instead, then collects whatever the programmer sent meanwhile and takes a checksum.
    ''' </summary>
    Private Sub btnClrRAM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClrRAM.Click
        btn = btnClrRAM
        If strModel = "Series 22" Or strModel = "Series 22A+FORD" Then 'SERIES 22 REMOTE
            Dim intResponse As MsgBoxResult
            intResponse = MsgBox("This Fill not possible remotely with Series 22. " & vbCrLf & vbCrLf & _
                                     "#1. Can fill 'FF' into RAM boundaries of selected IC by doing a 'READ IC' with no IC inserted." & vbCrLf & _
                                     "  - or -" & vbCrLf & _
                                     "#2. Can do from Programmer panel:" & vbCrLf & _
                                     "a. SELECT > A2 > FF [or any hex value] > START" & vbCrLf & _
                                     " (Watch panel for completion, then back to Remote Mode)" & vbCrLf & _
                                     "b. SELECT > F1 > START" & vbCrLf & vbCrLf & _
                                     "For #2, suggest click 'OK' after completion.", InfoOKOnly)
            If intResponse = MsgBoxResult.Cancel Then Exit Sub
            ' Opens the port if needed and gives the programmer 50 ms to deliver any pending
            ' output before checking for bytes.
            If Not SerialPort1.IsOpen Then SerialPort1.Open() 'prepare for receiving data on serial port
            wait(50)
            Dim strgResponse As String
            If SerialPort1.BytesToRead <> 0 Then
                strgResponse = ""
                strgResponse = SerialPort1.ReadExisting
                ' Line ends are swapped for the Cr and Lf values before display. Both monitor
                ' panes are prepended, so the newest traffic shows at the top.
                strgResponse = Replace(strgResponse, vbCr, Cr)
                strgResponse = Replace(strgResponse, vbLf, Lf)
                frmSerMon.rtbReceive.Text = strgResponse & vbCrLf & frmSerMon.rtbReceive.Text
                frmSerMon.rtbSend.Text = " -" & vbCrLf & frmSerMon.rtbSend.Text
                Application.DoEvents()
                btnChkSum_Click(sender, e)
            End If
            ' This path never goes through FillRAM, so the flag is set false here directly.
            bRAMcleared = False
        Else
            If strModel = "Model 60" And LogicDevice Then
                FillRAM("A2]" & vbCr & "1")
            ElseIf strModel = "LogicPak" Then
                FillRAM("FFA2]")
            ElseIf bUniFamily And LogicDevice Then
                FillRAM("128]")
            ElseIf strModel = "212" And LogicDevice Then
                FillRAM("128]")
            Else
                ' Prefixing "&H" lets IsNumeric accept only hex text. For example, "1F" passes as
                ' "&H1F", while "G1" is rejected before anything is sent.
                If Not IsNumeric("&H" & txtFillHex.Text) Then
                    MsgBox("Hex Fill is not valid hex number. Please correct.", CriticalOKOnly, "Invalid Hex Value")
                    Exit Sub
                End If
                If strModel = "Model 60" And Not LogicDevice Then
                    FillRAM("A2]" & vbCr & txtFillHex.Text)

                ElseIf strModel = "Stag3000" Then
                    ' Pads to two digits, so a fill of "F" is sent as "F0F".
                    FillRAM("F" & txtFillHex.Text.PadLeft(2, "0"))

                ElseIf InStr(strModel, "UniPak") <> 0 Then
                    FillRAM(txtFillHex.Text & "A2]")

                ElseIf strModel = "Minato1866" Or strModel = "Minato1890A" Then
                    Dim strt As Integer
                    ' txtBlockSize is read as hex, and the command carries the last address as
                    ' start + "," + end + "," + value. With block size "1000" (4096) and an 8-bit
                    ' word, the end is 4095, sent as "FFF". With a 16-bit word it is 4096 * 2 - 1
                    ' = 8191, sent as "1FFF".
                    strt = Convert.ToInt32(txtBlockSize.Text, 16) - 1
                    If intWordSize > 8 Then
                        strt = CInt(Convert.ToInt32(txtBlockSize.Text, 16) * (intWordSize / 8) - 1)
                    End If
                    FillRAM("F" & txtStartRAMAddr.Text & "," & Hex(strt) & "," & txtFillHex.Text)
                Else
                    If InStr(strModel, "XPRO1") <> 0 Then 'News Plus
                        FillRAM(txtFillHex.Text)
                    Else
                        FillRAM(txtFillHex.Text & "^")
                    End If
                End If
            End If
            ' bRAMcleared is true only when FillRAM reached its last steps, so a refused or failed
            ' fill stops here without a checksum.
            If Not bRAMcleared Then Exit Sub
            ' A checksum is taken only when the block size is known, matching the confirmation
            ' message FillRAM shows.
            If txtBlockSize.Text <> "" Then btnChkSum_Click(sender, e)
            Beep2()
        End If
    End Sub

    ''' <summary>
    ''' Fills programmer RAM with zeros, using the same per-model command layout as the clear
    ''' handler but with a fixed value, so no hex check is needed.
    ''' </summary>
    Private Sub btnFillRAM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFillRAM.Click
        btn = CType(sender, Button)
        If strModel = "Stag3000" Then
            FillRAM("F00")
        ElseIf strModel = "Minato1866" Or strModel = "Minato1890A" Then
            Dim strt As Integer
            ' Same end-address calculation as in btnClrRAM_Click, with the fill value fixed at
            ' "00".
            strt = Convert.ToInt32(txtBlockSize.Text, 16) - 1
            If intWordSize > 8 Then
                strt = CInt(Convert.ToInt32(txtBlockSize.Text, 16) * (intWordSize / 8) - 1)
            End If
            FillRAM("F" & txtStartRAMAddr.Text & "," & Hex(strt) & ",00")
        ElseIf strModel = "Digelec804-5" Then
            FillRAM("_")
        ElseIf InStr(strModel, "XPRO1") <> 0 Then
            FillRAM("00")
        ElseIf bUniFamily And LogicDevice Then
            FillRAM("028]")
        ElseIf strModel = "212" And LogicDevice Then
            FillRAM("028]")
        Else
            FillRAM("00^")
        End If
        If Not bRAMcleared Then Exit Sub
        If txtBlockSize.Text <> "" Then btnChkSum_Click(sender, e)
        Beep2()
    End Sub

    ''' <summary>
    ''' Sends one fill command and reports success through bRAMcleared. The flag is cleared first,
    ''' so every early exit leaves it false for the caller.
    ''' </summary>
    Private Sub FillRAM(ByVal strng As String)
        bRAMcleared = False
        If Not PreConnectionTests() Then Exit Sub
        txtRAMCS.Text = ""
        start_time = Now
        ' Most models first get a warm-start command. The two start,end,value models, the one
        ' model checked here and all logic devices skip it.
        strCmd = ";" 'Initialze warm-start programmer
        If Not strModel = "Stag3000" And Not LogicDevice _
            And Not strModel = "Minato1866" And Not strModel = "Minato1890A" Then
            Send_CommPort(strCmd, "Short")
            If strCmdStatus = "Fail" Then Exit Sub
        End If
        ' Models whose name contains this tag need an "F" sent ahead of the fill value itself.
        If InStr(strModel, "XPRO1") <> 0 Then Send_CommPort("F", "Short") 'News Plus
        strWaitMsg = "Filling RAM..." & vbCrLf
        WaitMsg("On")
        strCmd = strng
        Send_CommPort(strCmd, "Long")
        stop_time = Now
        WaitMsg("Off")
        If strCmdStatus = "Fail" Then Exit Sub
        elapsed_time = stop_time.Subtract(start_time)
        ' The confirmation popup appears only when a checksum will follow, since the callers take
        ' one only when txtBlockSize is filled; otherwise there is a one-second pause.
        If chkShowInfo.Checked And txtBlockSize.Text <> "" Then
            MsgBox("Filled Programmer RAM in " & elapsed_time.TotalSeconds.ToString("0.0") & " seconds!" & vbCrLf & _
                   "Will now get RAM checksum for confirmation.", InfoOKOnly, "Clear Programmer RAM")
        Else
            wait(1000)
        End If
        ' Set only after the send succeeded, the popup or pause finished, and before the beep.
        bRAMcleared = True
        Beep2()
    End Sub

    ''' <summary>
    ''' Asks the programmer for its error codes. Here a "Fail" status means errors were reported,
    ''' and the reply in strRead is shown; any other status means none were reported.
    ''' </summary>
    Private Sub btnErrorCodes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnErrorCodes.Click
        btn = CType(sender, Button)
        If Not PreConnectionTests() Then Exit Sub
        strCmd = "X"
        Send_CommPort(strCmd, "Short")
        If strCmdStatus = "Fail" Then
            txtError.Text = strRead
        Else
            Beep2()
            MsgBox("NO Errors reported by Programmer.", InfoOKOnly, "Get Error Code(s)")
            txtError.Text = ""
        End If
    End Sub

    Public Shared Function Exists(ByVal path As String) As Boolean 'For DEBUGGING only
    End Function

    ''' <summary>
    ''' Reloads the saved settings, then adjusts controls for logic versus memory devices.
    ''' </summary>
    Private Sub btnGetSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGetSettings.Click
        GetSaveSettings.GetSettings()
        btnDevID.Enabled = Not LogicDevice
        txtStartRAMAddr.Enabled = Not LogicDevice
        txtStartDevAddr.Enabled = Not LogicDevice
        Label11.Enabled = Not LogicDevice
        Label12.Enabled = Not LogicDevice
        ' This single-line If covers both statements after Then, so the 38400 option is disabled
        ' and unchecked together, only for models outside the listed four and the tagged family.
        If strModel <> "PSX500/1000" And strModel <> "Series 1000" And strModel <> "Stag3000" _
        AndAlso InStr(strModel, "XPRO1") = 0 Then rbtBaud38400.Enabled = False : rbtBaud38400.Checked = False
        ' Logic devices work with JEDEC files and fuse counts; memory devices work with binary
        ' images and a hex block size.
        If LogicDevice Then
            Label4.Text = "JEDEC"
            Label14.Text = "Fuses"
        Else
            Label4.Text = "Absolute Binary"
            Label14.Text = "Block Size Hex"
        End If
        Beep2()
    End Sub

    ''' <summary>
    ''' Uses the default form instance. Once its handle exists it is restored and raised instead of
    ''' shown again.
    ''' </summary>
    Private Sub btnCalculator_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalculator.Click
        If frmConversion.IsHandleCreated Then
            frmConversion.WindowState = FormWindowState.Normal
            frmConversion.BringToFront()
            Exit Sub
        End If
        frmConversion.Show()

    End Sub

    Private Sub txtDataFile_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDataFile.DoubleClick
        Dim intPos As Integer
        ' The folder part of txtDataFile becomes the dialog's start folder. Left keeps the
        ' trailing separator.
        intPos = InStrRev(txtDataFile.Text, IO.Path.DirectorySeparatorChar)
        Dim fdlg As New Windows.Forms.OpenFileDialog()
        strFileName = txtDataFile.Text
        fdlg.Title = "Select File to Open... (Use HOME key to display full filename.)"
        Try
            If intPos <> 0 Then

                strPath = Strings.Left(txtDataFile.Text, intPos)
                fdlg.InitialDirectory = strPath
            Else
                fdlg.InitialDirectory = "C:\"
            End If
            fdlg.Filter = "Binary Image|*.bin|JEDEC File|*.jed|Fuse Map|*.txt|All files (*.*)|*.*"
            ' FilterIndex is 1-based, so 4 selects "All files".
            fdlg.FilterIndex = 4 'initial file type
            fdlg.RestoreDirectory = True
            Dim intPosII As Integer
            intPosII = InStrRev(strFileName, IO.Path.DirectorySeparatorChar)
            ' Takes the name after the last separator. With none intPosII is 0 and the
            ' whole name is used. Mid tolerates the length running one past the end.
            fdlg.FileName = Mid(strFileName, intPosII + 1, Len(strFileName) - intPosII + 1)
            fdlg.Multiselect = True
            If fdlg.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                ' Opens the chosen file with the application associated with its type. With
                ' Multiselect on, only FileName, the first selection, is used.
                System.Diagnostics.Process.Start(fdlg.FileName) 'Open data file
            Else
                ' Cancelling is reported through strFileStatus.
                strFileStatus = "Cancel"
                Exit Sub 'give up opening a file and get back to computer
            End If
        Catch ex As Exception

            ' Errors from the dialog or from starting the file end up here and are shown to the
            ' user.
            Beep2()
            MsgBox("Unable to Find Path or Open File" & vbCrLf & ex.Message, CriticalOKOnly, "Display Previous Data Directory")
        End Try

    End Sub

    ''' <summary>
    ''' Same single-instance pattern as the calculator, and the sender is also recorded in btn.
    ''' </summary>
    Private Sub btnSendCmd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSendCmd.Click
        If frmSendCmd.IsHandleCreated Then
            frmSendCmd.WindowState = FormWindowState.Normal
            frmSendCmd.BringToFront()
        Else
            frmSendCmd.Show()
        End If
        btn = CType(sender, Button)
    End Sub

    ''' <summary>
    ''' Shows the application's version and folders. With DefaultButton2, pressing Enter picks No;
    ''' Yes opens a picker at the install folder and launches the chosen file.
    ''' </summary>
    Private Sub btnAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAbout.Click
        Dim Msg As String
        Dim intResponse As MsgBoxResult
        Msg = "Application " & Application.ProductName & ", Version " & Application.ProductVersion
        Msg = Msg & vbCrLf & strAuthor
        Msg = Msg & vbCrLf & vbCrLf & "PL2260+ is installed at ..." & vbCrLf & Application.StartupPath
        Msg = Msg & vbCrLf & vbCrLf & "AppData settrings are stored at ..." & vbCrLf & strAppDataPath
        Msg = Msg & vbCrLf & vbCrLf & "Yes to view files; No to close this message."
        Beep2()
        intResponse = MsgBox(Msg, QuestionYN + DefaultButton2, "About PL2260+")
        If intResponse <> MsgBoxResult.Yes Then Return
        Using fdlg As FileDialog = New OpenFileDialog
            fdlg.Title = "View PL2260+ Files"
            fdlg.InitialDirectory = Application.StartupPath
            fdlg.Filter = "All files (*.*)|*.*|All files (*.*)|*.*"
            fdlg.RestoreDirectory = True
            If fdlg.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                strFileName = fdlg.FileName
                System.Diagnostics.Process.Start(strFileName) 'Open folder
            End If
        End Using

    End Sub

    ''' <summary>
    ''' Keeps the two read options mutually exclusive. Setting the other box fires its handler,
    ''' which assigns this box the value it already has, so no further event is raised.
    ''' </summary>
    Private Sub chkSRead_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSRead.CheckedChanged
        chkLRead.Checked = Not chkSRead.Checked
    End Sub

    Private Sub chkLRead_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkLRead.CheckedChanged
        chkSRead.Checked = Not chkLRead.Checked
    End Sub

    ''' <summary>
    ''' Enabling the security fuse needs confirmation. Unchecking on cancel fires this handler again
    ''' with Checked false, which does nothing.
    ''' </summary>
    Private Sub chkSecFuse_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSecFuse.CheckedChanged
        If chkSecFuse.Checked Then
            Beep2()
            Dim intResponse As MsgBoxResult
            intResponse = MsgBox("Caution! This will enable the Security Fuse." & vbCrLf & vbCrLf & "Click 'OK' to proceed, or 'Cancel' to abort.", CriticalOKCancel, "Security Fuse")
            If intResponse <> MsgBoxResult.Ok Then chkSecFuse.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Both the unchecked and the newly checked radio button raise this event, so only the checked
    ''' one is handled, and only when a port has been chosen.
    ''' </summary>
    Private Sub BR_Checkedchanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim RB As RadioButton, intResponse As MsgBoxResult
        RB = CType(sender, RadioButton)
        If Not RB.Checked Then Exit Sub
        If comport = "" Then Exit Sub
        ' Nothing changes when the checked button already matches the port's rate. 57600 pairs
        ' with the 19200 button and 115200 with the 38400 button, the same mapping used when
        ' restoring below.
        If (SerialPort1.BaudRate = 19200 And rbtBaud19200.Checked) OrElse (SerialPort1.BaudRate = 9600 And rbtBaud9600.Checked) _
        OrElse (SerialPort1.BaudRate = 38400 And rbtBaud38400.Checked) OrElse (SerialPort1.BaudRate = 57600 And rbtBaud19200.Checked) _
        OrElse (SerialPort1.BaudRate = 115200 And rbtBaud38400.Checked) Then Exit Sub
        ' The user is asked only while a connection is up; otherwise the new selection simply
        ' stands.
        If bConnectionEstablished Then
            Beep2()
            intResponse = MsgBox("Selected Baud Rate has changed." & vbCrLf & vbCrLf & _
                                 "Yes - Use new Baud rate, and Connect now." & vbCrLf & _
                                 "No  - Use new Baud rate, but do not connect yet." & vbCrLf & _
                                 "Cancel - Cancel Baud rate change", _
                                  QuestionYNCancel + DefaultButton1, "Baud Rate Change")
            If intResponse = MsgBoxResult.Cancel Then
                ' Restores the button matching the port's current rate. The resulting event exits
                ' at the match check above, so it does not prompt again.
                Select Case SerialPort1.BaudRate
                    Case 9600
                        rbtBaud9600.Checked = True
                    Case 19200, 57600
                        rbtBaud19200.Checked = True
                    Case 38400, 115200
                        rbtBaud38400.Checked = True
                End Select
            ElseIf intResponse = MsgBoxResult.No Then
                ' Clears the chosen port and disables the operations, so they stay off until a new
                ' connection test.
                comport = ""
                EnableDisableButtons("False")
                Exit Sub
            ElseIf intResponse = MsgBoxResult.Yes Then
                ' Runs the connection test directly, passing Nothing for the event arguments.
                Call btnTestCOMMPort_Click(btnTestCOMMPort, Nothing)
            End If
        Else
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Tracks port selection. It enables the test button, and compares the new port with the one in
    ''' use to decide whether operations stay enabled.
    ''' </summary>
    Private Sub lbxCOMMPort_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles lbxCOMMPort.SelectedIndexChanged
        Dim bValue As Boolean
        If lbxCOMMPort.SelectedItem Is Nothing Then
            ' In VB a Nothing string compares equal to "", so later comport <> "" checks treat
            ' this as no port.
            comport = Nothing
            Exit Sub
        End If
        If txtPartNumber.Text <> "" Or strModel = "1Pak" Then
            btnTestCOMMPort.Enabled = True
        End If
        If comport <> "" Then 'map Baud rates if LPT port is changed
            bValue = True
            ' Baud rate options do not apply to an LPT port and are disabled while one is
            ' selected.
            If InStr(lbxCOMMPort.SelectedItem, "LPT") <> 0 Then bValue = False
            rbtBaud9600.Enabled = bValue
            rbtBaud19200.Enabled = bValue
            rbtBaud38400.Enabled = bValue
            ' Reselecting the port already in use restores the buttons if connected. A different
            ' port while connected disables them and highlights the test button in green.
            If comport = CStr(lbxCOMMPort.SelectedItem) Then 'if the port doesn't need to be changed...
                If bConnectionEstablished Then EnableDisableButtons("True")
                btnTestCOMMPort.BackColor = Color.PowderBlue
                Exit Sub
            ElseIf bConnectionEstablished Then
                Beep2()
                btnTestCOMMPort.BackColor = Color.LightGreen
                EnableDisableButtons("False")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Enables or disables all programmer operations, taking the state as "True" or "False" text
    ''' converted by CBool. The per-model overrides at the end run after the general assignment, so
    ''' they win either way: on "False", btnDevID or btnViewRAM can still end up enabled for their
    ''' models.
    ''' </summary>
    Private Sub EnableDisableButtons(ByVal state As String) 'Keep programmer functions from being accidently initiated
        Dim bstate As Boolean = CBool(state)
        btnSendFamPin.Enabled = bstate
        btnLoadDevice.Enabled = bstate
        btnCreateFile.Enabled = bstate
        btnLoadFile.Enabled = bstate
        btnProgDev.Enabled = bstate
        btnChkSum.Enabled = bstate
        btnChkSum2.Enabled = bstate
        btnBlankCheck.Enabled = bstate
        btnVerDev.Enabled = bstate
        btnClrRAM.Enabled = bstate
        btnErrorCodes.Enabled = bstate
        btnDevID.Enabled = bstate
        btnIllegalBitTest.Enabled = bstate
        btnFillRAM.Enabled = bstate
        btnViewRAM.Enabled = bstate
        btnUsiteReboot.Enabled = True
        btnUSiteSystCfg.Enabled = bstate
        btnSelfTest.Enabled = bstate
        btnSendCmd.Enabled = bstate
        btnSplitShuffle.Enabled = bstate
        btnCRC32Output.Enabled = bstate
        txtFillHex.Enabled = bstate
        btnTerminal.Enabled = bstate
        Try
            ' When disabling after one of these four actions, btnGetSettings is turned off.
            ' Disabling after any other button leaves it unchanged, and enabling, or having no
            ' recorded button, turns it back on.
            If Not bstate AndAlso btn IsNot Nothing Then
                If btn.Name = "btnLoadDevice" Then btnGetSettings.Enabled = False
                If btn.Name = "btnCreateFile" Then btnGetSettings.Enabled = False
                If btn.Name = "btnLoadFile" Then btnGetSettings.Enabled = False
                If btn.Name = "btnProgDev" Then btnGetSettings.Enabled = False
            Else
                btnGetSettings.Enabled = True
            End If
        Catch ex As Exception

        End Try

        If InStr(strModel, "XPRO1") <> 0 Then 'News Plus
            btnErrorCodes.Enabled = False
            btnIllegalBitTest.Enabled = False
            btnDevID.Enabled = True
        End If
        If strModel = "212" AndAlso LogicDevice Then
            btnDevID.Enabled = False
            btnViewRAM.Enabled = True
        End If
        If strModel = "Stag3000" Then
            btnIllegalBitTest.Enabled = False
            btnErrorCodes.Enabled = False
        End If
        If strModel = "Minato1866" Or strModel = "Minato1890A" Then
            btnIllegalBitTest.Enabled = False
            btnErrorCodes.Enabled = False
        End If
        If bFORD_Device Then
            btnSplitShuffle.Enabled = False
            btnSplitShuffle.Enabled = False
        End If
    End Sub

End Class
