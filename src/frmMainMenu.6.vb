' Main menu form that prepares the application when it loads and can poll automatically for a
' connection. Load sets the culture, scales window sizes to the screen, defines the shared
' message-box styles and text tokens, reloads saved settings, and restores the saved port and
' panel states. Shown may then try an automatic connection and, if that fails while auto-poll is
' checked, runs AutoPoll. AutoPoll keeps sending a status request over the serial or LPT port
' until a reply arrives, auto-poll is unchecked or the close flag is set, then hands off to the
' COMM port test. Closing offers to save the current set and sets the flag that ends the polling
' loop.
Imports System.Drawing.Color
Imports System.ComponentModel
Imports System.ComponentModel.Component
Imports System.ComponentModel.Container
Imports System.Drawing.Drawing2D
Imports System.Timers
Imports System.Math
Imports System.Globalization

Partial Public Class frmMainMenu
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Private d As Date
    Private c As Date

#End Region

    Private Sub frmMainMenu_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
    Handles Me.KeyDown
        ' Alt+1 and Alt+2 select settings set 1 or 2 and reload it at once. Any other Alt
        ' combination still runs the data-file check below.
        If e.Alt = True Then
            If e.Alt = True AndAlso e.KeyCode = Keys.D2 Then
                rbSet2.Checked = True
                Call GetSettings()
            ElseIf e.Alt = True AndAlso e.KeyCode = Keys.D1 Then
                rbSet1.Checked = True
                Call GetSettings()
            End If
            ' A data-file path saved as "DEFAULT" (in any letter case) is replaced with the user's
            ' Documents folder.
            If UCase(txtDataFile.Text) = "DEFAULT" Then _
                txtDataFile.Text = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        End If
    End Sub

    Private Sub frmMainMenu_Load( _
     ByVal sender As System.Object, ByVal e As System.EventArgs) _
     Handles MyBase.Load

        Me.Text = "PL2260+  V" & Application.ProductVersion & " - Main Menu"
        ' Any locale ID other than 1033 switches the culture to EN-US for this process only. The
        ' user is told about the switch only when chkShowInfo is checked.
        Locale = GetUserDefaultLCID()
        If Locale <> 1033 Then
            If chkShowInfo.Checked = True Then
                Call Beep2()
                MsgBox("Changing computer's country format to English (US)." & vbCrLf & "Change is not permanent - only affects this application" & vbCrLf & "until it is closed.", InfoOKOnly)
            End If
            Dim ci As CultureInfo = New CultureInfo("EN-US")
            Application.CurrentCulture = ci
        End If
        ' Scale factors compare the primary screen with a 2560x1600 layout. For example, 1280x800
        ' gives dw = dh = 0.5, so MainWt = 350, MainHt = 300, MoreHt = 448 and ExtraWt = 495.
        dw = Screen.PrimaryScreen.Bounds.Width / 2560
        dh = Screen.PrimaryScreen.Bounds.Height / 1600


        MainWt = CInt(dw * 700)
        MainHt = CInt(dh * 600)


        MoreWt = MainWt
        MoreHt = CInt(dh * 896)
        ExtraWt = CInt(dw * 990)
        ExtraHt = MoreHt
        intFrmExtrasSize = New Size(MainWt, MainHt)
        ' The rest of the form passes these shared style values to MsgBox. The mute option below
        ' may swap some of them.
        CriticalOKOnly = MsgBoxStyle.Critical : CriticalOKCancel = MsgBoxStyle.Critical + MsgBoxStyle.OkCancel
        InfoOKOnly = MsgBoxStyle.Information : InfoOKCancel = MsgBoxStyle.Information + MsgBoxStyle.OkCancel
        QuestionOKCancel = MsgBoxStyle.Question + MsgBoxStyle.OkCancel
        QuestionYN = MsgBoxStyle.Question + MsgBoxStyle.YesNo : QuestionYNCancel = MsgBoxStyle.Question + MsgBoxStyle.YesNoCancel
        ' Placeholder tokens stand in for control characters in the monitor text. VB names ignore
        ' case, so CR and LF used in AutoPoll are these same Cr and Lf values.
        Cr = "{cr}" : Lf = "{lf}" : Esc = "{esc}" : Tab = "{tab}" : Null = "{null}" : BkSp = "{bs}"
        ' Both timeouts are stored as strings, not numbers.
        strSerPortTimeout = "45000" : strSerPortTimeoutShort = "2500"
        strAppStartUpPath = Application.StartupPath
        Call Save_AppData()
        ' strUserSettingsDir is built from strAppDataPath, so it has to come after Save_AppData.
        strUserSettingsDir = strAppDataPath & IO.Path.DirectorySeparatorChar

        Call btnGetSettings_Click(sender, e)      'Load settings from previous time...
        Call ConfigForModel()
        Call btnGetSettings_Click(sender, e)      'Throw away setting that configure just did...

        If UCase(txtDataFile.Text) = "DEFAULT" Then _
            txtDataFile.Text = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        ' With mute on, the critical and info styles are replaced. The two OK/Cancel styles keep
        ' their values.
        If chkMute.Checked = True Then
            CriticalOKOnly = MsgBoxStyle.Exclamation
            InfoOKOnly = MsgBoxStyle.Information + MsgBoxStyle.Question
            CriticalOKCancel = CriticalOKCancel
            InfoOKCancel = InfoOKCancel
        End If

        Call EnableDisableButtons("False")

        'For LPT port configuration setting...
        Call ConfigFrm_For_DeviceType()
        Call btnLstPorts_Click(sender, e)

        Dim objRadio As System.Windows.Forms.RadioButton
        Dim CTL As System.Windows.Forms.Control

        ' BR_Checkedchanged is attached to every radio button in grpComm. As a result, any code
        ' that changes a baud button, including AutoPoll, raises it.
        For Each CTL In grpComm.Controls
            If TypeOf CTL Is RadioButton Then
                objRadio = CType(CTL, System.Windows.Forms.RadioButton)
                AddHandler objRadio.CheckedChanged, AddressOf BR_Checkedchanged 'Baud rate settings
            End If
        Next

        Dim i As Int32
        ' The loop has no early exit, so if the saved port appears more than once, the last match
        ' stays selected. Its click handler runs once for each match.
        For i = 0 To lbxCOMMPort.Items.Count - 1
            If CStr(lbxCOMMPort.Items(i)) = strSavedCommPort Then
                lbxCOMMPort.SelectedIndex = i
                Call lbxCOMMPort_Click(Nothing, Nothing)
            End If
        Next i

        ' InStr returns 0 when the text is not found, and Nothing compares as 0. Any position of
        ' "XPRO1" in the model name therefore enables 38400 baud.
        If InStr(strModel, "XPRO1") <> Nothing Then rbtBaud38400.Enabled = True

        ' The show buttons toggle their panels, so each is clicked only when the saved state
        ' differs from what is visible.
        If grpExtrasState = True And grpExtras.Visible = False Then Call btnShowExtras_Click(Nothing, Nothing)
        If grpExtrasState = False And grpExtras.Visible = True Then Call btnShowExtras_Click(Nothing, Nothing)

        If grpMoreState = True And grpMore.Visible = False Then Call btnShowMore_Click(Nothing, Nothing)
        If grpMoreState = False And grpMore.Visible = True Then Call btnShowMore_Click(Nothing, Nothing)

        If chkAutoPoll.Checked = True Then bInitialAutoPollState = True

    End Sub


    Private Sub frmMainMenu_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        'Autoconnect possibility...
        If CStr(lbxCOMMPort.SelectedItem) <> "" And bAutoConnect = True Then
            Call btnTestCOMMPort_Click(sender, e)
        End If
        ' The automatic connection is tried once at most. If AutoPoll runs below, the flag is set
        ' back to True for its duration.
        bAutoConnect = False 'Only tried once so don't confuse enabling and disabling procedures inside AutoPoll

        ' Polling starts only if a port is selected, auto-poll is checked and the first attempt
        ' did not connect.
        If CStr(lbxCOMMPort.SelectedItem) <> "" AndAlso chkAutoPoll.Checked = True AndAlso _
           bConnectionEstablished = False Then
            bAutoConnect = True
            btnTestCOMMPort.Visible = False             'Prevents user input to Btn while On, else it messes with code
            txtPollingActive.Visible = True
            Call AutoPoll()
            txtPollingActive.Visible = False            'In polling function, visible is false upon exit of procedure
            btnTestCOMMPort.Visible = True
        End If

    End Sub


    ''' <summary>
    ''' Polls the selected port until a device answers, then unchecks auto-poll and runs the normal
    ''' COMM port test. Each pass flashes the indicator, sends a status request only when the line
    ''' signals ready, waits 500 ms and reads. Any failed step restarts the pass instead of ending
    ''' the loop.
    ''' </summary>
    Private Sub AutoPoll()

        Dim dataRead As String = ""
        Dim X As Integer
        Dim SpeedSetting As String
        Dim ColorOnOff As Color
        Dim LPTInput As Int32
        Dim readtimeout As Integer

        ColorOnOff = txtPollingActive.ForeColor  ' Initializes the flashing variables
        SpeedSetting = ""

        ' Remembers the user's chosen speed so the baud button can be put back after the speed
        ' search below.
        If rbtBaud9600.Checked = True Then SpeedSetting = "9600"
        If rbtBaud19200.Checked = True Then SpeedSetting = "19200"
        If rbtBaud38400.Checked = True Then SpeedSetting = "38400"

        bLPTport = False
        If InStr(lbxCOMMPort.SelectedItem, "LPT") <> Nothing Then
            bLPTport = True
            LPTAddress = intLPTAddr
            StatusReg = intLPTAddr + 1
            ControlReg = intLPTAddr + 2
        Else
            Call CommPortSetup()
            ' The current read timeout is saved after CommPortSetup so it can be restored once a
            ' reply arrives.
            readtimeout = SerialPort1.ReadTimeout
        End If

        start_time = Now '"Now" is present time which starts the time period

        ' X counts passes. On every sixth pass the elapsed time is logged and, for the Uni family,
        ' the baud rate alternates between 9600 and 19200. This lets a device answer at either
        ' speed.
        X = 0       'Counts the number of flashes before sending status request
        txtPollingActive.Visible = True

        While True
            If txtPollingActive.ForeColor = ColorOnOff Then
                txtPollingActive.ForeColor = Color.Maroon
            Else
                txtPollingActive.ForeColor = ColorOnOff
            End If

            X += 1
            If X = 6 Then

                X = 0
                stop_time = Now
                elapsed_time = stop_time.Subtract(start_time)   'subtract start_time from stop_time
                frmSerMon.rtbSend.Text = CStr(elapsed_time.TotalSeconds.ToString("0.0")) & " Secs" & vbCrLf & _
                                         frmSerMon.rtbSend.Text
                frmSerMon.rtbReceive.Text = "-" & vbCrLf & frmSerMon.rtbReceive.Text
                If bUniFamily = True Then
                    If rbtBaud9600.Checked = True Then
                        SerialPort1.BaudRate = 19200
                        rbtBaud19200.Checked = True
                    ElseIf rbtBaud19200.Checked = True Then
                        SerialPort1.BaudRate = 9600
                        rbtBaud9600.Checked = True
                    End If
                End If

            End If
            ' DoEvents lets clicks and form closing be processed, so that unchecking auto-poll or
            ' setting bClosePL2260 can end the loop.
            Application.DoEvents()      'Checks for "Closing" of this procedure due ot a click to AutoPoll

            If chkAutoPoll.Checked = False Then
                txtPollingActive.Visible = False
                Exit While
            End If

            If bClosePL2260 = True Then Exit While 'Close the application

            If bLPTport = False Then
                ' A port that cannot be opened stops polling for good. The failure is reported
                ' through strCmdStatus and an empty comport.
                If SerialPort1.IsOpen = False Then
                    Try
                        SerialPort1.Open()
                    Catch ex As Exception
                        Call Beep2()
                        MsgBox("Unable to open Serial Port: " & SerialPort1.PortName & vbCrLf & _
                               "Perhaps already in use by another application?", _
                               CriticalOKOnly, "Serial Port Unavailable")
                        strCmdStatus = "Fail"
                        comport = ""
                        Exit While
                    End Try
                End If
            Else                                                'Set direction bit low to Print Port data register
                Try
                    ' Writes 5 to the LPT control register before each status check.
                    Out(ControlReg, &H5)
                Catch ex As Exception
                    MsgBox("Computer was unable to set LPT direction line low" & vbCrLf & Err.Number & Err.Description, _
                        MsgBoxStyle.Critical)
                    Exit While
                End Try
            End If

            Try
                If bLPTport = False Then
                    ' Stag3000 takes "H0" with CR+LF, and other models take "U" with CR. The
                    ' monitor shows the line ends as the {cr} and {lf} tokens.
                    If strModel <> "Stag3000" Then
                        dataRead = "U" & vbCr
                        frmSerMon.rtbSend.Text = "U" & CR & vbCrLf & frmSerMon.rtbSend.Text
                    Else
                        dataRead = "H0" & vbCrLf
                        frmSerMon.rtbSend.Text = "H0" & CR & LF & vbCrLf & frmSerMon.rtbSend.Text
                    End If
                    Call wait(500)
                    ' Without CTS nothing is written, and the pass starts again.
                    If SerialPort1.CtsHolding = False Then
                        Application.DoEvents()
                        frmSerMon.rtbReceive.Text = "(CTS not detected)" & vbCrLf & frmSerMon.rtbReceive.Text
                        Application.DoEvents()
                        Continue While
                    End If
                    SerialPort1.Write(dataRead)
                Else
                    LPTInput = Inp(StatusReg)
                    Dim StateByte As Int32
                    ' Bit 3 of the status register set means not ready. In that case the pass
                    ' waits 3 seconds and retries.
                    StateByte = (LPTInput And &H8)
                    If StateByte <> Nothing Then
                        frmSerMon.rtbReceive.Text = "(/Ready not detected)" & vbCrLf & frmSerMon.rtbReceive.Text
                        bAutoPollinProgress = True
                        Application.DoEvents()
                        Call wait(3000)
                        Continue While
                    End If
                    frmSerMon.rtbReceive.Text = "(/Ready is detected)" & vbCrLf & frmSerMon.rtbReceive.Text
                    bAutoPollinProgress = True
                    Call LPTPortWrite(dataRead, 3)
                End If
            Catch ex As Exception
                Call Beep2()
                Continue While
            End Try
            Call wait(500)
            strRead = ""
            If bLPTport = False Then
                ' BytesToRead = Nothing means zero bytes waiting.
                If SerialPort1.BytesToRead = Nothing Then
                    frmSerMon.rtbReceive.Text = "(No response)" & vbCrLf & frmSerMon.rtbReceive.Text
                    Application.DoEvents()
                    Continue While
                Else
                    dataRead = SerialPort1.ReadExisting()
                    ' Only a reply containing a line feed counts as an answer. Partial data is
                    ' dropped, and the request is sent again.
                    If InStr(dataRead, vbLf) = 0 Then Continue While
                    frmSerMon.rtbReceive.Text = dataRead & CR & LF & vbCrLf & frmSerMon.rtbReceive.Text
                    ' Moves the baud button to whichever speed the device answered at.
                    If bUniFamily = True Then
                        If SerialPort1.BaudRate = 9600 Then
                            rbtBaud9600.Checked = True
                        ElseIf SerialPort1.BaudRate = 19200 Then
                            rbtBaud19200.Checked = True
                        End If
                    End If
                End If
            Else
                strRead = LPTPortRead()

                ' Shows line ends in the LPT reply as the {cr} and {lf} tokens.
                strRead = Replace(strRead, vbCr, CR)
                strRead = Replace(strRead, vbLf, LF)
                frmSerMon.rtbReceive.Text = strRead & vbCrLf & frmSerMon.rtbReceive.Text
            End If
            ' From here on runs only after an answer has been received, so the loop body completes
            ' once at most.
            SerialPort1.ReadTimeout = readtimeout
            txtPollingActive.Visible = False
            btnTestCOMMPort.Visible = True
            bAutoPollinProgress = False

            frmSerMon.rtbReceive.Text = ""
            frmSerMon.rtbSend.Text = ""
            chkAutoPoll.Checked = False
            ' Puts the baud button back to the speed chosen before polling. This raises
            ' BR_Checkedchanged again.
            If bUniFamily = True And bLPTport = False Then
                If SpeedSetting = "19200" And rbtBaud9600.Checked = True Then
                    rbtBaud19200.Checked = True
                ElseIf SpeedSetting = "9600" And rbtBaud19200.Checked = True Then
                    rbtBaud9600.Checked = True
                End If
            End If

            ' The COMM port test is called with the test button as sender, the same as a user
            ' click.
            Call btnTestCOMMPort_Click(btnTestCOMMPort, Nothing)
            Exit While
        End While
    End Sub

    Private Sub frmMainMenu_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles Me.Closing

        Beep2()
        Dim i As Integer = 1
        ' The prompt names the settings set currently selected, so Yes saves into set 1 or set 2.
        If rbSet2.Checked = True Then i = 2

        UserResponse = MsgBox("Before Closing..." & vbCrLf & _
                              "Save current settings to Set " & i & " (Yes/No)," & vbCrLf & _
                              "Or Cancel closing?", QuestionYNCancel, "CLOSE FORM")
        ' Yes saves and then closes, No closes without saving, and Cancel keeps the form open.
        If UserResponse = CStr(vbYes) Then Call btnSaveSettings_Click(sender, e)
        If UserResponse = CStr(vbCancel) Then
            e.Cancel = True
        Else
            If SerialPort1.IsOpen = True Then SerialPort1.Close()
            ' Setting this flag makes a running AutoPoll loop exit on its next pass.
            bClosePL2260 = True
            Me.Dispose()
        End If

    End Sub

End Class
