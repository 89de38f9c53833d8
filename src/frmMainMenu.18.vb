' Prepares files for a device programmer: one handler interleaves two chosen files byte by byte
' into two composite files, one fills the checksum boxes for binary formats, and one normalises
' and checks a JEDEC text file before it is sent. The merge handler reads the shared strFileName,
' strNameOnly, strExtension, strPath and strFileStatus values right after each OpenFile call, so
' they must describe the file just chosen. GetJEDECFileSumcheck reports an abort by setting
' strCmdStatus to "Fail" and returns the bytes, possibly rewritten, for the caller to send.
Option Strict On


Imports System.IO
Imports System.IO.Ports
Imports System.Math
Imports System.Windows.Forms


Partial Public Class frmMainMenu
    Inherits System.Windows.Forms.Form

#Region " Send Data To Selected Programmer "

    ''' <summary>
    ''' Writes two composites into strPath, A/B interleaved and B/A interleaved, each named after
    ''' both files plus the last hex digits of the byte sum.
    ''' </summary>
    Private Sub btnMergeFiles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMergeFiles.Click
        Beep2()
        Dim reply As MsgBoxResult = MsgBox("Makes composite, interleaved files from two user specified files." & vbCrLf &
                                                "Enter one File at a time, or Cancel to abort.", InfoOKCancel, "File + File")
        If reply = MsgBoxResult.Cancel Then
            Exit Sub
        End If
        OpenFile("X")
        If strFileStatus = "Cancel" Then
            Exit Sub
        End If
        ' The first file's name parts are copied here because the second OpenFile call overwrites
        ' the shared values.
        Dim strFileNameA As String = strFileName
        Dim strNameOnlyA As String = strNameOnly
        Dim strExtensionA As String = strExtension
        Dim byteFileA = My.Computer.FileSystem.ReadAllBytes(strFileName)
        Dim IntFilelengthA As Integer = byteFileA.Length

        Beep2()
        OpenFile("X")
        If strFileStatus = "Cancel" Then
            Exit Sub
        End If
        Dim strNameOnlyB As String = strNameOnly
        Dim byteFileB = My.Computer.FileSystem.ReadAllBytes(strFileName)
        Dim IntFilelengthB As Integer = byteFileB.Length

        ' Different lengths may be accepted; the merge then runs over file A's length, a shorter
        ' file B padded with zeros.
        If IntFilelengthA <> IntFilelengthB Then
            Beep2()
            Dim strTemp As String = "Number of bytes not same: " & CStr(IntFilelengthA) & " vs " & CStr(IntFilelengthB) & vbCrLf
            reply = MsgBox(strTemp & "Continue?", QuestionYN)
            If reply <> MsgBoxResult.Yes Then Exit Sub
            ' A longer file B keeps its length; its bytes past A's length are left out of both
            ' composites.
            If IntFilelengthB < IntFilelengthA Then ReDim Preserve byteFileB(IntFilelengthA - 1)
        End If

        ' Compares full paths; when the same file is picked twice, nothing is written, since only
        ' the Else branch saves.
        If strFileNameA = strFileName Then
            Beep2()
            MsgBox("Same files were selected!" & vbCrLf & "Continue?", QuestionYN)
            If reply <> MsgBoxResult.Yes Then Exit Sub
        Else
            If chkShowInfo.Checked = True Then
                Beep2()
                Dim strNT As String = "Will now save merged files using concatenation of file names," & vbCrLf
                strNT &= " with directory and file extension from first selected file," & vbCrLf & "and checksum appended." & vbCrLf
                reply = MsgBox(strNT & vbCrLf & "Or Cancel to abort.", InfoOKCancel, "File + File")
                If reply = MsgBoxResult.Cancel Then Exit Sub
            End If

            ' Two slots per byte of A: even indexes take one file's byte and odd indexes take the
            ' other's.
            Dim byteComposite(0 To 2 * IntFilelengthA - 1) As Byte
            Dim strTemp1 As String = "Path: " & strPath & vbCrLf

            'Save the composite file by putting file A, followed by file B to make name
            Dim intCheckSumTemp As Long = 0

            ' intI / 2 is a Double, but intI is always even, so CInt gives the exact source index.
            ' Example: A={1,2} and B={9,8} give {1,9,2,8} with a sum of 20.
            For intI = 0 To (2 * IntFilelengthA) - 1 Step 2
                byteComposite(intI) = byteFileA(CInt(intI / 2))
                byteComposite(intI + 1) = byteFileB(CInt(intI / 2))
                intCheckSumTemp += CLng(byteComposite(intI)) + CLng(byteComposite(intI + 1))
            Next

            strFileName = strNameOnlyA & "+" & strNameOnlyB & "--"
            ' Right does not pad. A sum of 20 gives Hex "14", so the name is nameA+nameB--14
            ' followed by A's extension. Only sums of &H1000 or more give four digits.
            strFileName &= Strings.Right(Hex(intCheckSumTemp), 4) & strExtensionA
            ' The False argument overwrites any existing file with the same name.
            My.Computer.FileSystem.WriteAllBytes(strPath & strFileName, byteComposite, False)
            strTemp1 &= strFileName & vbCrLf

            'Now save the composite file by putting file B, followed by file A to make name
            intCheckSumTemp = 0

            ' The same buffer is reused and every slot is rewritten. The bytes are the same ones
            ' in swapped order, so this sum, and the name suffix, match the first file's.
            For intI = 0 To (2 * IntFilelengthA) - 1 Step 2
                byteComposite(intI) = byteFileB(CInt(intI / 2))
                byteComposite(intI + 1) = byteFileA(CInt(intI / 2))
                intCheckSumTemp += CLng(byteComposite(intI)) + CLng(byteComposite(intI + 1))
            Next

            strFileName = strNameOnlyB & "+" & strNameOnlyA & "--"
            strFileName &= Strings.Right(Hex(intCheckSumTemp), 4) & strExtensionA
            My.Computer.FileSystem.WriteAllBytes(strPath & strFileName, byteComposite, False)
            strTemp1 &= strFileName
            Beep2()
            MsgBox("Files Saved:" & vbCrLf & strTemp1, MsgBoxStyle.OkOnly, "Saved Merge Files")
        End If
    End Sub

    ''' <summary>
    ''' Acts only for formats "16", "D", "Z" and "0C"; other formats leave the boxes as they are.
    ''' The length passed in is replaced by the array's length, and being ByVal, the change is not
    ''' seen by the caller.
    ''' </summary>
    Private Sub GetBinaryFileSumcheck(ByVal strFormat As String, ByVal intFilelength As Integer, ByVal returnvalue As Byte())
        If strFormat = "16" Or strFormat = "D" Or strFormat = "Z" Or strFormat = "0C" Then
            Label4.Text = "Absolute Binary"
            intFilelength = returnvalue.Length
            txtFileCS.Text = Sumcheck(returnvalue)

            ' Hex drops leading zeros, so the value is padded back to eight digits. Example:
            ' &H00AB12CD gives "AB12CD", then "00AB12CD", shown as "0x00AB12CD".
            txtCRC32.Text = Strings.Right(Hex(Crc32B.ComputeChecksum(returnvalue)), 8)
            If Len(txtCRC32.Text) < 8 Then txtCRC32.Text = txtCRC32.Text.PadLeft(8, CChar("0"))
            txtCRC32.Text = "0x" & txtCRC32.Text

            txtCRC16.Text = Strings.Right(Hex(CRC16.ComputeChecksum(returnvalue)), 8)
            ' Padding applies only below four digits; a longer CRC16 result is shown as it comes
            ' from Hex.
            If Len(txtCRC16.Text) < 4 Then txtCRC16.Text = txtCRC16.Text.PadLeft(4, CChar("0"))
            txtCRC16.Text = "0x" & txtCRC16.Text

            FlukeCkSm(returnvalue)

        End If
    End Sub

    ''' <summary>
    ''' Copies the bytes into a string, normalises line endings, reads the transmission checksum
    ''' between STX and ETX and compares it with the computed one, and checks the header for a QF
    ''' field. It then asks the user and may save. It returns a new array, so the caller's array is
    ''' left unchanged.
    ''' </summary>
    Function GetJEDECFileSumcheck(ByVal returnValue As Byte()) As Byte()
        Dim removeDoubleCR As Boolean = False,
             removeDoubleLF As Boolean = False, addLFtoCR As Boolean = False, addCRtoLF As Boolean = False,
             changeHexCheckSum As Boolean = False
        Dim intFileChkSum As Integer, intIndex As Integer, intLastQF As Integer,
            strCalcHexCheckSum As String = "", strInFileHexCS As String = "", strNoise As String = ""
        Dim intFileLength As Integer = returnValue.Length
        Dim strTemp, strQuestion, strCodePage As String, strDeviceThatComesWithFile As String = "",
            strFileText As String = ""
        Dim intLenfileText As Integer
        Dim rplyChange As MsgBoxResult
        Label4.Text = "JEDEC"
        strFileText = ""
        For intIndex = 0 To returnValue.Length - 1
            ' Each byte becomes one character, so string positions match byte positions for the
            ' later Asc conversion back.
            strFileText &= CStr(Chr(CInt(returnValue(intIndex))))
        Next

        'Remove double CRs in file
        strTemp = "" & vbCr & vbCr
        If InStr(strFileText, strTemp) <> 0 Then
            ' Replace makes one left-to-right pass, so a run of three CRs becomes two, not one.
            strFileText = Replace(strFileText, strTemp, vbCr)
            removeDoubleCR = True
        End If
        'Remove double LFs in file
        strTemp = "" & vbLf & vbLf
        If InStr(strFileText, strTemp) <> 0 Then
            strFileText = Replace(strFileText, strTemp, vbLf)
            removeDoubleLF = True
        End If

        'Add CRs before LFs as necessary
        intLenfileText = Len(strFileText)
        ' VB reads the For end bound once, so later growth of the text does not extend this scan.
        For intIndex = 1 To intLenfileText - 2
            strTemp = Mid(strFileText, intIndex, 1)
            Dim strTemp1a As String = Mid(strFileText, intIndex + 1, 1)
            If strTemp <> vbCr And strTemp1a = vbLf Then  'add CR before LF if needed
                Dim strTempA As String = strTemp & vbCr & strTemp1a
                strTemp &= strTemp1a
                ' Replace changes every occurrence of this two-character pair in the whole text,
                ' not just the one at intIndex. The index then skips past the inserted CR.
                strFileText = Replace(strFileText, strTemp, strTempA)
                intLenfileText += 1
                intIndex += 2
                addLFtoCR = True
            End If
        Next

        'Add LFs after CRs as necessary
        For intIndex = 1 To intLenfileText - 2
            strTemp = Mid(strFileText, intIndex, 1)
            Dim strTemp1a As String = Mid(strFileText, intIndex + 1, 1)
            ' Same pattern as above: every CR followed by this particular character gets an LF
            ' inserted after it.
            If strTemp = vbCr And strTemp1a <> vbLf Then  'add LF after CR if needed
                Dim strTempA As String = strTemp & vbLf & strTemp1a
                strTemp &= strTemp1a
                strFileText = Replace(strFileText, strTemp, strTempA)
                intLenfileText -= 1
                intIndex += 2
                addCRtoLF = True
            End If
        Next

        ' Earlier replacements change the length, so the array is rebuilt from the edited text.
        intFileLength = Len(strFileText)  'May have changed
        ' ReDim without Preserve assigns a fresh array to the local parameter; the old contents
        ' survive only in strFileText.
        ReDim returnValue(0 To intFileLength - 1)
        For intIndex = 0 To intFileLength - 1
            returnValue(intIndex) = CByte(Asc(Mid$(strFileText, intIndex + 1, 1)))
        Next

        For intIndex = 0 To intFileLength - 1
            ' Displays the four characters before the first ETX. If the three bytes before ETX are
            ' "*" CR LF or CR LF "*", the four before those are taken; otherwise the bytes at
            ' ETX-6 through ETX-3 are taken.
            If returnValue(intIndex) = 3 Then   ' find the ETX character
                If returnValue(intIndex - 3) = 42 And returnValue(intIndex - 2) = 13 And returnValue(intIndex - 1) = 10 Then
                    txtFileCS.Text = CStr(Chr(CInt(returnValue(intIndex - 7))) & Chr(CInt(returnValue(intIndex - 6))) & Chr(CInt(returnValue(intIndex - 5))) & Chr(CInt(returnValue(intIndex - 4))))
                ElseIf returnValue(intIndex - 3) = 13 And returnValue(intIndex - 2) = 10 And returnValue(intIndex - 1) = 42 Then
                    txtFileCS.Text = CStr(Chr(CInt(returnValue(intIndex - 7))) & Chr(CInt(returnValue(intIndex - 6))) & Chr(CInt(returnValue(intIndex - 5))) & Chr(CInt(returnValue(intIndex - 4))))
                Else
                    txtFileCS.Text = CStr(Chr(CInt(returnValue(intIndex - 6))) & Chr(CInt(returnValue(intIndex - 5))) & Chr(CInt(returnValue(intIndex - 4))) & Chr(CInt(returnValue(intIndex - 3))))
                End If
                Exit For
            End If
        Next

        ' Finds the first STX byte (2); with none, the sum starts at byte 0.
        intLastQF = 0
        For intIndex = 0 To intFileLength - 1
            If returnValue(intIndex) = 2 Then intLastQF = intIndex : Exit For
        Next

        intFileChkSum = 0
        ' Adds every byte from STX through ETX inclusive. This is the JEDEC transmission checksum,
        ' compared later on its last four hex digits, i.e. modulo 65536.
        For intIndex = intLastQF To intFileLength - 1   ' Find checksum
            intFileChkSum += returnValue(intIndex)
            If returnValue(intIndex) = 3 Then Exit For
        Next

        ' Walks back up to 20 bytes from the end, stopping at ETX. It skips CR, LF and NUL and
        ' prepends other characters until four are collected. Example: a file ending ETX "1A2B" CR
        ' LF yields "1A2B".
        For intIndex = intFileLength - 1 To intFileLength - 20 Step -1
            If returnValue(intIndex) = 3 Then Exit For
            If Chr(returnValue(intIndex)) = ControlChars.Lf Or Chr(returnValue(intIndex)) = ControlChars.Cr Or returnValue(intIndex) = 0 Then
            Else
                strInFileHexCS = CStr(Chr(CInt(returnValue(intIndex)))) + strInFileHexCS
                If Len(strInFileHexCS) = 4 Then Exit For
            End If
        Next

        ' Fewer than four characters means no usable checksum, so the function aborts with "Fail"
        ' and the bytes as normalised.
        If Len(strInFileHexCS) <> 4 Then
            MsgBox("The Xmission checksum in the file should have 4 characters but is: " & strInFileHexCS & vbCrLf &
                    "This will need to be fixed in the file", CriticalOKOnly, "Xmission checksum Error")
            strCmdStatus = "Fail"
            Return returnValue
        End If

        ' PadLeft comes before Right, so small sums still give four digits, e.g. &H1F gives
        ' "001F". A sum of 70000 (&H11170) gives "1170". Hex is uppercase, so lowercase digits in
        ' the file count as a mismatch.
        strCalcHexCheckSum = Strings.Right(Hex(intFileChkSum).PadLeft(4, "0"c), 4)
        strInFileHexCS = Strings.Right(strInFileHexCS, 4)
        txtXOR.Text = strInFileHexCS
        If strCalcHexCheckSum <> strInFileHexCS Then
            Dim strTemp2 As String = "The Xmission checksum in file " & strInFileHexCS & vbCrLf &
                    "differs from Calculated checksum " & strCalcHexCheckSum & vbCrLf & vbCrLf &
                    "Change to Calculated value before sending to Programmer?"
            ' Both sides go through CStr, so the comparison matches the Yes result.
            strCodePage = CStr(MsgBox(strTemp2, MsgBoxStyle.YesNo, "Transmission Checksum Discrepancy"))
            If strCodePage = CStr(MsgBoxResult.Yes) Then
                changeHexCheckSum = True
                ' In the last six bytes, the first byte that is not LF, CR, ETX or "*" and the
                ' three after it are overwritten. Example: ending ETX "1A2B" CR LF, the bytes at
                ' length-6 through length-3 become the calculated digits.
                For intIndex = intFileLength - 6 To intFileLength - 1
                    If (returnValue(intIndex) = 10 Or returnValue(intIndex) = 13 Or returnValue(intIndex) = 3 Or returnValue(intIndex) = 42) Then
                    Else
                        returnValue(intIndex) = CByte(Asc(Mid$(strCalcHexCheckSum, 1, 1)))
                        returnValue(intIndex + 1) = CByte(Asc(Mid$(strCalcHexCheckSum, 2, 1)))
                        returnValue(intIndex + 2) = CByte(Asc(Mid$(strCalcHexCheckSum, 3, 1)))
                        returnValue(intIndex + 3) = CByte(Asc(Mid$(strCalcHexCheckSum, 4, 1)))
                        Exit For
                    End If
                Next
                txtXOR.Text = strCalcHexCheckSum
            End If
        End If

        strNoise = ""
        Dim strCurrentLine As String = "", strJEDECToCheck As String = ""
        ' Collects every nonzero byte from the start until the first fuse field begins ("*" CR LF
        ' "L", "*" LF "L" or CR LF "*L"). A read beyond the array's end raises an exception, which
        ' is caught here and reported, and the function returns with "Fail".
        Try
            For intIndex = 0 To returnValue.Length - 1
                strJEDECToCheck = CStr(Chr(CInt(returnValue(intIndex))) & Chr(CInt(returnValue(intIndex + 1))) &
                                       Chr(CInt(returnValue(intIndex + 2))) & Chr(CInt(returnValue(intIndex + 3))))
                strCurrentLine = CStr(Chr(CInt(returnValue(intIndex))) & Chr(CInt(returnValue(intIndex + 1))) & Chr(CInt(returnValue(intIndex + 2))))
                If strJEDECToCheck = "*" & vbCr & vbLf & "L" Or strCurrentLine = "*" & vbLf & "L" Or strJEDECToCheck = vbCr & vbLf & "*L" Then
                    Exit For
                Else
                    If returnValue(intIndex) <> 0 Then strNoise &= CStr(Chr(CInt(returnValue(intIndex))))
                End If
            Next
        Catch ex As Exception
            MsgBox("An unexpected error occurred with this file. Will abort." & vbCrLf & ex.Message, CriticalOKOnly, "File Error")
            strCmdStatus = "Fail"
            Return returnValue
        End Try

        ' The header must carry a QF entry; without one, the function aborts.
        If InStr(strNoise, "QF") = 0 Then
            Beep2()
            MsgBox("Number of fuses (QFnnnn) not specified in file." & vbCrLf & "Will Abort.", CriticalOKOnly, "File Error")
            strCmdStatus = "Fail"

            Return returnValue
        End If

        ' For headers under 1000 characters, the dialog title is the file name after the last
        ' backslash plus four bytes. The bytes are found by scanning up from the end for the first
        ' byte above "/" and taking it with the three before it; setting intIndex to 20 ends the
        ' loop.
        If Len(strNoise) < 1000 Then
            strDeviceThatComesWithFile = Strings.Right(strFileName, Len(strFileName) - InStrRev(strFileName, "\")) & "     Xmit Checksum: "
            For intIndex = 1 To 20
                If returnValue(returnValue.Length - intIndex) > CInt(Asc("/")) Then ' work down from bottom of file looking for number
                    strDeviceThatComesWithFile &= CStr(Chr(CInt(returnValue(returnValue.Length - (intIndex + 3)))))
                    strDeviceThatComesWithFile &= CStr(Chr(CInt(returnValue(returnValue.Length - (intIndex + 2)))))
                    strDeviceThatComesWithFile &= CStr(Chr(CInt(returnValue(returnValue.Length - (intIndex + 1)))))
                    strDeviceThatComesWithFile &= CStr(Chr(CInt(returnValue(returnValue.Length - intIndex))))
                    intIndex = 20
                End If
            Next
        End If

        strQuestion = "NOTE: Xmission Checksum: Calculated = " + strCalcHexCheckSum + " , In File = " + strInFileHexCS
        If strCalcHexCheckSum <> strInFileHexCS Then
            strQuestion = "**CAUTION: Xmission Checksum: Calculated = " + strCalcHexCheckSum + vbCrLf + " In File = " + strInFileHexCS
            If changeHexCheckSum = True Then
                strQuestion &= ", but will be changed to " & strCalcHexCheckSum
            End If
        End If

        ' The header and checksum note are shown only for I/O formats starting "91", "92" or "0,".
        ' Other formats get a plain "read into computer" note.
        If Mid(txtIOFormat.Text, 1, 2) = "91" Or Mid(txtIOFormat.Text, 1, 2) = "92" Or Mid(txtIOFormat.Text, 1, 2) = "0," Then
            Dim boVisiableCharInHeader As Boolean = False
            If Len(strNoise) > 0 Then
                For intIndex = 1 To Len(strNoise)
                    ' Only printable ASCII (32–126) counts, so a header made solely of control
                    ' characters is reported as missing.
                    If Asc(Mid(strNoise, intIndex, 1)) > 31 And Asc(Mid(strNoise, intIndex, 1)) < 127 Then boVisiableCharInHeader = True
                Next
            End If
            If strNoise = "" Or boVisiableCharInHeader = False Then strNoise = "No Header in file!"
            strTemp = "Design Header:" & vbCrLf & strNoise & vbCrLf & vbCrLf & strQuestion
        Else
            strTemp = "File has been read into computer. " & vbCrLf

        End If

        strTemp &= vbCrLf & "Press OK to send to programmer or Cancel."
        ' The confirmation appears only when chkShowInfo is ticked. Cancel re-enables btnLoadFile
        ' and aborts with "Fail".
        If chkShowInfo.Checked = True Then
            Beep2()
            rplyChange = CType(MessageBox.Show(strTemp, strDeviceThatComesWithFile, MessageBoxButtons.OKCancel), MsgBoxResult)
            If rplyChange = MsgBoxResult.Cancel Then btnLoadFile.Enabled = True : strCmdStatus = "Fail" : Return returnValue 'ABORT
        End If

        ' The save prompt appears only after CR/LF insertion or a checksum change. Removing
        ' doubled CRs or LFs alone does not trigger it, but is listed when one of these also
        ' happened.
        If addLFtoCR Or addCRtoLF Or changeHexCheckSum Then
            strTemp = ""
            If removeDoubleCR Then strTemp = "removal of consecutive CRs, "
            If removeDoubleLF Then strTemp &= ", removal of consecutive LFs, "
            If addLFtoCR Then strTemp &= "addition of CRs before LFs, "
            If addCRtoLF Then strTemp &= "addition of LFs after CRs, "
            If changeHexCheckSum Then strTemp &= "corrected Xmission ChkSum, "
            ' Drops the last two characters, which are the trailing ", " of the final entry.
            strTemp = Strings.Left(strTemp, Len(strTemp) - 2)

            Dim reply01 As MsgBoxResult = MsgBox("Some changes made to JEDEC data: " & vbCrLf & "(" & strTemp & ")" & vbCrLf & vbCrLf &
                       "Do you want to save a corrected file to disc before sending to Programmer?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Save Changes To File?")
            If reply01 = MsgBoxResult.Yes Then
                Try
                    ' The bytes go to strFileName as it stands after SaveFile returns. A failure
                    ' in either call is reported, and the bytes are still returned.
                    SaveFile(2.0)
                    My.Computer.FileSystem.WriteAllBytes(strFileName, returnValue, False)
                Catch ex As Exception
                    MsgBox("Unable to save file. Perhaps in use by other application?" & vbCrLf & ex.Message, CriticalOKOnly, "File Save Error")
                End Try
            End If
        End If
        ' On success, strCmdStatus is not touched here; the returned bytes include any corrected
        ' checksum the user accepted.
        Return returnValue
    End Function
#End Region

End Class
