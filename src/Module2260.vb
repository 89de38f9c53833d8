' Holds the global state shared across the forms, plus helpers that read and write it. GetProgTest
' maps strModel and the checked device-type radio button to DevFileName and DecProgTest.
' FileFilter uses strModel and the I/O format text to build an open-file filter from a CSV table,
' and OpenFile feeds that filter to its dialog before storing the chosen path in strFileName,
' strPath, strNameOnly and strExtension. Sumcheck, FlukeCkSum and FlukeCkSm compute checksums over
' a byte buffer and write some of their results straight into text boxes on frmMainMenu and
' frmXlateFormat. PreConnectionTests gates actions on comport, the selected port and btn, and
' OpnExternalApp searches the drives to launch a helper program, with OpenWithHxd reading the
' strFileName that OpenFile set.
Imports System.IO

Module Module2260
    ''' <summary>
    ''' Set by GetProgTest for each model and left at 0 when no model matches. The values are powers
    ''' of two and several models share one, e.g. 8 for LogicPak and both XPRO1 entries.
    ''' </summary>
    Public DecProgTest As Integer
    ''' <summary>
    ''' When True, OpenFile leaves the dialog's file name blank instead of pre-filling it from
    ''' txtDataFile.
    ''' </summary>
    Public LogicDevice As Boolean
    Public DeviceChanged As Boolean
    Public FormatChanged As Boolean
    Public strBusyColor As Color
    Public strSerPortTimeout As String
    Public strSerPortTimeoutShort As String
    ''' <summary>
    ''' PreConnectionTests treats an empty string as meaning no connection has been established yet.
    ''' </summary>
    Public comport As String
    Public CriticalOKOnly As MsgBoxStyle
    Public CriticalOKCancel As MsgBoxStyle
    Public InfoOKOnly As MsgBoxStyle
    Public InfoOKCancel As MsgBoxStyle
    Public QuestionOKCancel As MsgBoxStyle
    Public QuestionYN As MsgBoxStyle
    Public QuestionYNCancel As MsgBoxStyle
    Public start_time As DateTime
    Public stop_time As DateTime
    Public elapsed_time As TimeSpan
    ''' <summary>
    ''' Set True at the start of GetProgTest and cleared only when strModel matches no branch.
    ''' </summary>
    Public ModelSelected As Boolean
    ''' <summary>
    ''' Built by GetProgTest as a model prefix followed by the device-type CSV name; "1Pak" leaves
    ''' it unchanged.
    ''' </summary>
    Public DevFileName As String
    Public strSavedTimeOutSetting As String
    Public strDeviceFootnote As String
    Public Stag3000Changed2Logic As Boolean

    ''' <summary>
    ''' Adds every byte into a Long and XORs all of them. It returns the sum as eight hex digits
    ''' split into two groups of four, and writes the XOR as two hex digits to both forms. Example:
    ''' bytes 1, 2, 255 give a sum of 258 = &amp;H102, returned as "0000 0102", and an XOR of 252,
    ''' shown as FC. An empty array throws at returnvalue(0).
    ''' </summary>
    Public Function Sumcheck(ByVal returnvalue() As Byte) As String
        Dim sum As Long = 0
        Dim XORsum, i As Integer
        Dim s As String
        ' XORsum is seeded from element 0, so the loop skips i = 0 for the XOR but not for the
        ' sum.
        XORsum = returnvalue(0)
        s = ""
        For i = 0 To returnvalue.Length - 1
            sum = sum + returnvalue(i)
            If i > 0 Then XORsum = XORsum Xor returnvalue(i)
        Next

        If Mid(frmMainMenu.txtIOFormat.Text, 1, 2) = "D" Then
            sum = sum - &H7F   'strip off parity if 7 bit
        End If

        ' Sums wider than 32 bits keep only their low eight digits, and shorter ones are
        ' left-padded with zeros, so the split below always sees eight characters.
        s = Hex(sum)
        If Len(s) > 8 Then s = Right(s, 8)
        If Len(s) < 8 Then s = StrDup(8 - Len(s), "0") & s
        s = Mid(s, 1, Len(s) - 4) & " " & Mid(s, Len(s) - 3, 4)

        frmXlateFormat.txtXOR.Text = Hex(XORsum).PadLeft(2, "0"c)
        frmMainMenu.txtXOR.Text = Hex(XORsum).PadLeft(2, "0"c)
        Return s
    End Function

    ''' <summary>
    ''' Set by OpenFile on a successful pick. strPath always ends in a backslash, and strExtension
    ''' includes its leading dot.
    ''' </summary>
    Public strFileName, strPath As String, strNameOnly As String, strExtension As String

    ''' <summary>
    ''' OpenFile resets strFileStatus to "" and sets it to "Cancel" on cancel or on an error, so it
    ''' can be tested after OpenFile returns.
    ''' </summary>
    Public strFileStatus As String, strCmdStatus As String, strCRC32PathFile As String
    ''' <summary>
    ''' Two-stage signature. Each byte is XORed with four taps of a 16-slot circular buffer and
    ''' stored in a fifth slot; then all 16 slots are shifted bit by bit into a feedback register.
    ''' The last four hex digits of that register are returned without zero padding, so a value of
    ''' &amp;H3A comes back as "3A".
    ''' </summary>
    Public Function FlukeCkSum(ByVal filedata As Byte()) As String
        ' Only slots 0 to 15 are used; the extra element allowed by the (16) bound is never
        ' touched.
        Dim CRC16tbl(16) As UInteger
        ' Current slot index of each tap: entries 0 to 3 are read positions and entry 4 is the
        ' write position.
        Dim ChkSumCmd(5) As UInteger
        Dim i, j, k, crc As Integer
        Dim VA, VB As UInteger
        Dim strFlukeCRC As String
        crc = 0
        j = filedata.Length
        For k = 0 To 15 : CRC16tbl(k) = 0 : Next
        ChkSumCmd(0) = 6 'A6
        ChkSumCmd(1) = 8 'A8
        ChkSumCmd(2) = 11 'B11
        ChkSumCmd(3) = 15 'B15
        ChkSumCmd(4) = 0
        ' The box is cleared here but not refilled; only FlukeCkSm writes the signature into it.
        frmMainMenu.txtFlukeSig.Text = ""
        For i = 0 To j - 1
            VA = filedata(i)
            For VB = 0 To 4
                ' Every tap moves back one slot per byte, wrapping from 0 to 15, so the spacing
                ' between taps stays fixed. Trace: for the first byte all slots are 0, so VA stays
                ' equal to the byte, it is stored in slot 0, and the taps become 5, 7, 10, 14 and
                ' 15. The second byte is XORed with slots 5, 7, 10 and 14, all still 0, and
                ' written to slot 15.
                k = ChkSumCmd(VB)
                If VB = 4 Then
                    CRC16tbl(k) = VA
                Else : VA = CRC16tbl(k) Xor VA
                End If
                If k = 0 Then k = 15 Else k = k - 1
                ChkSumCmd(VB) = k
            Next
        Next
        For VB = 0 To 15
            VA = CRC16tbl(VB)
            For j = 0 To 7
                ' And binds tighter than Or, so only the low bit of VA's bit 0 XORed with crc bits
                ' 6, 8, 11 and 15 enters as the new bit 0. crc is never masked, so higher bits
                ' shift out of the Integer, and only the low 16 bits reach the result.
                crc = (crc << 1) Or (VA Xor (crc >> 6) Xor (crc >> 8) Xor (crc >> 11) Xor (crc >> 15)) And 1
                VA = VA >> 1
            Next
        Next
        ' For a negative crc, Hex gives eight two's-complement digits, and their last four are
        ' still the low 16 bits.
        strFlukeCRC = Microsoft.VisualBasic.Right(Hex(crc), 4)
        Return strFlukeCRC
    End Function

    ''' <summary>
    ''' Same computation as FlukeCkSum, but the signature goes into frmMainMenu.txtFlukeSig instead
    ''' of being returned.
    ''' </summary>
    Public Sub FlukeCkSm(ByVal filedata As Byte())
        Dim CRC16tbl(16) As UInteger
        Dim ChkSumCmd(5) As UInteger
        Dim i, j, k, crc As Integer
        Dim VA, VB As UInteger
        crc = 0
        j = filedata.Length
        For k = 0 To 15 : CRC16tbl(k) = 0 : Next
        ChkSumCmd(0) = 6 'A6
        ChkSumCmd(1) = 8 'A8
        ChkSumCmd(2) = 11 'B11
        ChkSumCmd(3) = 15 'B15
        ChkSumCmd(4) = 0
        frmMainMenu.txtFlukeSig.Text = ""
        For i = 0 To j - 1
            VA = filedata(i)
            For VB = 0 To 4
                k = ChkSumCmd(VB)
                If VB = 4 Then
                    CRC16tbl(k) = VA
                Else : VA = CRC16tbl(k) Xor VA
                End If
                If k = 0 Then k = 15 Else k = k - 1
                ChkSumCmd(VB) = k
            Next
        Next
        For VB = 0 To 15
            VA = CRC16tbl(VB)
            ' Reusing i here does not disturb anything, because the byte loop above has already
            ' finished.
            For i = 0 To 7
                crc = (crc << 1) Or (VA Xor (crc >> 6) Xor (crc >> 8) Xor (crc >> 11) Xor (crc >> 15)) And 1
                VA = VA >> 1
            Next
        Next
        frmMainMenu.txtFlukeSig.Text = Microsoft.VisualBasic.Right(Hex(crc), 4)
    End Sub

    Public strModel As String

    Public grpExtrasState As Boolean  'for \extras
    Public grpMoreState As Boolean    'for \More
    Public WaitCurPt As Point

    '====================================================================
    '-                  1890A definitions
    '====================================================================
    Public bUniFamily As Boolean
    Public bAbort As Boolean
    ''' <summary>
    ''' Its Name is checked by PreConnectionTests and FileFilter, and both allow it to be Nothing.
    ''' </summary>
    Public btn As Button
    Public bUniPak As Boolean
    Public OutputData As Byte()
    Public bFORD_Device As Boolean
    Public intFORDRange As Integer
    Public strFordBlkSize As String
    Public strFordRAMStart As String
    Public strFordTotalMemBlkSize As String
    Public strInitialNulls100 As String
    Public strEnding100Nulls As String
    Public b1890A_EchoOn As Boolean
    Public strWaitMsg As String
    Public intHexTblWidth As Integer
    Public strLdEndNullsMsg As String
    Public strIOFormatFile As String
    Public strErrorFile As String
    Public strFootnoteFile As String
    Public bDoNotShowXlateLimitations As Boolean
    Public UniPrevSysConfigStates As Boolean()
    Public bLPTport As Boolean
    Public bAutoPollinProgress As Boolean
    Public strLocalAppDataFolder As String
    Public strUserDefaultDir As String
    Public strUserSettingsDir As String
    Public strAppStartUpPath As String
    Public bUniFamilyManualDeviceSelection As Boolean
    Public bUniFamilyGridViewDeviceSelection As Boolean
    Public bConnectionEstablished As Boolean
    Public UFamilyColScale As Integer = 100
    Public bNonzeroInputFileCancel As Boolean
    Public dw As Single
    Public dh As Single
    Public strAppDataPath As String
    Public Lf, Cr, Esc, Tab, Null, BkSp As String
    Public strInitialNulls50 As String
    Public strArrowToRubout As String
    Public strEnding2Nulls As String
    Public strEndingChksum As String
    Public strEnding50Nulls As String
    Public strEndingTerm As String
    Public bfrmXlateFormOpen As Boolean
    Public strSavedCommPort As String
    Public total_time As DateTime 'Total elapsed Programming as calculated and displayed

    Public bAutoConnect As Boolean
    Public DevIndex As Integer
    Public strLastError As String
    ''' <summary>
    ''' Plays the system beep unless the Mute box on frmMainMenu is checked; every error beep in
    ''' this module goes through it.
    ''' </summary>
    Public Sub Beep2()
        If frmMainMenu.chkMute.Checked Then Exit Sub
        Beep()
    End Sub

    ''' <summary>
    ''' Returns the control's centre in screen coordinates, provided the control sits in a container
    ''' whose own parent is a Form. Example: a form at (100, 50) with margin (8, 31), a container at
    ''' (10, 20) and a control at (5, 5) sized 40 x 20 give (100+8+10+5+20, 50+31+20+5+10) = (143,
    ''' 116). A grandparent that is not a Form makes CType throw.
    ''' </summary>
    Public Function GetCenterOfControl(ByVal xControl As Control) As Point
        Dim ptCenter As New Point
        Dim frmParent As Form
        Dim szMargin As Size
        ' With no parent, only the control's own location is used, so the result is relative to
        ' whatever holds the control.
        If Not xControl.Parent Is Nothing Then ptCenter = xControl.Parent.Location
        If Not xControl.Parent Is Nothing AndAlso Not xControl.Parent.Parent Is Nothing Then
            frmParent = CType(xControl.Parent.Parent, Form)
            szMargin = GetFormMargin(frmParent)
            ptCenter.X = ptCenter.X + frmParent.Location.X + szMargin.Width
            ptCenter.Y = ptCenter.Y + frmParent.Location.Y + szMargin.Height
        End If
        ' CInt rounds halves to even, so an odd width or height can move the centre by one pixel.
        ptCenter.X = CInt(ptCenter.X + xControl.Location.X + xControl.Width / 2)
        ptCenter.Y = CInt(ptCenter.Y + xControl.Location.Y + xControl.Height / 2)
        Return ptCenter
    End Function

    ''' <summary>
    ''' Border width and title-bar height: the client area's top-left in screen coordinates minus
    ''' the window's top-left.
    ''' </summary>
    Public Function GetFormMargin(ByVal f As Form) As Size
        Dim rectClient As Rectangle = f.RectangleToScreen(f.ClientRectangle)
        Return New Size With {.Height = rectClient.Top - f.Top, .Width = rectClient.Left - f.Left}
    End Function

    ''' <summary>
    ''' Checks in order that a port is selected in the list, that comport has been filled, and that
    ''' a family/pinout code is present; the first failure beeps and returns False. The last check
    ''' is skipped for the UniFamily, for 1Pak, when btn is Nothing, and when btn is one of the four
    ''' buttons named below.
    ''' </summary>
    Public Function PreConnectionTests() As Boolean
        Dim bResult As Boolean = True
        ' A missing port selection fails with only the beep and no message.
        If frmMainMenu.lbxCOMMPort.SelectedItem Is Nothing Then
            Beep2()
            bResult = False
        ElseIf comport = "" Then
            Beep2()
            bResult = False
            If Not bUniFamilyGridViewDeviceSelection Then MsgBox("You must click on 'Establish/Test Connection' first.", CriticalOKOnly)
        Else
            If frmMainMenu.txtFam_Pin.Text = "" And Not bUniFamily Then
                If Not btn Is Nothing Then
                    If strModel <> "1Pak" And btn.Name <> "btnDevID" And btn.Name <> "btnErrorCodes" And btn.Name <> "btnClrRAM" And btn.Name <> "btnFillRAM" Then
                        Beep2()
                        MsgBox("No Device P/N selected!", CriticalOKOnly, "Send Family/Pinout Code to Programmer")
                        bResult = False
                        Return bResult
                    End If
                End If
            End If
        End If
        Return bResult
    End Function

    ''' <summary>
    ''' Clears DecProgTest and sets ModelSelected, then picks the CSV name and DecProgTest from
    ''' strModel and the device-type radio button, enabling or disabling frmDevSelect's radio
    ''' buttons for that model. Buttons are only switched in the branches that name them, so a
    ''' button disabled for an earlier model stays disabled unless the new model's branch enables
    ''' it; only rbtLogicAs is reset first.
    ''' </summary>
    Public Sub GetProgTest()
        DecProgTest = 0
        ModelSelected = True
        Dim strDevType As String = ""
        ' With no radio button checked, strDevType stays "", so DevFileName is just the model
        ' prefix, e.g. "60" for Model 60.
        If frmDevSelect.rbtlogic.Checked Then
            strDevType = "Logic.csv"
        ElseIf frmDevSelect.rbtLogicAs.Checked Then
            strDevType = "LogicAs.csv"
        ElseIf frmDevSelect.rbtMemory.Checked Then
            strDevType = "Mem.csv"
        ElseIf frmDevSelect.rbtMicro.Checked Then
            strDevType = "Micro.csv"
        End If
        ' Disabled before the model test, so it stays usable only under branches that set it True:
        ' Model 60, Stag3000, LogicPak and the UniFamily models.
        frmDevSelect.rbtLogicAs.Enabled = False

        If strModel = "Model 60" Then
            DevFileName = "60" & strDevType
            DecProgTest = 4096
            frmDevSelect.rbtMicro.Enabled = False
            frmDevSelect.rbtLogicAs.Enabled = True
        ElseIf strModel = "Minato1866" Then
            DevFileName = "Minato1866" & strDevType
            DecProgTest = 1
            frmDevSelect.rbtLogicAs.Enabled = False
            frmDevSelect.rbtlogic.Enabled = False
            frmDevSelect.rbtMicro.Enabled = False
        ElseIf strModel = "Minato1890A" Then
            DevFileName = "Minato1890A-4.32r1" & strDevType
            DecProgTest = 2
            frmDevSelect.rbtLogicAs.Enabled = False
            frmDevSelect.rbtlogic.Enabled = False
            frmDevSelect.rbtMicro.Enabled = False
        ElseIf strModel = "Digelec804-5" Then
            DevFileName = "Digelec804-5" & strDevType
            DecProgTest = 4
            frmDevSelect.rbtLogicAs.Enabled = False
            frmDevSelect.rbtlogic.Enabled = False
            frmDevSelect.rbtMicro.Enabled = True
        ElseIf strModel = "Stag3000" Then
            DevFileName = "Stag3000" & strDevType
            DecProgTest = 1
            frmDevSelect.rbtLogicAs.Enabled = True
        ElseIf strModel = "Series 22" Then
            DevFileName = "22" & strDevType
            DecProgTest = 1024
            frmDevSelect.rbtlogic.Enabled = False
        ElseIf strModel = "Series 22A+FORD" Then
            DevFileName = "22A+FORD" & strDevType
            DecProgTest = 1024
            frmDevSelect.rbtlogic.Enabled = False
        ElseIf strModel = "GangPak" Then
            DevFileName = "Gangpak" & strDevType
            DecProgTest = 16
            frmDevSelect.rbtlogic.Enabled = False
            frmDevSelect.rbtMicro.Enabled = False
        ElseIf strModel = "LogicPak" Then
            DevFileName = "LogicPak" & strDevType
            DecProgTest = 8
            frmDevSelect.rbtlogic.Enabled = True
            frmDevSelect.rbtLogicAs.Enabled = True
            frmDevSelect.rbtMemory.Enabled = False
            frmDevSelect.rbtMicro.Enabled = False
        ElseIf strModel = "UniPak2" Then
            DevFileName = "Unipak2" & strDevType
            DecProgTest = 2
            frmDevSelect.rbtlogic.Enabled = False
            frmMainMenu.chkIDChk.Enabled = True
        ElseIf strModel = "UniPak2B" Then
            DevFileName = "Unipak2b" & strDevType
            DecProgTest = 2
            frmDevSelect.rbtlogic.Enabled = False
            frmMainMenu.chkIDChk.Enabled = True
        ElseIf strModel = "201" Then
            DevFileName = "201" & strDevType
            DecProgTest = 8192
            frmDevSelect.rbtlogic.Enabled = False
        ElseIf strModel = "212" Then
            DevFileName = "212" & strDevType
            DecProgTest = 128
            frmDevSelect.rbtlogic.Enabled = True
        ElseIf strModel = "288" Then
            DevFileName = "288" & strDevType
            DecProgTest = 32
            frmDevSelect.rbtlogic.Enabled = False
        ElseIf strModel = "280" Then
            DevFileName = "280" & strDevType
            DecProgTest = 16384
            frmDevSelect.rbtlogic.Enabled = False
        ElseIf strModel = "Series 1000" Then
            DevFileName = "1000" & strDevType
            DecProgTest = 64
            frmDevSelect.rbtlogic.Enabled = False
            frmMainMenu.chkIDChk.Enabled = True
        ElseIf strModel = "PSX500/1000" Then
            DevFileName = "PSX500Dash-" & strDevType
            DecProgTest = 64
            frmDevSelect.rbtlogic.Enabled = False
            frmMainMenu.chkIDChk.Enabled = True
            frmMainMenu.rbtBaud38400.Enabled = True
        ElseIf strModel = "UniPak" Then
            DevFileName = "Unipak" & strDevType
            frmDevSelect.rbtlogic.Enabled = False
            DecProgTest = 2
        ElseIf strModel = "MOSPak" Then
            DevFileName = "MOSpak" & strDevType
            DecProgTest = 4
            frmDevSelect.rbtlogic.Enabled = False
            frmDevSelect.rbtMicro.Enabled = False
        ElseIf strModel = "1Pak" Then
            DecProgTest = 2
        ElseIf strModel = "UniSite" Or strModel = "2900" Or strModel = "3900" Or strModel = "AutoSite" Then
            DevFileName = "UniFamily-Dash-" & strDevType
            DecProgTest = 32768
            frmDevSelect.rbtlogic.Enabled = True
            frmDevSelect.rbtMicro.Enabled = True
            frmDevSelect.rbtLogicAs.Enabled = True
        ElseIf InStr(strModel, "XPRO1_UM1") <> 0 Then
            DevFileName = "LogDev-XPRO1_UM1" & strDevType
            DecProgTest = 8
            frmDevSelect.rbtlogic.Enabled = False
            frmDevSelect.rbtMicro.Enabled = True
            frmDevSelect.rbtLogicAs.Enabled = False
            frmDevSelect.rbtLogicAs.Enabled = False
        ElseIf InStr(strModel, "XPRO1_GD32") <> 0 Then
            DevFileName = "LogDev-XPRO1_GD32" & strDevType
            DecProgTest = 8
            frmDevSelect.rbtlogic.Enabled = False
            frmDevSelect.rbtMicro.Enabled = False
            frmDevSelect.rbtLogicAs.Enabled = False
            frmDevSelect.rbtLogicAs.Enabled = False
        Else
            ModelSelected = False
        End If
    End Sub

    ''' <summary>
    ''' Returns "PASS" if every character is a hex digit of either case, otherwise "FAIL" at the
    ''' first bad one. "1aF" passes, "1G" fails, and an empty string passes.
    ''' </summary>
    Public Function TestForHex(ByVal string2test As String) As String
        Dim strValidChars As String = "0123456789abcdefABCDEF"
        Dim strChar As String
        Dim strResult As String = "PASS"
        Dim i As Integer
        For i = 1 To Len(string2test)
            strChar = Mid(string2test, i, 1)
            If InStr(strValidChars, strChar) = 0 Then
                strResult = "FAIL"
                Exit For
            End If
        Next
        Return strResult
    End Function

    ''' <summary>
    ''' Returns "PASS" when the string holds only digits, commas and minus signs, in any position,
    ''' so "1,-2" and "--" both pass. The whole string is scanned even after a failure, and an empty
    ''' string passes.
    ''' </summary>
    Public Function TestForDec(ByVal string2test As String) As String
        Dim strValidChars As String = "-,0123456789"
        Dim strChar As String
        Dim strResult As String = "PASS"
        Dim i As Integer
        For i = 1 To Len(string2test)
            strChar = Mid(string2test, i, 1)
            If InStr(strValidChars, strChar) = 0 Then strResult = "FAIL"
        Next
        Return strResult
    End Function

    '====================================================================
    '-                     Global Variables
    '====================================================================

    Public Function FileFilter(ByVal intIOFmt As Integer) As String
        ' Builds an OpenFileDialog filter from a CSV table of I/O formats: the model picks the
        ' file, the format key picks the row, and the result is one entry for that format followed
        ' by All files. Rows go into strTbl, which holds fields 1 to 5 of up to 65 rows; rows
        ' whose first field starts with "*" are skipped.
        Dim strFilter As String = ""
        Dim i, j As Integer, strFieldData() As String
        Dim strIOFmtFileFull As String
        Dim strTbl(65, 5) As String, m As Integer, strIOFmtFile, strMatch, strDefExtn As String
        strIOFmtFile = "IOExtensions.csv"

        If strModel = "Minato1866" Then
            strIOFmtFile = "M1866IOExtns.csv"
        ElseIf strModel = "Minato1890A" Then
            strIOFmtFile = "M1890AIOExtns.csv"
        ElseIf strModel = "Digelec804-5" Then
            strIOFmtFile = "Digelec804-5IOExtns.csv"
        ElseIf strModel = "Stag3000" Then
            strIOFmtFile = "Stag3000IOExtns.csv"
        End If

        ' A code of 100 forces the Stag3000 table; codes above 100 force the general table and are
        ' reduced by 100, so 105 becomes 5.
        If intIOFmt = 100 Then
            strIOFmtFile = "Stag3000IOExtns.csv"
        ElseIf intIOFmt > 100 Then
            strIOFmtFile = "IOExtensions.csv"
            intIOFmt = intIOFmt - 100
        End If

        ' strUserSettingsDir is joined with no separator, so it must end in one. A copy found
        ' there overrides the bare file name, which otherwise resolves against the current
        ' directory.
        strIOFmtFileFull = strUserSettingsDir & strIOFmtFile

        If My.Computer.FileSystem.FileExists(strIOFmtFileFull) Then
            strIOFmtFile = strIOFmtFileFull
        End If

        Dim strLines As String() = System.IO.File.ReadAllLines(strIOFmtFile)
        m = strLines.Length
        ' The row key is normally the first two characters of txtIOFormat.
        strMatch = Microsoft.VisualBasic.Left(frmMainMenu.txtIOFormat.Text, 2)
        ' Saving a copy from the translate form matches on the numeric code instead, converted to
        ' text, so 5 becomes "5".
        If Not btn Is Nothing AndAlso frmXlateFormat.Visible AndAlso btn.Name = "btnSaveCopy" Then
            strMatch = intIOFmt
        End If
        ' Applied last, so for Stag3000 the one-character key wins even over the btnSaveCopy case.
        If strModel = "Stag3000" Then strMatch = Microsoft.VisualBasic.Left(frmMainMenu.txtIOFormat.Text, 1)
        strFilter = ""
        Try
            Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(strIOFmtFile)
                MyReader.TextFieldType = FileIO.FieldType.Delimited
                MyReader.SetDelimiters(",")
                MyReader.HasFieldsEnclosedInQuotes = True
                i = 1
                j = 1
                Do While Not MyReader.EndOfData
                    Try
                        strFieldData = MyReader.ReadFields()
                        For Each currentField As String In strFieldData
                            ' j is still 1 when the jump happens, so the next row starts cleanly
                            ' and i is not advanced for the skipped line.
                            If j = 1 And Mid(currentField, 1, 1) = "*" Then GoTo SkipThisLine
                            strTbl(i, j) = currentField
                            j = j + 1
                        Next currentField
                        i = i + 1
                        j = 1
                    Catch ex As FileIO.MalformedLineException
                        Beep2()
                        MsgBox("Line " & ex.Message & "is not valid and will be skipped.")
                    End Try
SkipThisLine:
                Loop
            End Using
        Catch ex2 As Exception
            Beep2()
            MsgBox("Error reading IO Format File: " & strIOFmtFile & vbCrLf & ex2.Message & vbCrLf & "Will abort!")
            GoTo SkipThisExtn
        End Try

        strFilter = ""
        ' Column 2 is the key, column 3 the description and column 5 the extension. The first
        ' matching row wins, and no match leaves only All files.
        For j = 1 To i - 1
            If strTbl(j, 2) = strMatch Then
                ' JED rows keep the full description and also accept .gjd, giving
                ' "description|*.JED;*.gjd|".
                If UCase(strTbl(j, 5)) = "JED" Then
                    strFilter = strTbl(j, 3) & "|*." & strTbl(j, 5) & ";*.gjd|"
                Else
                    ' Other rows show only the first word of the description: a row "Binary Image"
                    ' with extension bin gives "Binary (*.bin ) |*.bin|", before All files is
                    ' appended.
                    If InStr(strTbl(j, 3), " ") Then
                        strDefExtn = Mid(strTbl(j, 3), 1, InStr(strTbl(j, 3), " ") - 1)
                    Else : strDefExtn = strTbl(j, 3)
                    End If
                    If strDefExtn = "Texas" Then
                        strDefExtn = "TI"
                    End If
                    strFilter = strDefExtn & " (*." & strTbl(j, 5) & " ) |*." & strTbl(j, 5) & "|"
                End If
                Exit For
            End If
        Next j

        strFilter = strFilter & "All files (*.*)|*.*"

SkipThisExtn:
        Return strFilter
    End Function

    ''' <summary>
    ''' Shows an open dialog starting in txtDataFile's folder and, on OK, stores the choice in
    ''' strFileName, strPath, strNameOnly, strExtension and txtDataFile. A strFltr of "0" offers
    ''' only All files; any other value asks FileFilter, with intIOFmt still 0, so the model's table
    ''' and txtIOFormat decide. Cancel or any exception sets strFileStatus to "Cancel".
    ''' </summary>
    Public Sub OpenFile(ByVal strFltr As String)
        Dim iLastSlash, intIOFmt As Integer

        ' The slash position is taken before the default "C:\" is written. A name with no
        ' separator therefore leaves InitialDirectory unset.
        iLastSlash = InStrRev(frmMainMenu.txtDataFile.Text, IO.Path.DirectorySeparatorChar)
        If InStr(frmMainMenu.txtDataFile.Text, IO.Path.DirectorySeparatorChar) = 0 Then frmMainMenu.txtDataFile.Text = "C:\"

        Try
            Using OpenFileDialog1 As New OpenFileDialog
                OpenFileDialog1.Title = ("Select File to Load...")
                If Not iLastSlash = 0 Then
                    ' Left keeps everything up to and including the last separator, so the initial
                    ' folder ends with a backslash.
                    strPath = Microsoft.VisualBasic.Left(frmMainMenu.txtDataFile.Text, iLastSlash)
                    OpenFileDialog1.InitialDirectory = strPath
                End If

                If strFltr = "0" Then
                    OpenFileDialog1.Filter = "All files (*.*)|*.*"
                Else
                    OpenFileDialog1.Filter = FileFilter(intIOFmt)
                End If

                OpenFileDialog1.RestoreDirectory = True
                If Not LogicDevice Then OpenFileDialog1.FileName = frmMainMenu.txtDataFile.Text

                strFileStatus = ""
                ' The Home keystroke is queued before ShowDialog blocks, so it is processed once
                ' the dialog is showing.
                SendKeys.Send("{HOME}")

                If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    strFileName = OpenFileDialog1.FileName
                    strPath = System.IO.Path.GetDirectoryName(OpenFileDialog1.FileName)
                    ' GetDirectoryName drops the trailing separator except at a drive root, so one
                    ' is added here to keep strPath ending in a backslash.
                    If Not Microsoft.VisualBasic.Right(strPath, 1) = "\" Then strPath = strPath & "\"

                    strExtension = System.IO.Path.GetExtension(OpenFileDialog1.FileName)
                    strNameOnly = System.IO.Path.GetFileNameWithoutExtension(OpenFileDialog1.FileName)
                    frmMainMenu.txtDataFile.Text = strFileName
                Else
                    strFileStatus = "Cancel"
                    Exit Sub
                End If

            End Using
        Catch ex As Exception
            MsgBox("An error occurred opening Directory or File." & vbCrLf & "Will abort." & vbCrLf & ex.Message, CriticalOKOnly, "FILE ERROR")
            strFileStatus = "Cancel"
        End Try

    End Sub

    ''' <summary>
    ''' OpnExternalApp looks for this relative path under each drive's Program* folders, its WINDOWS
    ''' folder and its root; the file name is the only argument.
    ''' </summary>
    Public Sub OpenWithNotepad(ByVal strFileName As String)
        Dim strParam, strNotepad As String
        strParam = strFileName
        strNotepad = "\System32\Notepad.exe"
        OpnExternalApp(strNotepad, strParam)
    End Sub

    ''' <summary>
    ''' Starts the terminal program with fixed serial settings as its arguments and no file.
    ''' </summary>
    Public Sub OpenWithPutty()
        Dim strParam, strPutty As String
        strParam = """"""" -sercfg 9600,8,n,1,N"""""""
        strPutty = "\Putty\Putty.exe"
        OpnExternalApp(strPutty, strParam)
    End Sub

    ''' <summary>
    ''' Uses the module-level strFileName, so it opens whatever OpenFile last picked, wrapped in
    ''' quote characters.
    ''' </summary>
    Public Sub OpenWithHxd()
        Dim strParam, strHxD As String
        strParam = """""""" & strFileName & """"""""
        strHxD = "\HxD\HxD.exe"
        OpnExternalApp(strHxD, strParam)
    End Sub

    ''' <summary>
    ''' Searches each drive for strApp, which must start with a backslash: first top-level Program*
    ''' folders, then a WINDOWS folder, then the drive root. It starts the first copy found with
    ''' strParam as its arguments and returns; if no drive has it, a not-found message is shown.
    ''' </summary>
    Public Sub OpnExternalApp(ByVal strApp As String, ByVal strParam As String)
        Dim strCDrive As String = "C:\"
        Dim strProgramFiles As String
        Dim strPrgm86 As String = StrDup(255, " ")
        Dim drives As System.IO.DriveInfo() = System.IO.DriveInfo.GetDrives()
        Dim i As Integer = 0, drive As System.IO.DriveInfo, strDirectoryName As String

        For Each drive In drives
            ' Only fixed drives update strCDrive, so a non-fixed drive in the list repeats the
            ' search of the last fixed drive, or of C:\ if none came before it.
            If drive.DriveType = IO.DriveType.Fixed Then
                strCDrive = drive.Name
            End If

            ' The "Program*" pattern also matches folders such as Program Files (x86) and
            ' ProgramData.
            For Each strDirectoryName In My.Computer.FileSystem.GetDirectories(strCDrive, Microsoft.VisualBasic.FileIO.SearchOption.SearchTopLevelOnly, "Program*")

                If IO.File.Exists(strDirectoryName & strApp) Then
                    Dim startInfo As New System.Diagnostics.ProcessStartInfo
                    startInfo.FileName = strDirectoryName & strApp
                    startInfo.Arguments = strParam
                    System.Diagnostics.Process.Start(startInfo)
                    Exit Sub
                End If
            Next strDirectoryName

            For Each strDirectoryName In My.Computer.FileSystem.GetDirectories(strCDrive, Microsoft.VisualBasic.FileIO.SearchOption.SearchTopLevelOnly, "WINDOWS")

                If IO.File.Exists(strDirectoryName & strApp) Then
                    Dim startInfo As New System.Diagnostics.ProcessStartInfo
                    startInfo.FileName = strDirectoryName & strApp
                    startInfo.Arguments = strParam
                    System.Diagnostics.Process.Start(startInfo)
                    Exit Sub
                End If
            Next strDirectoryName

            If IO.File.Exists(strCDrive & strApp) Then
                Dim startInfo As New System.Diagnostics.ProcessStartInfo
                startInfo.FileName = strCDrive & strApp
                startInfo.Arguments = strParam
                System.Diagnostics.Process.Start(startInfo)
                Exit Sub
            End If
        Next drive

        MsgBox(strApp & vbCrLf & "Not found.", CriticalOKOnly, "Application Not Found")

    End Sub

End Module
