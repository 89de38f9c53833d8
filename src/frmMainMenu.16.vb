' Routines on the main form that drive a device programmer over SerialPort1 and mirror every
' exchange into frmSerMon's send and receive boxes, with the newest text on top. LPak_TerminalBurn
' runs a fixed menu dialogue. It sends a key, polls the port until an expected prompt appears or
' the user declines to extend the timeout, checks the reply for "ERROR", and always finishes with
' an Escape. Results pass through shared fields such as strCmd, strRead, strRead1 and
' strCmdStatus. btnDevID_Click picks a model-specific command, hands it to Send_CommPort and reads
' the same fields back. btnIOFormat_Click opens the I/O format dialog only once a programmer model
' is selected.
Imports System
Imports Microsoft.VisualBasic
Partial Public Class frmMainMenu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Steps the programmer through "E1]", "7", then "3" or "0", then "4" and a carriage return,
    ''' waiting after each step for its prompt text. strCmdStatus ends as "Pass", "Fail", "FAIL" or
    ''' "ERRORCODE". Every path that gets past opening the port reaches SendEsc.
    ''' </summary>
    Sub LPak_TerminalBurn()
        Dim intWtPeriod As Integer
        Dim returnValue As MsgBoxResult
        Dim OutMsg As String = ""
        Dim end_time As Date

        intWtPeriod = 0
        ' A port that is already open is reused. If Open throws, the method leaves before anything
        ' is sent, and comport is cleared along with the "Fail" status.
        If Not SerialPort1.IsOpen = True Then
            Try
                SerialPort1.Open()

            Catch ex As Exception
                Beep2()
                MsgBox("Unable to open Serial Port: " & SerialPort1.PortName & vbCrLf & "Perhaps already in use by another application?" & vbCrLf & ex.Message, CriticalOKOnly, "Open Serial Port")
                strCmdStatus = "Fail"
                comport = ""
                Exit Sub
            End Try
        End If

        ' Status starts as "Pass" and is only overwritten by a failing step, so a run where no
        ' check trips keeps it.
        strCmdStatus = "Pass"
        ' The timeout is read from the serial monitor only when its window exists and the field is
        ' non-empty; otherwise 45 seconds is used. A non-numeric entry makes the implicit
        ' String-to-Integer conversion throw.
        If frmSerMon.IsHandleCreated And frmSerMon.mtxtSerReadTimeout.Text <> "" Then
            intWtPeriod = frmSerMon.mtxtSerReadTimeout.Text
        Else
            intWtPeriod = 45
        End If

        'Put programmer on line:
        strCmd = "E1]" & vbCr
        SerialPort1.Write(strCmd)
        ' The carriage return is swapped for Cr only in the logged copy; the port already received
        ' the real vbCr.
        strCmd = Replace(strCmd, vbCr, Cr)
        frmSerMon.rtbSend.Text = strCmd & vbCrLf & frmSerMon.rtbSend.Text
        OutMsg = StrDup(15, "-") & vbCrLf & "***E1]{cr}: "
        ' start_time is taken once, so the timeout measures all passes against intWtPeriod.
        start_time = Now
        Do

            ' Both buffers are cleared on every pass, so the prompt test below sees only what
            ' arrived in this pass.
            strRead = ""
            strRead1 = ""

            Wait(2000)

            For n = 1 To SerialPort1.BytesToRead

                strRead1 = strRead1 & Chr(SerialPort1.ReadChar())
            Next

            ' Walking backwards and prepending rebuilds strRead1 unchanged onto strRead; for "AB",
            ' n=2 gives "B", then n=1 gives "AB".
            For n = Len(strRead1) To 1 Step -1

                strRead = Mid(strRead1, n, 1) & strRead
            Next
            ' Null characters are stripped and CR LF pairs are rewritten as the Cr and Lf markers
            ' for display; strRead1 keeps the raw text for matching.
            strRead = Replace(strRead, Chr(00), Null)
            strRead = Replace(strRead, vbCrLf, Cr & Lf)

            frmSerMon.rtbReceive.Text = OutMsg & vbCrLf & strRead & vbCrLf & frmSerMon.rtbReceive.Text
            Application.DoEvents()

            end_time = Now
            elapsed_time = end_time.Subtract(start_time)
            ' On "Yes" the clock restarts and Continue Do goes straight back to the top. That
            ' skips the prompt test, so the text read in this pass is cleared without being
            ' checked.
            If elapsed_time.TotalSeconds > intWtPeriod Then
                OutMsg = "Timeout seconds exceeded! " & Val(frmSerMon.mtxtSerReadTimeout.Text) & vbCrLf & vbCrLf & _
                         vbTab & "Extend timeout wait period for this current operation?" & vbCrLf
                returnValue = MsgBox(Prompt:=OutMsg, Buttons:=QuestionYN, Title:="Extend Wait Period?")
                If returnValue = vbYes Then
                    start_time = Now
                    Continue Do
                Else
                    strCmdStatus = "Fail"
                    GoTo SendEsc
                End If
            End If

            Wait(500)

            'the Command is the code that we are trying to implement.
            'Any errors are handled exclusively within this Command Code
            If InStr(UCase(strRead1), "COMMAND ") = 0 Then
                OutMsg = StrDup(15, "-") & vbCrLf & "***Loop after E1] (500msec later): "
                frmSerMon.rtbReceive.Text = OutMsg & vbCrLf & frmSerMon.rtbReceive.Text
                Application.DoEvents()
            Else
                Exit Do
            End If

        Loop

        ' "ERROR" anywhere in the last read fails the run, and control falls through to SendEsc
        ' without sending "7".
        If Not InStr(UCase(strRead1), "ERROR") = 0 Then
            Beep2()
            MsgBox("A problem was encountered - refer to the following message:" & vbCrLf & strRead, CriticalOKOnly, "Error Encountered")
            strCmdStatus = "Fail"
        Else
            strCmd = "7"
            SerialPort1.Write(strCmd)
            frmSerMon.rtbSend.Text = strCmd & vbCrLf & frmSerMon.rtbSend.Text
            ' strRead1 gathers every reply since "7", so a prompt split across two reads is
            ' still found; the wait is measured from here against intWtPeriod.
            strRead1 = ""
            start_time = Now
            Do
                strRead = ""
                Wait(500)

                For n = 1 To SerialPort1.BytesToRead

                    strRead1 = strRead1 & Chr(SerialPort1.ReadChar())
                Next

                For n = Len(strRead1) To 1 Step -1

                    strRead = Mid(strRead1, n, 1) & strRead
                Next
                strRead = Replace(strRead, Chr(00), Null)
                strRead = Replace(strRead, vbCrLf, Cr & Lf)

                frmSerMon.rtbReceive.Text = StrDup(15, "-") & vbCrLf & "***7: " & strRead & vbCrLf & frmSerMon.rtbReceive.Text
                Application.DoEvents()

                Wait(500)

                ' Unlike the first loop, strRead1 is never cleared here, so "OPTION:" is found
                ' even if it arrives across several reads.
                If InStr(UCase(strRead1), "OPTION:") = 0 Then
                    OutMsg = StrDup(15, "-") & vbCrLf & "***Loop after '7' (500ms later): "
                    frmSerMon.rtbReceive.Text = OutMsg & vbCrLf & frmSerMon.rtbReceive.Text
                    Application.DoEvents()
                    If Now.Subtract(start_time).TotalSeconds > intWtPeriod Then
                        ' Declining the extension sets "Fail" and jumps to SendEsc; accepting
                        ' restarts the timeout window from now.
                        If MsgBox("Timeout seconds exceeded! " & intWtPeriod & vbCrLf & vbCrLf & vbTab & "Extend timeout wait period for this current operation?", QuestionYN, "Extend Wait Period?") <> vbYes Then strCmdStatus = "Fail" : GoTo SendEsc
                        start_time = Now
                    End If
                Else
                    Exit Do
                End If
            Loop

            If Not InStr(UCase(strRead1), "ERROR") = 0 Then
                Beep2()
                MsgBox("A problem was encountered - refer to the following message:" & vbCrLf & strRead, CriticalOKOnly, "Error Encountered")
                strCmdStatus = "Fail"
                GoTo SendEsc
            End If

            ' The secondary-fuse checkbox picks the menu key: "3" when checked, "0" otherwise.
            If chkSecFuse.Checked Then
                strCmd = "3"
            Else
                strCmd = "0"
            End If
            SerialPort1.Write(strCmd)
            frmSerMon.rtbSend.Text = strCmd & vbCrLf & frmSerMon.rtbSend.Text
            strRead = ""
            strRead1 = ""
            start_time = Now
            Do
                strRead = ""
                Wait(500)

                For n = 1 To SerialPort1.BytesToRead

                    strRead1 = strRead1 & Chr(SerialPort1.ReadChar())
                Next

                For n = Len(strRead1) To 1 Step -1

                    strRead = Mid(strRead1, n, 1) & strRead
                Next
                strRead = Replace(strRead, Chr(00), Null)
                strRead = Replace(strRead, vbCrLf, Cr & Lf)

                OutMsg = StrDup(15, "-") & vbCrLf & "*** " & strCmd & " : "
                frmSerMon.rtbReceive.Text = OutMsg & strRead & vbCrLf & frmSerMon.rtbReceive.Text
                Application.DoEvents()

                Wait(500)

                ' This test uses "COMMAND" without the trailing space used in the first and last
                ' loops.
                If InStr(UCase(strRead1), "COMMAND") = 0 Then
                    OutMsg = StrDup(15, "-") & vbCrLf & "***Loop after " & strCmd & " (500ms later): "
                    frmSerMon.rtbReceive.Text = OutMsg & vbCrLf & frmSerMon.rtbReceive.Text
                    Application.DoEvents()
                    If Now.Subtract(start_time).TotalSeconds > intWtPeriod Then
                        If MsgBox("Timeout seconds exceeded! " & intWtPeriod & vbCrLf & vbCrLf & vbTab & "Extend timeout wait period for this current operation?", QuestionYN, "Extend Wait Period?") <> vbYes Then strCmdStatus = "Fail" : GoTo SendEsc
                        start_time = Now
                    End If
                Else
                    Exit Do
                End If
            Loop

            If Not InStr(UCase(strRead1), "ERROR") = 0 Then
                Beep2()
                MsgBox("A problem was encountered - refer to the following message:" & vbCrLf & strRead, CriticalOKOnly, "Error Encountered")
                strCmdStatus = "Fail"
                GoTo SendEsc
            End If

            ' "4" gets a single read after one short wait with no prompt check, and its reply is
            ' only logged.
            strCmd = "4"
            SerialPort1.Write(strCmd)
            frmSerMon.rtbSend.Text = strCmd & vbCrLf & frmSerMon.rtbSend.Text
            strRead = ""
            strRead1 = ""
            Wait(500)

            For n = 1 To SerialPort1.BytesToRead

                strRead1 = strRead1 & Chr(SerialPort1.ReadChar())
            Next

            For n = Len(strRead1) To 1 Step -1

                strRead = Mid(strRead1, n, 1) & strRead
            Next
            strRead = Replace(strRead, Chr(00), Null)
            strRead = Replace(strRead, vbCrLf, Cr & Lf)

            OutMsg = StrDup(15, "-") & vbCrLf & "***4: "
            frmSerMon.rtbReceive.Text = OutMsg & strRead & vbCrLf & frmSerMon.rtbReceive.Text
            Application.DoEvents()

            ' The carriage return starts the final stage, whose reply decides between error code,
            ' non-blank prompt, more waiting, error or success.
            strCmd = Chr(13)
            SerialPort1.Write(strCmd)
            frmSerMon.rtbSend.Text = Cr & vbCrLf & frmSerMon.rtbSend.Text

            strRead = ""
            strRead1 = ""
            OutMsg = StrDup(15, "-") & vbCrLf & "***{cr}: "
            ' strRead is cleared only before this loop, so each pass prepends the whole of
            ' strRead1 onto what strRead already holds.
            Do
                Wait(1000)

                Try
                    ' start_time is reset at the top of every pass, so a "Yes" to the extension
                    ' gives a fresh full period.
                    start_time = Now
                    While SerialPort1.BytesToRead = 0

                        Wait(500)
                        end_time = Now
                        elapsed_time = end_time.Subtract(start_time)
                        If elapsed_time.TotalSeconds > intWtPeriod Then
                            OutMsg = "Timeout seconds exceeded! " & Val(frmSerMon.mtxtSerReadTimeout.Text) & vbCrLf & vbCrLf & _
                                     vbTab & "Extend timeout wait period for this current operation?" & vbCrLf
                            returnValue = MsgBox(Prompt:=OutMsg, Buttons:=QuestionYN, Title:="Extend Wait Period?")
                            If returnValue = vbYes Then
                                ' Continue Do leaves the While and the Try and reruns the outer
                                ' loop, including its one-second wait.
                                Continue Do
                            Else
                                strCmdStatus = "Fail"
                                Exit Do
                            End If
                        End If
                    End While

                    For n = 1 To SerialPort1.BytesToRead
                        strRead1 = strRead1 & Chr(SerialPort1.ReadChar())
                    Next

                    For n = Len(strRead1) To 1 Step -1
                        strRead = Mid(strRead1, n, 1) & strRead
                    Next
                    strRead = Replace(strRead, Chr(00), Null)
                    strRead = Replace(strRead, vbCrLf, Cr & Lf)

                    frmSerMon.rtbReceive.Text = OutMsg & strRead & vbCrLf & frmSerMon.rtbReceive.Text

                    ' The order of tests matters: an "F" or "f" anywhere in the accumulated reply
                    ' wins over every later check and sets "ERRORCODE".
                    If Not InStr(UCase(strRead1), "F") = 0 Then
                        strCmdStatus = "ERRORCODE"
                        Exit Do
                    ElseIf Not InStr(UCase(strRead1), "NON BLANK") = 0 Then
                        ' On "Yes" another carriage return is sent and strRead1 is cleared, so the
                        ' next pass judges only the reply to that carriage return.
                        returnValue = MsgBox(Prompt:="Device is non-blank! Continue wth Programming?", Buttons:=QuestionYN, Title:="Device Not Blank")
                        If returnValue = vbYes Then
                            strCmd = Chr(13)
                            SerialPort1.Write(strCmd)
                            strRead1 = ""
                            frmSerMon.rtbSend.Text = Cr & vbCrLf & frmSerMon.rtbSend.Text
                            OutMsg = StrDup(15, "-") & vbCrLf & "***Loop after Non-Blank"
                            frmSerMon.rtbReceive.Text = OutMsg & vbCrLf & frmSerMon.rtbReceive.Text
                            Application.DoEvents()
                        Else
                            strCmdStatus = "Fail"
                            Exit Do
                        End If

                    ElseIf InStr(UCase(strRead1), "COMMAND ") = 0 Then
                        ' No "COMMAND " yet means the programmer is still working, so the loop
                        ' keeps polling.
                        OutMsg = StrDup(15, "-") & vbCrLf & "***Loop after {cr} (1000ms later): "
                        frmSerMon.rtbReceive.Text = OutMsg & vbCrLf & frmSerMon.rtbReceive.Text
                        Application.DoEvents()
                    ElseIf Not InStr(UCase(strRead1), "ERROR") = 0 Then
                        Beep2()
                        MsgBox("A problem was encountered - refer to the following message:" & vbCrLf & strRead, CriticalOKOnly, "Error Encountered")
                        ' This branch sets upper-case "FAIL", while other failures in this method
                        ' set "Fail".
                        strCmdStatus = "FAIL"
                        Exit Do
                    Else
                        ' The prompt arrived without "ERROR", so the status left over from earlier
                        ' steps stands.
                        Exit Do
                    End If

                Catch ex As TimeoutException
                    ' The TimeoutException handler reuses OutMsg as its prompt text and offers
                    ' another pass or a "Fail" exit.
                    Beep2()
                    returnValue = MsgBox(Prompt:=OutMsg, Buttons:=QuestionYN, Title:="Extend Wait Period?")
                    If returnValue = vbYes Then
                        Continue Do
                    Else
                        strCmdStatus = "Fail"
                        Exit Do

                    End If
                Catch ex As Exception
                    ' Any other read failure ends the stage with "Fail" and also turns the wait
                    ' message off.
                    Beep2()
                    MsgBox(ex.Message & "Unable to read from Programmer!" & vbCrLf & "Check connections, baud rate, Programmer in Remote mode." & vbCrLf & ex.Message, CriticalOKOnly)
                    strCmdStatus = "Fail"
                    WaitMsg("Off")
                    Exit Do
                End Try
            Loop

        End If

' Escape is sent on every path that got past opening the port, including failures and declined
' timeouts.
SendEsc:
        strCmd = Chr(27)
        SerialPort1.Write(strCmd)
        frmSerMon.rtbSend.Text = "{esc}" & vbCrLf & frmSerMon.rtbSend.Text
        strRead = ""
        strRead1 = ""

        ' One fixed wait, then whatever reply is waiting gets logged; the reply is not checked and
        ' the status is not changed.
        Wait(1000)

        For n = 1 To SerialPort1.BytesToRead
            strRead1 = strRead1 & Chr(SerialPort1.ReadChar())
        Next

        For n = Len(strRead1) To 1 Step -1
            strRead = Mid(strRead1, n, 1) & strRead
        Next
        strRead = Replace(strRead, Chr(00), Null)
        strRead = Replace(strRead, vbCrLf, Cr & Lf)

        OutMsg = StrDup(15, "-") & vbCrLf & "***" & Esc & ": "
        frmSerMon.rtbReceive.Text = OutMsg & strRead & vbCrLf & frmSerMon.rtbReceive.Text
        Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Reads a device ID, or for some models runs a command whose result is shown in the ID box
    ''' instead. The command, the reply length and how the reply is shown all depend on strModel.
    ''' </summary>
    Private Sub btnDevID_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDevID.Click
        Btn = sender    'for PDevice
        If Not PreConnectionTests() Then
            Exit Sub
        End If

        txtDevID.Text = ""

        ' Stag3000 always gets "R4". For other models bUniFamily is tested before any model name,
        ' so a model in that family gets "203]" even if it also matches a later name.
        If Not strModel = "Stag3000" Then        'RAPID doesnt have Device ID
            If bUniFamily Then
                strCmd = "203]"      'just an attempt to read device ID
            ElseIf strModel = "Minato1866" Or strModel = "Minato1890A" Then   'just an attempt to read device ID
                strCmd = "Z"
            ElseIf InStr(strModel, "XPRO1") Then
                strCmd = "E"
            ElseIf strModel = "Digelec804-5" Then   'Compact Bootloader - mimic an erase
                strCmd = "s"
            Else
                strCmd = "CD]"
            End If
        Else
            strCmd = "R4"
        End If

        WaitMsg("On")
        ' Minato and Digelec models are sent with the "Long" mode and every other model with
        ' "Short".
        If Not strModel = "Minato1866" And Not strModel = "Minato1890A" And Not strModel = "Digelec804-5" Then
            Send_CommPort(strCmd, "Short")

        Else
            Send_CommPort(strCmd, "Long")
        End If
        If Not strCmdStatus = "Fail" Then
            ' InStr returns the match position, so any non-zero position counts as true here and
            ' marks an XPRO1 model.
            If strModel = "Minato1866" Or strModel = "Minato1890A" Or InStr(strModel, "XPRO1") Then   'just an attempt to read device ID
                txtDevID.Text = "Erase OK"
            ElseIf strModel = "Digelec804-5" Then   'Compact Bootloader - mimic an erase
                ' Digelec replies are cut to their first four characters; shorter replies are
                ' shown whole.
                If Len(strRead) > 4 Then
                    txtDevID.Text = Mid(strRead, 1, 4)
                Else
                    txtDevID.Text = strRead
                End If
            ElseIf Not strModel = "Stag3000" Then       'RAPID doesnt have Device ID
                ' Replies under three characters are rejected. The jump to NextStep skips the
                ' failure labels below but still clears the wait message.
                If Len(strRead) < 3 Then
                    Beep2()
                    MsgBox("Device ID invalid: " & strRead)
                    GoTo NextStep
                End If
                ' The last two characters are dropped, so a six-character reply "ABCD12" shows as
                ' "ABCD".
                txtDevID.Text = Strings.Left(strRead, Len(strRead) - 2)

                ' The text box's double-click handler is called directly, with no sender or event
                ' arguments, right after the ID is filled in.
                txtDevID_DoubleClick(Nothing, Nothing)

                If strModel = "Series 22A+FORD" Then
                    Send_CommPort("X", "short")
                End If
            Else
                txtDevID.Text = strRead
            End If
        End If
        ' The status check is case-sensitive and matches only "Fail". Only the Minato, XPRO1 and
        ' Digelec models get a failure label; other models keep an empty box.
        If strCmdStatus = "Fail" Then
            If strModel = "Minato1866" Or strModel = "Minato1890A" Or InStr(strModel, "XPRO1") Then   'just an attempt to read device ID
                txtDevID.Text = "Fail Erase"
            ElseIf strModel = "Digelec804-5" Then
                txtDevID.Text = "Fail SmChk"
            End If
        End If
NextStep:
        WaitMsg("Off")
        Beep2()

    End Sub

    Private Sub btnIOFormat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIOFormat.Click
        GetProgTest()
        ' GetProgTest runs before ModelSelected is read. The dialog is modal, so this handler
        ' waits until it closes.
        If Not ModelSelected Then
            Beep2()
            MsgBox("A programmer must be selected", CriticalOKOnly, "Establish Connection")
        Else
            frmIOFormat.ShowDialog()
        End If
    End Sub

End Class
