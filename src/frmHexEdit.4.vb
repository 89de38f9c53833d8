' Event handlers on the hex editor form that move hex text between the Windows clipboard and the
' hex table (rtbHexTbl), and compute checksums over a selection. Paste cleans and validates the
' clipboard text, aligns the caret to the start of a byte, rewrites the clipboard as
' space-separated byte pairs, overwrites an equal span of the table, and marks it red. Paste
' shares intCopySelLen and intPasteSelLen with the copy code and raises bPaste while it changes
' the table. Sumcheck reads the selected byte pairs once and builds several running sums, XORs and
' a byte array for the CRC routines, then shows the results in frmDataChecks. The two copy buttons
' rebuild the tables as text, with each row prefixed by its line from rtbAddr unless a raw mode is
' checked.
Partial Public Class frmHexEdit
    Inherits System.Windows.Forms.Form

#Region "Paste"
    Private Sub PasteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasteToolStripMenuItem.Click
        ' Taken before any caret adjustment, so it holds the length the user actually selected;
        ' step #6 compares it with the length being pasted.
        intPasteSelLen = Len(rtbHexTbl.SelectedText)
        Dim intStartPoint As Integer
        Dim strMsg As String = ""
        intStartPoint = rtbHexTbl.SelectionStart
        Dim strClipBoardContents As String = Clipboard.GetText
        Dim strTemp As String
        Dim i, k As Integer

        If My.Computer.Clipboard.ContainsImage() = True Then
            Beep2()
            MsgBox("Windows Clipboard contains image!" & vbCrLf & _
                   "Cannot paste into Hex Table.", MsgBoxStyle.Critical, "Error Pasting Data")
            Exit Sub
        Else

            ' Dashes, spaces and line breaks are removed so that only the nibbles are left, and
            ' the empty and odd-length checks count nibbles only.
            strClipBoardContents = strClipBoardContents.Replace("-", "")
            'Remove spaces which may have been inserted when data was copied
            strClipBoardContents = Replace(strClipBoardContents, " ", "")
            'Remove possible CR or LF characters
            strClipBoardContents = Replace(strClipBoardContents, ControlChars.Lf, "")
            strClipBoardContents = Replace(strClipBoardContents, ControlChars.Cr, "")
            If Len(strClipBoardContents) = 0 Then
                Beep2()
                MsgBox("Windows Clipboard empty or contains only space(s)!" & vbCrLf & _
                       "Cannot paste into Hex Table.", MsgBoxStyle.Critical, "Error Pasting Data")
                Exit Sub
            ElseIf Len(strClipBoardContents) Mod 2 <> 0 Then
                Beep2()
                MsgBox("Windows Clipboard contains an incomplete byte!" & vbCrLf & _
                       "(Uneven number of nibbles)" & vbCrLf & _
                        "Cannot paste into Hex Table.", MsgBoxStyle.Critical, "Error Pasting Data")
                Exit Sub
            End If

            'Check Clipboard Data for anything other than a Hex value
            For k = 1 To Len(strClipBoardContents)
                ' Each nibble must be 0-9 or A-F in either case. Validation happens before any
                ' change to the table, so a bad clipboard leaves the table untouched.
                strTemp = Mid(strClipBoardContents, k, 1)
                If Not Char.IsDigit(strTemp) And
                    UCase(strTemp) <> "A" And
                    UCase(strTemp) <> "B" And
                    UCase(strTemp) <> "C" And
                    UCase(strTemp) <> "D" And
                    UCase(strTemp) <> "E" And
                    UCase(strTemp) <> "F" Then
                    Beep2()
                    MsgBox("Error converting copy data to Hex Table!" & vbCrLf & _
                           "Perhaps copy data contains non-Hexadecimal characters.", MsgBoxStyle.Critical, "Error Pasting Data")
                    Exit Sub
                End If
            Next
            Try
                ' strMsg records the block reached, so the catch below can say where a failure
                ' happened.
                strMsg = "If Block #1"
                ' With no earlier copy length, the raw clipboard text length is used. Step #4a
                ' replaces it whenever it reformats the clipboard.
                If intCopySelLen = 0 And Clipboard.GetText <> "" Then intCopySelLen = Len(Clipboard.GetText)
                strMsg = "If Block #2"
                If rtbHexTbl.SelectedText = "" Then
                    ' With nothing selected, one character is selected so the checks below have
                    ' text to test.
                    rtbHexTbl.SelectionLength = 1
                    intStartPoint = rtbHexTbl.SelectionStart
                End If
                strMsg = "If Block #3"
                ' Aligns to the first nibble. In "AB CD", with the caret on D (index 4) and length
                ' 1, the second character is empty, so the start moves to 3 (C). With the caret on
                ' C (index 3), it moves to the space at 2, and block #4 moves it back to 3.
                If Mid(rtbHexTbl.SelectedText, 1, 1) <> " " And
                   Mid(rtbHexTbl.SelectedText, 2, 1) <> " " _
                   And rtbHexTbl.SelectionStart <> 0 Then
                    rtbHexTbl.SelectionStart = rtbHexTbl.SelectionStart - 1
                    intStartPoint = rtbHexTbl.SelectionStart
                End If
                strMsg = "If Block #4"
                If Mid(rtbHexTbl.SelectedText, 1, 1) = " " Then
                    rtbHexTbl.SelectionStart = rtbHexTbl.SelectionStart + 1
                    intStartPoint = rtbHexTbl.SelectionStart
                End If

                strMsg = "If Block #4a"
                'Add space(s) between each byte
                If Len(Clipboard.GetText) <> (3 * Len(strClipBoardContents)) / 2 Then
                    strTemp = ""
                    strClipBoardContents = UCase(strClipBoardContents)
                    For i = 1 To Len(strClipBoardContents)
                        If Mid(strClipBoardContents, i + 2, 1) <> " " Then
                            strTemp = strTemp & Mid(strClipBoardContents, i, 2) & " "
                        End If
                        ' With the Next, this steps i by two, one byte pair per pass.
                        i = i + 1
                    Next
                    If strClipBoardContents <> strTemp Then
                        strClipBoardContents = strTemp
                        ' The reformatted text goes back to the clipboard because rtbHexTbl.Paste
                        ' below pastes whatever the clipboard holds.
                        Clipboard.SetText(strClipBoardContents, TextDataFormat.Text)
                        intCopySelLen = Len(strClipBoardContents)
                    End If
                End If

                strMsg = "If Block #5"
                ' Blocks a paste that would run past the end of the table text.
                If intStartPoint + intCopySelLen > Len(rtbHexTbl.Text) Then
                    Beep2()
                    MsgBox("Copy operation would exceed length of Hex Table!", CriticalOKOnly, "Copy Error")
                    Exit Sub
                End If
                strMsg = "If Block #6"
                ' Widens or narrows the selection to the pasted length, so the paste overwrites
                ' that many characters in place and the table length stays the same.
                If intPasteSelLen <> intCopySelLen Then rtbHexTbl.SelectionLength = intCopySelLen
            Catch exErr As Exception
                MsgBox("Paste error at " & strMsg & vbCrLf & exErr.Message, CriticalOKOnly, "Paste Error")
                Exit Sub
            End Try
            ' bPaste stays True while the table is changed and recoloured. It is cleared before
            ' the TextChanged handler is called directly.
            bPaste = True
            rtbHexTbl.Paste(DataFormats.GetFormat(DataFormats.Text))
            ' Reselects the pasted span and colours it red so the changed bytes stand out.
            rtbHexTbl.SelectionStart = intStartPoint
            rtbHexTbl.SelectionLength = intCopySelLen
            rtbHexTbl.SelectionColor = Color.Red
            bPaste = False
            rtbHexTbl_TextChanged(Nothing, Nothing)
            'Make 'Save' button available
            btnSave.Enabled = True
        End If
    End Sub

#End Region

#Region "Data Checks"
    Private Sub SumcheckToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SumcheckToolStripMenuItem.Click
        Dim byPckCkSum As Byte()
        Dim i, intSelLen, j, intSelStart, intCkSum, intByte, intLowCkSum, intByteVal, intAscCkSum, intXor4B, intXor2B As Integer
        Dim strByte, str4sComply, str1sCompY, strXOR, str2sCompASCY, strSigX, strCRC32B, strCRC16B, strCopy As String
        Dim strCRC16, strSigS, strCRC16B_X25, str2sCmplSR, strSaveFluke As String
        Dim intOffset, intArrayPos, intLowByte As Integer

        If rtbHexTbl.SelectedText = Nothing Then
            Beep2()
            MsgBox("Please select Hex values for Sumcheck Operation", CriticalOKOnly, "No Selection Made")
            Exit Sub
        End If
        intSelStart = 1
        intSelLen = rtbHexTbl.SelectionLength
        intCkSum = 0
        strByte = ""
        intLowCkSum = 0
        str4sComply = ""
        intOffset = 0
        str1sCompY = ""
        intAscCkSum = 0
        str2sCompASCY = ""
        intXor4B = 0
        strXOR = ""
        intXor2B = 0
        str2sCmplSR = ""
        j = 0
        strSigS = ""
        intByte = 0
        strSigX = ""
        strSaveFluke = ""
        strCRC32B = ""
        strCRC16 = ""
        strCRC16B = ""
        ReDim byPckCkSum(intSelLen)
        intArrayPos = 0
        ' Closing an open results form first means Show below opens it again with fresh text.
        If frmDataChecks.Visible = True Then frmDataChecks.Close()
        frmMainMenu.WaitMsg("On")
        intByteVal = 0
        strCopy = rtbHexTbl.SelectedText
        intLowByte = 0
        strCopy = Replace(strCopy, " ", "")
        intSelLen = Len(strCopy)


        Try
            For i = intSelStart To intSelStart + intSelLen - 1
                strByte = Mid(strCopy, i, 2)
                intByteVal = Convert.ToInt32(strByte, 16)
                intCkSum = intCkSum + intByteVal
                intLowCkSum = intLowCkSum + intByteVal


                ' Sum of the ASCII codes of the two hex characters. For an odd nibble count, the
                ' last pass reads an empty second character, Asc throws, and the catch reports
                ' uneven nibbles.
                intLowByte = Asc(Mid(strCopy, i, 1)) + Asc(Mid(strCopy, i + 1, 1))
                intAscCkSum = intAscCkSum + intLowByte
                ' Keeps the low and ASCII sums within 20 bits (0 to 0xFFFFF). The final
                ' complements then keep 16 of those bits.
                If intLowCkSum > 1048575 Then intLowCkSum = intLowCkSum - 1048576
                If intAscCkSum > 1048575 Then intAscCkSum = intAscCkSum - 1048576
                If i <> intSelStart Then
                    intXor4B = intXor4B Xor intByteVal
                    intXor2B = intXor2B Xor intByteVal

                    'Rotate Left 1 bit
                    intXor2B = 2 * intXor2B
                    If intXor2B > 255 Then
                        intXor2B = intXor2B - 256 + 1
                    End If
                Else
                    intXor4B = intByteVal
                    intXor2B = intByteVal
                End If
                ' Adds the two nibbles of the byte, so "9F" contributes 9+15 = 24 to the 4-bit
                ' sumcheck in j.
                intByte = Convert.ToInt32(Mid(strByte, 1, 1), 16) + Convert.ToInt32(Mid(strByte, 2, 1), 16)
                j = j + intByte
                'TO BE USED FOR CRC16 & CRC32B
                byPckCkSum(intArrayPos) = CByte(intByteVal)
                intArrayPos = intArrayPos + 1
                i = i + 1
            Next

            strByte = Hex(CStr(intCkSum)).PadLeft(8, "0")
            ' Shown as two groups of four hex digits, e.g. sum 0x1FE gives "0000 01FE".
            strByte = Mid(strByte, 1, 4) & " " & Mid(strByte, 5, 4)
            intOffset = intLowCkSum Xor 1048575
            ' One's complement within 20 bits, keeping hex digits 2-5 (the low 16 bits). Sum 0x1FE
            ' XOR 0xFFFFF = 0xFFE01, giving "FE01".
            str1sCompY = Hex(CStr(intOffset)).PadLeft(5, "0")
            str1sCompY = Mid(str1sCompY, 2, 4)
            ' Two's complement is one more. 0xFFE02 gives "FE02". A zero sum gives 0x100000, whose
            ' digits 2-5 are "0000".
            intLowCkSum = (intLowCkSum Xor 1048575) + 1
            str4sComply = Hex(CStr(intLowCkSum)).PadLeft(5, "0")
            str4sComply = Mid(str4sComply, 2, 4)
            intAscCkSum = (intAscCkSum Xor 1048575) + 1
            str2sCompASCY = Hex(CStr(intAscCkSum)).PadLeft(5, "0")
            str2sCompASCY = Mid(str2sCompASCY, 2, 4)
            strXOR = Hex(CStr(intXor4B)).PadLeft(4, "0")
            str2sCmplSR = Hex(CStr(intXor2B)).PadLeft(4, "0")
            strSigS = Hex(CStr(j)).PadLeft(4, "0")
            ReDim Preserve byPckCkSum(intArrayPos - 1)
            strCRC32B = Strings.Right(Hex(Crc32B.ComputeChecksum(byPckCkSum)), 8)
            If Len(strCRC32B) < 8 Then strCRC32B = strCRC32B.PadLeft(8, "0")

            strCRC16 = Strings.Right(Hex(CRC16.ComputeChecksum(byPckCkSum)), 8)
            If Len(strCRC16) < 4 Then strCRC16 = strCRC16.PadLeft(4, "0")

            ' The main menu's Fluke signature box is saved and put back, so running this check
            ' leaves that box as it was.
            strSaveFluke = frmMainMenu.txtFlukeSig.Text
            strSigX = FlukeCkSum(byPckCkSum)
            frmMainMenu.txtFlukeSig.Text = strSaveFluke


            strCRC16B_X25 = Strings.Right(Hex(CRC16.ComputeCRC16B_X25(byPckCkSum)), 8)
            If Len(strCRC16B_X25) < 4 Then
                strCRC16B_X25 = strCRC16B_X25.PadLeft(4, "0")
                Debug.Print(strCRC16B_X25)
            End If

            frmDataChecks.txtDataChecks.Text = "Byte Sumcheck  = " & strByte & vbCrLf & _
                                                "4-Bit Sumcheck = " & strSigS & vbCrLf & _
                                                "1's Complement = " & str1sCompY & vbCrLf & _
                                                "2's Complement = " & str4sComply & vbCrLf & _
                                                "2's ASCII Cmpl = " & str2sCompASCY & vbCrLf & _
                                                "XOR & Rot Left = " & str2sCmplSR & vbCrLf & _
                                                "Fluke Signature= " & strSigX & vbCrLf & _
                                                "CRC32B = 0x" & strCRC32B & vbCrLf & _
                                                "CRC16  = 0x" & strCRC16 & vbCrLf & _
                                                "XOR = " & strXOR & vbCrLf & _
                                                "CRC16B_X25 = " & strCRC16B_X25
            frmDataChecks.Show()
            frmDataChecks.txtDataChecks.DeselectAll()

        Catch ex As Exception
            ' The wait message is turned off on both the error path and the success path.
            frmMainMenu.WaitMsg("Off")
            Beep2()
            MsgBox("Calculation error occurred! Perhaps uneven number of nibbles selected.", CriticalOKOnly, "Data Check Error")
            Exit Sub
        End Try
        frmMainMenu.WaitMsg("Off")
        Beep2()
    End Sub
#End Region

#Region "Copy Hex to Clipboard"

    Private Sub btnCopyHex_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopyHex.Click
        Dim strToClip As String = ""
        Dim i, j, lngOffsetCounter, intMaxCharsPerLine As Integer
        j = 0
        intMaxCharsPerLine = 16

        ' Unless a raw mode is checked, the first row starts with the first address line and a
        ' tab.
        If frmMainMenu.rb512.Checked = True Then intMaxCharsPerLine = 32

        lngOffsetCounter = 0
        If chkRawH.Checked = False And chkRawV.Checked = False Then strToClip = rtbAddr.Lines(lngOffsetCounter) & vbTab
        lngOffsetCounter = lngOffsetCounter + 1

        For i = 1 To Len(rtbHexTbl.Text)
            If Mid(rtbHexTbl.Text, i, 1) = " " Then
                ' j counts the spaces in the current row. The 16th space, after the 16th byte,
                ' starts a new row with the next address line, so rows hold 16 bytes while address
                ' lines remain.
                If j = 15 And lngOffsetCounter < rtbAddr.Lines.Length _
                   And chkRawH.Checked = False And chkRawV.Checked = False Then
                    strToClip &= vbCrLf & rtbAddr.Lines(lngOffsetCounter) & vbTab
                    lngOffsetCounter = lngOffsetCounter + 1
                    j = 0
                ElseIf chkRawH.Checked = True Then
                    ' In raw horizontal mode, each space becomes a tab. In raw vertical mode, it
                    ' becomes a line break, giving one byte per line.
                    strToClip &= vbTab
                    j = j + 1
                ElseIf chkRawV.Checked = True Then
                    strToClip &= vbCrLf
                Else
                    j = j + 1
                End If
            Else
                ' Non-space characters are copied unchanged, so spaces never reach the clipboard.
                strToClip &= Mid(rtbHexTbl.Text, i, 1)
            End If

        Next
        My.Computer.Clipboard.SetText(strToClip)
        Beep2()
    End Sub

#End Region

#Region "Copy ASCII to Clipboard"

    Private Sub btnCopyASCII_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopyASCII.Click
        Dim i, j As Integer
        Dim strToClip As String = ""

        j = 0
        strToClip = rtbAddr.Lines(j) & vbTab
        j = j + 1

        For i = 1 To rtbTextTbl.TextLength
            ' Each 17th character of the text table is not copied. It is replaced by a line break
            ' and the next address line, so each row carries 16 characters.
            If i Mod 17 = 0 Then
                strToClip &= vbCrLf & rtbAddr.Lines(j) & vbTab
                j = j + 1
            Else
                strToClip &= Mid$(rtbTextTbl.Text, i, 1)
            End If
        Next
        My.Computer.Clipboard.SetText(strToClip)
        Beep2()
    End Sub

#End Region
End Class
