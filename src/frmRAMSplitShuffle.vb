''' <summary>
''' RAM manipulation window. Each operation either goes to the programmer as a serial command or is
''' done on the PC through the main menu's create and load routines. A blue ForeColor on an option
''' button marks the PC route.
''' </summary>
Public Class frmRAMSplitShuffle

    ''' <summary>
    ''' Final command sent with "Long" at Process. It is a field, so it keeps its value between
    ''' clicks.
    ''' </summary>
    Dim strCmd As String = ""
    Dim n As Integer
    ''' <summary>
    ''' The blue colors set here are read again at Process to pick the PC route, so a color change
    ''' here changes how an operation runs. Reverse is always blue.
    ''' </summary>
    Private Sub frmRAMSplitShuffle_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        rbInvertRAM.Enabled = True
        rbSwapNybbles.Enabled = True
        rbSwapBytes.Enabled = True
        rbSplit.Enabled = True
        rbShuffle.Enabled = True
        rbBlockCopy.Enabled = True
        rbReverse.Enabled = True
        rbReverse.ForeColor = Color.Blue

        txtBlockSize.Enabled = True
        txtFromAddr.Enabled = True
        txtToAddr.Enabled = True
        rbTestPattern.Enabled = False

        Call CenterToScreen()

        If strModel = "Model 60" Then
            rbInvertRAM.ForeColor = Color.Blue
            rbSwapNybbles.ForeColor = Color.Blue
        End If

        If strModel = "201" Or strModel = "212" Then
            rbInvertRAM.ForeColor = Color.Blue
            rbSwapNybbles.ForeColor = Color.Blue
            rbSwapBytes.ForeColor = Color.Blue
        End If

        If strModel = "280" Or strModel = "288" Then
            rbInvertRAM.ForeColor = Color.Blue
            rbSwapNybbles.ForeColor = Color.Blue
            rbBlockCopy.ForeColor = Color.Blue
        End If

        If strModel = "Series 22" Or strModel = "Series 22A+FORD" Then
            rbInvertRAM.ForeColor = Color.Blue
            rbSwapBytes.ForeColor = Color.Blue
        End If

        If bUniFamily = True Then
            rbSplit.ForeColor = Color.Blue
            rbShuffle.ForeColor = Color.Blue
            rbTestPattern.Enabled = True
        End If

        If InStr(strModel, "UniPak") Then
            rbInvertRAM.ForeColor = Color.Blue
        End If

        If strModel = "Stag3000" Then
            rbInvertRAM.ForeColor = Color.Blue
            rbSwapNybbles.ForeColor = Color.Blue
            rbSwapBytes.ForeColor = Color.Blue
            rbSplit.ForeColor = Color.Blue
            rbShuffle.ForeColor = Color.Blue
            ' Block copy has no route for these models, so the option and its three fields are
            ' disabled.
            rbBlockCopy.Enabled = False

            txtBlockSize.Enabled = False
            txtFromAddr.Enabled = False
            txtToAddr.Enabled = False
        End If
        If strModel = "Minato1866" Or strModel = "Minato1890A" Then
            rbInvertRAM.ForeColor = Color.Blue
            rbSwapNybbles.ForeColor = Color.Blue
            rbSwapBytes.ForeColor = Color.Blue
            rbSplit.ForeColor = Color.Blue
            rbShuffle.ForeColor = Color.Blue
            rbBlockCopy.Enabled = False

            txtBlockSize.Enabled = False
            txtFromAddr.Enabled = False
            txtToAddr.Enabled = False
        End If

        If InStr(strModel, "XPRO1") Then
            rbInvertRAM.ForeColor = Color.Blue
            rbSwapNybbles.ForeColor = Color.Blue
            rbSwapBytes.ForeColor = Color.Blue
            rbSplit.ForeColor = Color.Blue
            rbShuffle.ForeColor = Color.Blue
            rbBlockCopy.Enabled = False

            txtBlockSize.Enabled = False
            txtFromAddr.Enabled = False
            txtToAddr.Enabled = False
        End If

        ' The midpoint defaults to half the main menu block size. For example, block size 8000 hex
        ' gives a midpoint of 4000 hex. An odd size aborts before the midpoint box is filled.
        n = CInt("&H" & frmMainMenu.txtBlockSize.Text)
        If n Mod 2 <> 0 Then
            MsgBox("Block Size on Main Menu must be even quantity - Will abort", CriticalOKOnly, "Block Size Error")
            Exit Sub
        End If
        n = n \ 2 ' Split RAM address in two if selection is SPLIT or SHUFFLE below.

        Dim s As String = Hex(n)
        txtMidPoint.Text = s

    End Sub
#Region "Subroutines"
    ''' <summary>
    ''' Runs swap nibbles, swap bytes, invert or reverse on the PC. It reads the RAM block into
    ''' OutputData, rewrites it, then loads it back.
    ''' </summary>
    Private Sub AlternateSwapInvertReverse()

        Dim e As Boolean, f As Boolean, strFlpdDsk As String
        strFlpdDsk = frmMainMenu.txtIOFormat.Text
        ' This check comes before any main menu setting is changed, so aborting here needs no
        ' restore.
        If Mid(strFlpdDsk, 1, 2) <> "16" And Mid(strFlpdDsk, 1, 1) <> "Z" And Mid(strFlpdDsk, 1, 2) <> "0C" Then
            MsgBox("Please change IOformat on Main Menu to 'Absolute Binary'", CriticalOKOnly, "ÏOFormat Mismatch")
            Exit Sub
        End If
        '
        'Save current mode/status settings on main menu form
        e = frmMainMenu.chkNoFile.Checked
        f = frmMainMenu.chkShowInfo.Checked
        strFlpdDsk = frmMainMenu.txtFileCS.Text

        'setup and disable features for this drive type; to allow correct processing for this option.
        '
        'Turn off show info mode
        frmMainMenu.chkNoFile.Checked = True
        frmMainMenu.chkShowInfo.Checked = False
        '
        'Load the single Programmer RAM block  working storage array
        '
        frmMainMenu.btnCreateFile_Click(btn, Nothing)

        ' Sized after the create call so it matches the array just filled.
        Dim dataTemp(OutputData.Length - 1) As Byte
        'Route based on action selection
        If rbSwapNybbles.Checked Then
            Dim lhnyb As Integer, rhnyb As Integer, bdum As Integer
            ' Nibble swap, done in place. For example, 7A gives 122 Mod 16 = A and 122 \ 16 = 7,
            ' which makes A7.
            For i = 0 To OutputData.Length - 1
                bdum = OutputData(i)
                lhnyb = bdum Mod 16
                rhnyb = bdum \ 16
                bdum = lhnyb * 16 + rhnyb
                OutputData(i) = bdum
            Next
        ElseIf rbSwapBytes.Checked Then
            ' Pairs are swapped. With an odd length, the last byte of dataTemp stays 0.
            For i = 0 To OutputData.Length - 2 Step 2
                dataTemp(i + 1) = OutputData(i)
                dataTemp(i) = OutputData(i + 1)
            Next
            OutputData = dataTemp
        ElseIf rbInvertRAM.Checked Then
            For i = 0 To OutputData.Length - 1
                ' Not on a Byte flips all 8 bits, so 7A becomes 85.
                dataTemp(i) = Not OutputData(i)
            Next
            OutputData = dataTemp
        ElseIf rbReverse.Checked Then
            For i = 0 To OutputData.Length - 1
                dataTemp(OutputData.Length - 1 - i) = OutputData(i)
            Next
            OutputData = dataTemp
        End If

        frmMainMenu.btnLoadFile_Click(btn, Nothing)
        'Restore current mode/status settings in main menu controls
        frmMainMenu.chkNoFile.Checked = e
        frmMainMenu.chkShowInfo.Checked = f
        frmMainMenu.txtFileCS.Text = strFlpdDsk

    End Sub

    ''' <summary>
    ''' Split or shuffle on the PC. The half size comes from the main menu block size, not from the
    ''' midpoint box.
    ''' </summary>
    Private Sub AlternateSplitShuffle()

        Dim e As Boolean, f As Boolean, n As Integer, strFlpdDsk As String
        'Save current mode/status settings on main menu form
        e = frmMainMenu.chkNoFile.Checked
        f = frmMainMenu.chkShowInfo.Checked
        'Turn off show info mode
        frmMainMenu.chkNoFile.Checked = True
        frmMainMenu.chkShowInfo.Checked = False

        strFlpdDsk = frmMainMenu.txtFileCS.Text

        '
        'Load the single Programmer RAM block  working storage array
        '
        frmMainMenu.btnCreateFile_Click(btn, Nothing)

        Dim dataTemp(OutputData.Length - 1) As Byte
        'Route based on action selection
        n = CInt("&H" & frmMainMenu.txtBlockSize.Text)
        n = n \ 2
        If rbSplit.Checked = True Then
            ' Even bytes go to the first half and odd bytes start at n. For example, with size 8
            ' and n = 4, a0..a7 becomes a0 a2 a4 a6 a1 a3 a5 a7.
            For i = 0 To OutputData.Length - 2 Step 2
                dataTemp(i \ 2) = OutputData(i)
                dataTemp(n + i \ 2) = OutputData(i + 1)
            Next
        ElseIf rbShuffle.Checked = True Then
            ' Shuffle is the inverse of split: it interleaves the first half with the half
            ' starting at n.
            For i = 0 To OutputData.Length - 2 Step 2
                dataTemp(i) = OutputData(i \ 2)
                dataTemp(i + 1) = OutputData(n + i \ 2)
            Next
        End If
        OutputData = dataTemp

        frmMainMenu.btnLoadFile_Click(btn, Nothing)
        'Restore current mode/status settings in main menu controls
        frmMainMenu.chkNoFile.Checked = e
        frmMainMenu.chkShowInfo.Checked = f
        frmMainMenu.txtFileCS.Text = strFlpdDsk

    End Sub

    ''' <summary>
    ''' Block copy on the PC. It reads the From block into OutputData, then loads it back with the
    ''' main menu start address set to the To address.
    ''' </summary>
    Private Sub AlternateCopy()
        Dim e As Boolean, f As Boolean
        Dim fromAddr As String, toAddr As String
        Dim strStartAddr As String
        Dim strBlkSize As String
        Dim strFlpdDsk As String

        strStartAddr = frmMainMenu.txtStartRAMAddr.Text
        strBlkSize = frmMainMenu.txtBlockSize.Text
        'Save current mode/status settings on main menu form
        e = frmMainMenu.chkNoFile.Checked
        f = frmMainMenu.chkShowInfo.Checked
        strFlpdDsk = frmMainMenu.txtFileCS.Text

        'setup and disable features for this drive type; to allow correct processing for this option.
        '
        'Turn off show info mode
        frmMainMenu.chkNoFile.Checked = True
        frmMainMenu.chkShowInfo.Checked = False
        'Set Start Ram Addr & Block Size equal to Copy From Address & Block Size
        'so data will be put into output data array, then switched to
        'with Set Start Ram Addr equal to Copy To Address below
        frmMainMenu.txtStartRAMAddr.Text = txtFromAddr.Text
        frmMainMenu.txtBlockSize.Text = txtBlockSize.Text

        System.Windows.Forms.Application.DoEvents()
        Try

            'Load the single Programmer RAM block into working storage array
            frmMainMenu.btnCreateFile_Click(btn, Nothing)
            Dim dataTemp(OutputData.Length - 1) As Byte

            'change address to copy to address, starts a separate load into RAM for output
            frmMainMenu.txtStartRAMAddr.Text = txtToAddr.Text
            System.Windows.Forms.Application.DoEvents()
            frmMainMenu.btnLoadFile_Click(btn, Nothing)

        Catch ex As Exception
            MsgBox("Error in Copy Block Operation" & vbCrLf & _
                    ex.Message, CriticalOKOnly)
        Finally
            'Restore current mode/status settings in main menu controls
            frmMainMenu.chkNoFile.Checked = e
            frmMainMenu.chkShowInfo.Checked = f
            frmMainMenu.txtStartRAMAddr.Text = strStartAddr
            frmMainMenu.txtBlockSize.Text = strBlkSize
            frmMainMenu.txtFileCS.Text = strFlpdDsk
        End Try

    End Sub

#End Region
#Region "Main Processing Areas"

    Private Sub btnExecute_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExecute.Click
        Dim Ans As String = ""
        'Some operations must call the Create and Load with the main menu
        'functions, that control overwrites the button(s) from the event click
        'So we set the referring button here so that internal calls will match the event that raised them in the child form.
        btn = DirectCast(sender, Button)
        'Test for input - must select an option
        If rbBlockCopy.Checked = False And _
            rbShuffle.Checked = False And _
            rbSplit.Checked = False And _
            rbSwapNybbles.Checked = False And _
            rbSwapBytes.Checked = False And _
            rbInvertRAM.Checked = False And _
            rbReverse.Checked = False And _
            rbTestPattern.Checked = False Then
            Call Beep2()
            MsgBox("An operation must be selected!", CriticalOKOnly)
            Exit Sub
        End If
        'TEST PATTERN
        If rbTestPattern.Checked = True Then
            ' The device command is sent in three steps: the start with "<", the size with ";",
            ' then the pattern at Process.
            If bUniFamily = True Then ' only for  Uni Drives
                strCmd = frmMainMenu.txtStartRAMAddr.Text & "<" ' start address
                frmMainMenu.Send_CommPort(strCmd, "Short")
                If strCmdStatus = "Fail" Then
                    Exit Sub
                End If
                strCmd = frmMainMenu.txtBlockSize.Text & ";" ' block size
                frmMainMenu.Send_CommPort(strCmd, "Short")
                If strCmdStatus = "Fail" Then
                    Exit Sub
                End If
                strCmd = ("002E" & "]") ' write contants 002E
            End If
            'REVERSE RAM
        ElseIf rbReverse.Checked Then
            GoTo Process
            'SWAP NIBBLES
        ElseIf rbSwapNybbles.Checked Then
            If bUniFamily = True Then
                'Calculate and display the appropriate midpoint.
                n = CInt("&H" & frmMainMenu.txtBlockSize.Text)
                n = n \ 2 ' Split RAM address in two if selection is SPLIT or SHUFFLE below.
                Dim s As String = Hex(n)
                txtMidPoint.Text = s

                strCmd = "0" & "<" ' start address 0
                frmMainMenu.Send_CommPort(strCmd, "Short")
                If strCmdStatus = "Fail" Then
                    Exit Sub
                End If
                strCmd = txtMidPoint.Text & ";" ' set block size
                frmMainMenu.Send_CommPort(strCmd, "Short")
                If strCmdStatus = "Fail" Then
                    Exit Sub
                End If
            End If
            strCmd = ("Q")
            'SWAP BYTES
        ElseIf rbSwapBytes.Checked Then
            If bUniFamily = True Then
                'Calculate and display the appropriate midpoint.
                n = CInt("&H" & frmMainMenu.txtBlockSize.Text)
                n = n \ 2 ' Split RAM address in two if selection is SPLIT or SHUFFLE below.
                Dim s As String = Hex(n)
                txtMidPoint.Text = s

                strCmd = "0" & "<" ' start address 0
                frmMainMenu.Send_CommPort(strCmd, "Short")
                If strCmdStatus = "Fail" Then
                    Exit Sub
                End If
                strCmd = txtMidPoint.Text & ";" ' set block size
                frmMainMenu.Send_CommPort(strCmd, "Short")
                If strCmdStatus = "Fail" Then
                    Exit Sub
                End If
            End If
            strCmd = ("A7" & "]")
            ' Model 60 uses "?" for swap bytes instead of "A7]".
            If strModel = "Model 60" Then
                strCmd = ("?")
            End If
            'SPLIT RAM|SHUFFLE RAM
        ElseIf rbSplit.Checked Or rbShuffle.Checked Then
            If txtMidPoint.Text <> "" Then
                ' The midpoint is halved, and that half must be even, so the midpoint must be a
                ' multiple of 4. For example, 4000 passes and 6 aborts.
                n = CInt("&H" & txtMidPoint.Text) ' midpoint
                n = n \ 2 ' Split RAM address in two if selection is SPLIT or SHUFFLE below.
            End If

            If txtMidPoint.Text = "" Or n Mod 2 <> 0 Then
                Call Beep2()
                MsgBox("MidPoint Address blank or not even quantity - Will abort", CriticalOKOnly)
                Exit Sub
            End If
            strCmd = txtMidPoint.Text
            If rbSplit.Checked Then
                strCmd = strCmd & "?"
            End If
            If rbShuffle.Checked Then
                strCmd = strCmd & ">"
            End If
        ElseIf rbBlockCopy.Checked = True Then
            If txtBlockSize.Text = "" Or txtFromAddr.Text = "" Or txtToAddr.Text = "" Then
                Call Beep2()
                MsgBox("A required field does not have a hex value - Will abort", CriticalOKOnly)
                Exit Sub
            End If
            ' From must be strictly below To.
            If CInt("&H" & txtFromAddr.Text) >= CInt("&H" & txtToAddr.Text) Then
                Call Beep2()
                MsgBox("The From Address must be less than the To Address! - Will abort", CriticalOKOnly)
                Exit Sub
            End If
            'see if we can do it, or must run around it in program
            If strModel = "280" Or strModel = "288" Or strModel = "Stag3000" Or InStrRev(strModel, "XPRO1") <> 0 Then
                GoTo Process
            End If

            ' The order sent is size ";", from "<", to ":", then "\" at Process.
            strCmd = txtBlockSize.Text & ";"  'block size
            frmMainMenu.Send_CommPort(strCmd, "Short")
            If strCmdStatus = "Fail" Then
                Exit Sub
            End If
            strCmd = txtFromAddr.Text & "<"   'start address
            frmMainMenu.Send_CommPort(strCmd, "Short")
            If strCmdStatus = "Fail" Then
                Exit Sub
            End If
            strCmd = txtToAddr.Text & ":"
            frmMainMenu.Send_CommPort(strCmd, "Short")
            If strCmdStatus = "Fail" Then
                Exit Sub
            End If
            strCmd = "\"

        ElseIf rbInvertRAM.Checked Then
            If bUniFamily = True Then 'only Uni Family
                ' Only Uni drives get a command. Other drives take the PC route at Process.
                strCmd = "-" 'invert RAM uses - as cmd, for Uni family only, else it is the read disk char command (-) used by other drive types.
            End If
        End If

Process:
        frmMainMenu.WaitMsg("On")
        Me.Cursor = Cursors.WaitCursor

        ' Order matters: non-Uni invert is caught first regardless of color, and the other options
        ' go to the PC only when their button is blue.
        If rbInvertRAM.Checked And Not bUniFamily Then
            AlternateSwapInvertReverse()
        ElseIf rbSwapNybbles.Checked And rbSwapNybbles.ForeColor = Color.Blue Then
            AlternateSwapInvertReverse()
        ElseIf rbSwapBytes.Checked And rbSwapBytes.ForeColor = Color.Blue Then
            AlternateSwapInvertReverse()
        ElseIf rbSplit.Checked And rbSplit.ForeColor = Color.Blue Then 'alternate for Uni1080, XP1Unipak1080 drives
            AlternateSplitShuffle()
        ElseIf rbShuffle.Checked And rbShuffle.ForeColor = Color.Blue Then 'alternate for Uni1080, XP1Unipak1080 drives
            AlternateSplitShuffle()
        ElseIf rbBlockCopy.Checked And rbBlockCopy.ForeColor = Color.Blue Then 'alternate for Stag3000, 280, 288 drives
            AlternateCopy()
        ElseIf rbReverse.Checked Then 'alternate for some drives
            AlternateSwapInvertReverse()
        Else
            ' The other commands work on the range the programmer holds, which the hex editor leaves
            ' at its page, so the main menu's start and block size go first, as for Test Pattern.
            If Not (rbTestPattern.Checked Or rbBlockCopy.Checked Or bUniFamily And (rbSwapNybbles.Checked Or rbSwapBytes.Checked)) Then
                frmMainMenu.Send_CommPort(frmMainMenu.txtStartRAMAddr.Text & "<", "Short")
                If strCmdStatus <> "Fail" Then frmMainMenu.Send_CommPort(frmMainMenu.txtBlockSize.Text & ";", "Short")
            End If
            If strCmdStatus <> "Fail" Then frmMainMenu.Send_CommPort(strCmd, "Long")
            If strCmdStatus = "Fail" Then
                GoTo ResetWait
            End If
        End If

        If rbBlockCopy.Checked = True Then
            ' Waits 500 ms, then rereads the memory parameters after a copy.
            frmMainMenu.wait(500)
            frmMainMenu.MemoryParameters()
        End If
        If frmHexEdit.IsHandleCreated = True Then
            ' The prompt shows only when the editor's last address equals the main block size
            ' minus 1. For example, size 8000 needs last address 7FFF.
            If Convert.ToInt32(frmMainMenu.txtBlockSize.Text, 16) - 1 <> Convert.ToInt32(frmHexEdit.txtLastAddr.Text, 16) Then
            Else
                Ans = MsgBox("RAM data has likely changed!" & vbCrLf & vbCrLf & _
                             "Reload hex editor from Programmer RAM?", QuestionYN, "Data Change?")
                If Ans = vbYes Then
                    frmHexEdit.btnRefresh.PerformClick()
                End If
            End If

        End If

' A failed "Long" send still lands here, so the cursor and wait message are always reset.
ResetWait:
        Call Beep2()

        Me.Cursor = Cursors.Default
        frmMainMenu.WaitMsg("Off")

    End Sub
#End Region
#Region "Text Changed Control"
    ''' <summary>
    ''' Typing in any copy field selects Block Copy.
    ''' </summary>
    Private Sub txtBlockSize_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBlockSize.TextChanged
        rbBlockCopy.Checked = True
    End Sub

    Private Sub txtFromAddr_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFromAddr.TextChanged
        rbBlockCopy.Checked = True
    End Sub
    Private Sub txtToAddr_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtToAddr.TextChanged
        rbBlockCopy.Checked = True
    End Sub
#End Region
End Class
