Partial Public Class frmMainMenu
    Inherits System.Windows.Forms.Form

#Region "Sub Routine to perform RAM Size Test (Custom: Minato 1890A)"
    Private Sub GetMinatoRAMSize()

        Dim i, j As Integer
        Dim intSize As Integer
        Dim strSize As String
        strSize = ""

        If strModel = "Minato1866" Then
            strCmdStatus = "Pass"
            strCmd = "MR8000"
            Call Send_CommPort(strCmd, "Short")

            strCmd = "MR0000"
            Call Send_CommPort(strCmd, "Short")
            ' A reply to the MR0000 read that lacks "8000" means 32 KiB, otherwise 64 KiB.
            If InStr(strRead, "8000") = 0 Then
                intSize = 32768
            Else
                intSize = 65536
            End If
            strSize = Hex(intSize)
            strCmdStatus = "Pass"
        ElseIf strModel = "Minato1890A" Then
            i = 131072
            strCmdStatus = "Pass"
            j = 0
            ' Only a "Fail" status from Send_CommPort ends this loop, and each probe is 128 KiB
            ' larger.
            While strCmdStatus <> "Fail"

                j = j + 1
                intSize = j * i
                strSize = Hex(intSize)

                strCmd = "MD0,0," & strSize
                txtRAMSize.Text = strSize
                Call Send_CommPort(strCmd, "Short")
            End While

            ' A failure at the first 128 KiB probe is reported as Fail and leaves only the raw hex
            ' in the box.
            If j = 1 Then
                strCmdStatus = "Fail"
                Exit Sub
            Else
                strCmdStatus = "Pass"
            End If
        End If
        ' The size reported here is the first probe that failed, e.g. a failure at j = 3 gives
        ' 393216 / 1024 = 384kB / 60000. Other models leave intSize at 0 and strSize empty.
        txtRAMSize.Text = intSize / 1024
        txtRAMSize.Text = txtRAMSize.Text & "kB"
        txtRAMSize.Text = txtRAMSize.Text & " / " & strSize
        Exit Sub
    End Sub

#End Region
    Private Sub GetRAMSize()
        Dim RAMSizeHex As String
        Dim RAMSizeKB As Integer
        Dim RAMSizeTemp As String

        If strModel = "Stag3000" Then
            strCmd = "R5"
            Call Send_CommPort(strCmd, "Short")
            If strCmdStatus = "Fail" Then Exit Sub
            txtRAMSize.Text = strRead
            ' The reply is a kB count, and the top address is kB * 1024 - 1, so 64 gives FFFF.
            txtRAMSize.Text = txtRAMSize.Text & "kB / " & Hex(CInt(txtRAMSize.Text) * 1024 - 1)

            Exit Sub

        End If

        RAMTest = True

        strCmd = "00U"
        Call Send_CommPort(strCmd, "Short")
        If strCmdStatus = "Fail" Then Exit Sub

        strCmd = "<"
        Call Send_CommPort(strCmd, "Short")
        If strCmdStatus = "Fail" Then Exit Sub

        strCmd = "2;" '? - not necessary
        Call Send_CommPort(strCmd, "Short")
        If strCmdStatus = "Fail" Then Exit Sub

        'Run till Fail 
        'Its safe start with a larger RAM size to avoid pre RAM content corruption since we are using each address as test value and read it to verify the result
        RAMSizeKB = 8192
        strCmdStatus = "PASS"
        txtRAMSize.Text = "4 kBytes"

        ' The status is compared case-insensitively because both "Pass" and "PASS" are set.
        While UCase(strCmdStatus) = "PASS"
            ' Each probe targets size - 2, so 8192 probes 1FFE.
            RAMSizeHex = Hex(RAMSizeKB - 2)
            strCmd = RAMSizeHex & "<" '<-(-2*"<"), 65534="FFFE"

            Call Send_CommPort(strCmd, "Short")

            'for series 22, Unisoft sometimes, expect a ")" to come back to enable to controller to continue running.
            If UCase(strCmdStatus) <> "FAIL" Then
                strCmd = "2;" '? - not necessary
                Call Send_CommPort(strCmd, "Short")
            End If

            'for 1000 need to hit the screen or it times out
            If (strModel = "Series 22" Or strModel = "Series 22A+FORD" Or strModel = "201") And UCase(strCmdStatus) <> "FAIL" Then
                strCmd = "S"
                Call Send_CommPort(strCmd, "Long")
            End If

            'if finished without fail..still have to validate because of pre-ram negative value corruption in FFFFH and FFFEH )
            'must check for <PL> only
            If UCase(strCmdStatus) = "PASS" Then
                RAMSizeTemp = RAMSizeKB \ 1024
                'special case--half ram utilized (on one processor only), ie. Model 60
                If strModel = "Model 60" And InStr(Me.txtWordSize.Text, "16") <> 0 Then
                    RAMSizeTemp = 2 * CInt(RAMSizeTemp)
                End If
                txtRAMSize.Text = RAMSizeTemp & "kB"
            End If

            'exit if exceed the maximum capacity due to incorrect model selection during the test
            If (strModel = "Series 22" Or strModel = "201" Or strModel = "212" Or _
                   strModel = "280" Or strModel = "288" Or strModel = "Series 22A+FORD" Or _
                   strModel = "Model 60") And RAMSizeKB >= 3072 * 1024 + 1 Then
                Beep2()
                MsgBox("Memory test has exceeded the capacity of the selected model." & vbNewLine & "Please check that correct model was selected", CriticalOKOnly, "Memory Size Test Failed")
                RAMTest = False
                strCmd = "<"
                Call Send_CommPort(strCmd, "Short")
                strCmdStatus = "FAIL"
                Exit Sub
            ElseIf bUniFamily And RAMSizeKB > 9216 * 1024 + 1 Then
                Beep2()
                MsgBox("Memory test has exceeded the capacity of the selected model." & vbNewLine & "Please check that correct model was selected", CriticalOKOnly, "Memory Size Test Failed")
                RAMTest = False
                strCmd = "<"
                Call Send_CommPort(strCmd, "Short")
                strCmdStatus = "FAIL"
                Exit Sub
            ElseIf (strModel = "PSX500/1000" Or strModel = "Series 1000") And RAMSizeKB >= 1024 * 1024 * 65 + 1 Then 'change if add larger model
                Beep2()
                MsgBox("Memory test has exceeded the capacity of the selected model." & vbNewLine & "Please check that correct model was selected", CriticalOKOnly, "Memory Size Test Failed")
                RAMTest = False
                strCmd = "<"
                Call Send_CommPort(strCmd, "Short")
                strCmdStatus = "FAIL"
                Exit Sub
            End If

            ' Moves the probe past 64 KiB without probing FFFF, e.g. 8192, 16384, 32768, 65536
            ' (probe FFFE), 65537 (probe FFFF), then 131072.
            If UCase(strCmdStatus) <> "FAIL" And Hex(RAMSizeKB - 2) = "FFFE" Then
                RAMSizeKB = RAMSizeKB + 1
            ElseIf UCase(strCmdStatus) <> "FAIL" And Hex(RAMSizeKB - 2) = "FFFF" Then
                RAMSizeKB = 2 * (RAMSizeKB - 1)
            Else
                ' Below this value the size doubles, and at or above it the size grows by 1 MiB
                ' per probe.
                If RAMSizeKB < 1048756 Then
                    RAMSizeKB = 2 * RAMSizeKB
                Else
                    RAMSizeKB = RAMSizeKB + 1024 * 1024
                End If
            End If
            Application.DoEvents()

        End While

        txtRAMSize.Text = txtRAMSize.Text & " / "
        ' Val reads only the leading number, so "64kB / " gives 64 * 1024 = 10000 hex.
        txtRAMSize.Text = txtRAMSize.Text & Hex(Val(txtRAMSize.Text) * 1024)
        txtRAMSize.Text = txtRAMSize.Text & "Hex"

        RAMTest = False '' Added to force the host to re-query after RAM size test - otherwise command status incorrect
        strCmd = "<"
        Call Send_CommPort(strCmd, "Short")

        If txtBlockSize.Text <> "" Then
            ' The box holds hex, so "0200" is resent as "200;". Text that is not hex throws here.
            RAMSizeKB = Convert.ToInt32(txtBlockSize.Text, 16)
            strCmd = Hex(RAMSizeKB) & ";"   ' x100 [256] /x200[512]  = minimum size Boot Block
            Call Send_CommPort(strCmd, "Short") ' all block is add together to be used for CRC. The sum is variable That look like a CRC
        End If

    End Sub
End Class
