' Checks the format of a chosen input file. It picks the file, reads it whole, strips leading and
' trailing null padding, then runs a fixed series of format detectors until one reports a match.
' Each detector gets a byte count and an array and signals success only through the shared
' strCmdStatus field. On a match the routine either converts the data to a plain byte array and
' fills the Fluke signature, CRC-32, CRC-16 and sum check boxes, or stops at once. The file name
' travels through the shared strFileName field, and the null-count text is left in
' strLdEndNullsMsg.
Option Explicit On

Imports Microsoft.VisualBasic.FileIO

Partial Public Class frmMainMenu
    Inherits System.Windows.Forms.Form

#Region " Command Buttons "

    ''' <summary>
    ''' strCaller matters only while bfrmXlateFormOpen is True: passing "frmXlateFormat" takes the
    ''' source file from that form instead of the Main Menu, and any other value behaves like a
    ''' plain button click.
    ''' </summary>
    Public Sub btnIOP_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs, Optional ByVal strCaller As String = "") Handles btnIOP.Click

        '*****************************************************************
        'Start Chk File Format Button ( was Chk File) ("File Format Check")
        '*****************************************************************
        'This routine will determine file type(s) and give info during attack.
        'There are many things like checks/error trapping to police
        '  what goes on. There is also a lot of hard-coding for
        '  Possible exceptions observed (often after-the-fact)
        'If time permitted, I would have put each File Type routine
        '  into a seperate file with a parameter, but for now this
        '  is the way it stands.
        'Remember, I can overwrite any part of this anytime to improve
        '  it with minimal impact on other file type checks. (ie 
        '  src moved out into seperate file, criteria simplified (with 
        '  exceptions 'hard-coded') performance tweeks (i.e. array int
        '  use, note exit statements when found reduce processing)
        '  I want to keep this as it is now, as it works quite well. (Fairly
        '  solid).

        Dim i As Integer, strFileNew(), strFile() As Byte
        ' Arr12Bit is only a scratch buffer for the trims below; bytes are widened to Integer
        ' there and copied back into a freshly sized strFileNew each time.
        Dim Arr12Bit() As Integer
        Dim m As Integer
        Dim FaultException As System.Exception
        Dim strFmtCk As String
        Dim strEntry As String

        '------------------------------------------------------
        'This section controls whether needed file is already
        'chosen (as input file in Main Menu, seleted here), or 
        'determined by this button's choice.
        'If input file changes here, then input file changes
        '  in Main Menu (in case of failure at this stage)
        '------------------------------------------------------
        If bfrmXlateFormOpen = False Then
            ' With Same checked, the Main Menu input file is used as it is. Otherwise OpenFile
            ' picks a file and sets strFileName, and a Cancel leaves before the button shows
            ' Please Wait.
            If chkSameFile.Checked = True Then
                strFileName = txtDataFile.Text
            Else
                'Prevent New Data from being overwritten by this function
                OpenFile("0")
                If strFileStatus = "Cancel" Then
                    Exit Sub
                End If
                btnIOP.Text = "Please" & vbCrLf & "Wait"
                btnIOP.ForeColor = Color.Red
            End If
        Else
            'frmXlatorForm called this routine so that data source
            'file is as picked in that form (usually same file though)

            If strCaller = "frmXlateFormat" Then
                ' The translate form's own source box wins here, even if it names a different file
                ' than the Main Menu.
                strFileName = frmXlateFormat.txtSourceFile.Text
            Else
                If chkSameFile.Checked = True Then
                    strFileName = txtDataFile.Text
                Else
                    'Prevent New Data from being overwritten by this function
                    OpenFile("0")
                    If strFileStatus = "Cancel" Then
                        Exit Sub
                    End If
                    btnIOP.Text = "Please" & vbCrLf & "Wait"
                    btnIOP.ForeColor = Color.Red
                End If
            End If
        End If

        strFmtCk = ""
        Try
            ' Reading the whole file at once means any read failure lands in the Catch, which
            ' shows a message and jumps to EndChk. strFile starts as the raw bytes and is replaced
            ' only when a detector matches.
            strFileNew = My.Computer.FileSystem.ReadAllBytes(strFileName)
            strFile = strFileNew
        Catch FaultException
            Beep2()
            strFmtCk = "File not found or unavailable! Perhaps already in use."
            ' Extra hints are added only when the name came from the Main Menu box or the Same
            ' option, since those are the settings the user can change there.
            If strFileName = txtDataFile.Text Then
                strFmtCk = strFmtCk & vbCrLf & "Or, perhaps file specified on Main Menu is in error!"
            End If
            If chkSameFile.Checked = True Then
                strFmtCk = strFmtCk & vbCrLf & "Try unchecking 'Same' under INPUT FILE on Main Menu."
            End If
            MsgBox(strFmtCk, CriticalOKOnly, "File Not Acquired")
            GoTo EndChk
        End Try

        Dim strFileNew1() As Byte
        ' strFileNew1 refers to the same array as strFileNew. The trims below give strFileNew new
        ' arrays through ReDim instead of altering this one, so strFileNew1 keeps the original
        ' untrimmed bytes for the later binary detectors.
        strFileNew1 = strFileNew
        m = strFileNew.Length

        Cursor.Position = GetCenterOfControl(btnIOP)
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        ReDim Arr12Bit(m - 1)
        Dim ctr16 As Integer = 0, ctr00 As Integer = 0

        'Block Length Skip Zone
        'Borland append trailing Chr(10) after file length label
        ctr16 = 0
        ' A single leading line feed (value 10) is counted separately in ctr16 and skipped before
        ' nulls are counted.
        If m > 0 AndAlso Val(strFileNew(0)) = 10 Then
            ctr16 = 1
        End If

        ' Setting i to m - 1 at the first non-zero byte ends the loop, so ctr00 counts only the
        ' unbroken run of zero bytes at the start.
        For i = 0 + ctr16 To m - 1
            If Val(strFileNew(i)) = 0 Then
                ctr00 += 1
            ElseIf ctr00 <> 0 And Val(strFileNew(i)) <> 0 Then
                i = m - 1
            ElseIf ctr00 = 0 Then
                strFmtCk = "Leading Nulls: 0"
                i = m - 1
            End If
        Next i

        ' When zeros plus the optional line feed make up the whole file, it is reported as
        ' all-zero absolute binary, with the block size taken from the zero count. An empty file
        ' also passes this test (0 + 0 = 0) and is reported with block size 0.
        If ctr00 + ctr16 = m Then
            strFmtCk = "Appears to be Absolute Binary [16] with all" & _
                " data values = 0"
            strFmtCk = strFmtCk & vbCrLf & "Block Size is " & _
                "[Dec]" & ctr00 & " [Hex]" & Hex(ctr00)
            strFmtCk = strFmtCk & vbCrLf & EPROM_Type(Hex(ctr00))
            Beep2()
            MsgBox(strFmtCk, MsgBoxStyle.OkOnly, "File: File: " & _
                strNameOnly & strExtension)
            GoTo EndChk
        ElseIf ctr00 <> 0 Or ctr16 <> 0 Then
            strFmtCk = "Leading Nulls: " & ctr00
            ' A CR LF straight after leading nulls is dropped too, by adding 2 to ctr00. Example:
            ' 0A 00 00 0D 0A 41 42 gives ctr16 = 1 and ctr00 = 2, then 4, so only indices 5 and 6
            ' are kept and m becomes 7 - 4 - 1 = 2.
            If ctr00 <> 0 AndAlso 0 + ctr16 + ctr00 + 1 < m AndAlso Val(strFileNew(0 + ctr16 + ctr00)) = 13 AndAlso Val(strFileNew(0 + ctr16 + ctr00 + 1)) = 10 Then
                ctr00 += 2
            End If
            ' The kept slice starts at ctr00 + ctr16 and is copied through Arr12Bit into a new
            ' strFileNew of the reduced length.
            ReDim Arr12Bit((m - 1 - ctr00 - ctr16))
            For i = 0 To (m - 1 - ctr00 - ctr16)
                Arr12Bit(i) = strFileNew(i + ctr00 + ctr16)
            Next i
            ReDim strFileNew((m - 1 - ctr00 - ctr16))
            For i = 0 To (m - 1 - ctr00 - ctr16)
                strFileNew(i) = Arr12Bit(i)
            Next i
        End If
        m = m - ctr00 - ctr16

        Dim ctr16end As Integer = 0
        ' The trailing scan counts zeros back from the last byte. Setting i to 0 ends the loop,
        ' because Next then steps to -1.
        For i = m - 1 To 0 Step -1
            If Val(strFileNew(i)) = 0 Then
                ctr16end += 1
            Else
                i = 0
            End If
        Next i

        If ctr16end <> 0 Then
            strFmtCk = strFmtCk & vbCrLf & " Ending Nulls: " & ctr16end
            ReDim Arr12Bit((m - 1 - ctr16end))
            For i = 0 To (m - 1 - ctr16end)
                Arr12Bit(i) = strFileNew(i)
            Next i
            ReDim strFileNew((m - 1 - ctr16end))
            For i = 0 To (m - 1 - ctr16end)
                strFileNew(i) = Arr12Bit(i)
            Next i
        Else
            strFmtCk = strFmtCk & vbCrLf & "Ending Nulls: 0"
        End If
        m = m - ctr16end
        ' strLdEndNullsMsg keeps the leading and trailing null report for use outside this
        ' routine.
        strLdEndNullsMsg = strFmtCk

        strEntry = ""
        ' Earlier results are cleared first, so a file that matches nothing, or one handled
        ' without checksums, shows no stale values.
        txtCRC16.Text = ""
        txtCRC32.Text = ""
        txtFileCS.Text = ""
        txtFlukeSig.Text = ""
        txtXOR.Text = ""
        Application.DoEvents()

        Try
            ' Files under 50 bytes after trimming skip all text-format detectors and go straight
            ' to the binary ones. The first detector to set strCmdStatus to "Found" wins, so a
            ' file that fits two formats is reported as the earlier one.
            If m < 50 Then
            Else
                ' strEntry names the detector now running, so the Catch below can say which check
                ' failed.
                strEntry = "BNPF "
                ' BNPF, ASCII Binary, JEDEC, extended Tek Hex, Stag DEC Binary, Stag Hex and Stag
                ' Binary Rubout matches jump straight to EndChk and fill no checksum boxes. Every
                ' other match first converts the data into strFile.
                Check_5Level_BNPF_Format(m, strFileNew)
                If strCmdStatus = "Found" Then
                    GoTo EndChk
                End If

                strEntry = "Spectrum "
                Check_Spectrum_Format(m, strFileNew)
                If strCmdStatus = "Found" Then
                    ' The converted array replaces strFile, so the checksums below cover the
                    ' converted data, not the file's text bytes.
                    strFile = Convert12_To_16(strFileNew)
                    GoTo FoundFmt
                End If

                strEntry = "TI SDSMAC "
                Check_TI_SDSMAC_Format(m, strFileNew)
                If strCmdStatus = "Found" Then
                    strFile = Convert90_TO_16(strFileNew)
                    GoTo FoundFmt
                End If

                strEntry = "ASCII Octal "
                Check_ASCIIOctal_Format(m, strFileNew)
                If strCmdStatus = "Found" Then
                    strFile = Convert30_TO_16(strFileNew)
                    GoTo FoundFmt
                End If

                strEntry = "ASCII Binary "
                Check_ASCIIBinary_Format(m, strFileNew)
                If strCmdStatus = "Found" Then
                    GoTo EndChk
                End If

                strEntry = "ASCII Hex "
                Check_ASCIIHex_Format(m, strFileNew)
                If strCmdStatus = "Found" Then
                    strFile = Convert50_TO_16(strFileNew)
                    GoTo FoundFmt
                End If

                strEntry = "Fairbug "
                Check_FairchildFairbug_Format(m, strFileNew)
                If strCmdStatus = "Found" Then
                    strFile = Convert80_TO_16(strFileNew)
                    GoTo FoundFmt
                End If

                strEntry = "RCA Cosmac "
                Check_RCACosmac_Format(m, strFileNew)
                If strCmdStatus = "Found" Then
                    strFile = Convert70_TO_16(strFileNew)
                    GoTo FoundFmt
                End If

                strEntry = "MOS Tech "
                Check_MOSTech_Format(m, strFileNew)
                If strCmdStatus = "Found" Then
                    strFile = Convert81_TO_16(strFileNew)
                    GoTo FoundFmt
                End If

                strEntry = "Motorola "
                Check_Motorola_Format(m, strFileNew)
                If strCmdStatus = "Found" Then
                    strFile = Convert82_TO_16(strFileNew)
                    GoTo FoundFmt
                End If

                strEntry = "Intel "
                Check_Intel_Format(m, strFileNew)
                If strCmdStatus = "Found" Then
                    strFile = Convert83_TO_16(strFileNew)
                    GoTo FoundFmt
                End If

                strEntry = "Signetics "
                Check_Signetics_Format(m, strFileNew)
                If strCmdStatus = "Found" Then
                    strFile = Convert85_TO_16(strFileNew)
                    GoTo FoundFmt
                End If

                strEntry = "TEK Hex "
                Check_TEKHEx_Format(m, strFileNew)
                If strCmdStatus = "Found" Then
                    strFile = Convert86_TO_16(strFileNew)
                    GoTo FoundFmt
                End If

                strEntry = "JEDEC "
                Check_JEDEC_Format(m, strFileNew)
                If strCmdStatus = "Found" Then
                    GoTo EndChk
                End If

                strEntry = "Ext TEK HEx "
                Check_ExtTEKHEx_Format(m, strFileNew)
                If strCmdStatus = "Found" Then
                    GoTo EndChk
                End If
            End If

            strEntry = "Formatted Binary "
            Check_FormattedBinary_Format(m, strFileNew)
            If strCmdStatus = "Found" Then
                strFile = Convert10_To_16(strFileNew)
                GoTo FoundFmt
            End If

            strEntry = "Dec Binary "
            Check_DecBinary_Format(m, strFileNew)
            If strCmdStatus = "Found" Then
                strFile = Convert11_To_16(strFileNew)
                GoTo FoundFmt
            End If

            strEntry = "Stag Binary "

            Check_StagBinary_Format(m, strFileNew)
            If strCmdStatus = "Found" Then
                strFile = ConvertA_To_16(strFileNew)
                GoTo FoundFmt
            End If

            ' From here on, the detectors get the original untrimmed bytes and their full length,
            ' so any leading and trailing nulls are part of what they see.
            m = strFileNew1.Length
            strEntry = "Stag DEC Binary "
            Check_StagDecBinary_Format(m, strFileNew1)
            If strCmdStatus = "Found" Then
                GoTo EndChk
            End If

            strEntry = "Stag Hex "
            Check_STAGHex_Format(m, strFileNew1)
            If strCmdStatus = "Found" Then
                GoTo EndChk
            End If

            strEntry = "HP 64000 Binary "
            Check_HP64000_Binary(m, strFileNew1)
            If strCmdStatus = "Found" Then
                strFile = Convert89_TO_16(strFileNew1)
                GoTo FoundFmt
            End If

            strEntry = "HP UNIX "
            Check_HP_UNIXBinary_Format(m, strFileNew1)
            If strCmdStatus = "Found" Then
                strFile = Convert96_TO_16(strFileNew)
                GoTo FoundFmt
            End If

            strEntry = "HiSpeed Binary "
            Check_HiSpeedBinary_Format(m, strFileNew1)
            If strCmdStatus = "Found" Then
                strFile = Convert15_To_16(strFileNew1)
                GoTo FoundFmt
            End If

            strEntry = "Stag Binary Rubout"
            Check_StagBinaryRubout_Format(m, strFileNew1)
            If strCmdStatus = "Found" Then
                GoTo EndChk
            End If

            strEntry = "Absolute Binary "
            Check_AbsoluteBinary(m, strFileNew1)
            If strCmdStatus = "Found" Then
                ' An Absolute Binary match uses the file bytes unchanged, nulls included, for the
                ' checksums.
                strFile = strFileNew1
                GoTo FoundFmt
            End If

' This label is reached either by a jump after a conversion, or by falling through after the
' Absolute Binary check fails. In the second case the If is false and control runs on into
' NotFound.
FoundFmt:
            If strCmdStatus = "Found" Then
                txtFlukeSig.Text = FlukeCkSum(strFile)

                ' Hex drops leading zeros, so the value is padded to 8 digits. Example: 0x1A2B
                ' gives "1A2B", then "00001A2B", then "0x00001A2B".
                txtCRC32.Text = Strings.Right(Hex(Crc32B.ComputeChecksum(strFile)), 8)
                If Len(txtCRC32.Text) < 8 Then
                    txtCRC32.Text = txtCRC32.Text.PadLeft(8, "0"c)
                End If
                txtCRC32.Text = "0x" & txtCRC32.Text

                ' The CRC-16 text is padded to at least 4 digits, while Right only caps it at 8.
                txtCRC16.Text = Strings.Right(Hex(CRC16.ComputeChecksum(strFile)), 8)
                If Len(txtCRC16.Text) < 4 Then
                    txtCRC16.Text = txtCRC16.Text.PadLeft(4, "0"c)
                End If
                txtCRC16.Text = "0x" & txtCRC16.Text

                txtFileCS.Text = Sumcheck(strFile)
                GoTo EndChk
            End If

        Catch MalformedEx As MalformedLineException
            ' Only MalformedLineException is caught here; any other exception from a detector or
            ' converter passes up to the caller.
            strEntry = "Error occured during " & strEntry & "check." _
                & vbCrLf & "File: " & strFileName
            MsgBox(strEntry & vbCrLf & MalformedEx.Message, CriticalOKOnly)
            GoTo EndChk
        End Try

NotFound:
        ' This message is built only when no detector matched. Its last line shows whatever text
        ' the Absolute Binary check left in strCmdStatus.
        strFmtCk = "File Format doesn't appear to match any of the following:" & vbCrLf
        strFmtCk = strFmtCk & "5-Level BNPF's (08-09)" & vbCrLf
        strFmtCk = strFmtCk & "Ascii Binary's (01-03, 05-07)" & vbCrLf
        strFmtCk = strFmtCk & "Ascii Hex's (50-53, 55-58)" & vbCrLf
        strFmtCk = strFmtCk & "Ascii Octal's (30-32, 35-37)" & vbCrLf
        strFmtCk = strFmtCk & "Binary's (10, 11, 16)" & vbCrLf
        strFmtCk = strFmtCk & "Fairchild Fairbug (80)" & vbCrLf
        strFmtCk = strFmtCk & "HP64000 Absolute (89)" & vbCrLf
        strFmtCk = strFmtCk & "Intel's (83, 88, 99)" & vbCrLf
        strFmtCk = strFmtCk & "MOSTech (81)" & vbCrLf
        strFmtCk = strFmtCk & "Motorola's (82, 87, 95)" & vbCrLf
        strFmtCk = strFmtCk & "RCA Cosmac (70)" & vbCrLf
        strFmtCk = strFmtCk & "Signetics (85)" & vbCrLf
        strFmtCk = strFmtCk & "Spectrum's (12-13)" & vbCrLf
        strFmtCk = strFmtCk & "Tektronix Hex's (86, 94)" & vbCrLf
        strFmtCk = strFmtCk & "Texas Instruments SDSMAC or SDSMAC-320 (4, 90)" & vbCrLf
        strFmtCk = strFmtCk & "JEDEC (91, 92)" & vbCrLf

        strFmtCk = strFmtCk & vbCrLf & "Perhaps Absolute Binary (16)" & vbCrLf
        strFmtCk = strFmtCk & "But Block Size not common: " & strCmdStatus
        Beep2()
        btnIOP.Text = "Chk File" & vbCrLf & "Frmt"
        MsgBox(strFmtCk, MsgBoxStyle.OkOnly, "File: " & strNameOnly & strExtension)

EndChk:
        ' Every path ends here, so the caption, color and cursor are restored whether or not
        ' Please Wait was shown.
        btnIOP.Text = "Chk File" & vbCrLf & "Frmt"
        btnIOP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Cursor = Cursors.Default
        Application.DoEvents()
    End Sub

    Private Sub btnFluke_Chk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFluke_Chk.Click
        MsgBox("Not implemented at this time.", MsgBoxStyle.OkOnly)
    End Sub

#End Region

End Class
