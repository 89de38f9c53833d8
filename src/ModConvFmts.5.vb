' Turns object-file images held as byte arrays into flat binary images. It handles Tektronix hex
' (standard '/' and extended '%' records), Motorola S-records and HP64000 absolute records, and
' adds a pass that keeps only the low nibble of each byte. The hex converters walk records by
' character offsets and copy each data byte into an output buffer. They pad address gaps with
' 0xFF, or with 0x00 when frmXlateFormat.rb00 is checked. The start-of-file checks set
' strCmdStatus, show a message box unless btn is btnLoadFile or btnCRC32Input, and return the
' input array unchanged. In the hex converters, a nonzero first address raises NonZeroFileWarning
' when frmMainMenu.txtIO_Offset reads FFFFFFFF, and a cancel there also returns the input.
Imports System.DirectoryServices
Imports System.Drawing.Imaging
Imports System.IO

Partial Module ModConvFmts

    ''' <summary>
    ''' Standard records are read as '/', four address digits, two byte-count digits and two
    ''' checksum digits, then data pairs from offset 9; a count of 00 ends conversion. A first
    ''' record starting with '%' sends all parsing to the extended loop at Next_Line_Inp_file
    ''' instead. ConvData starts one byte longer than the input and grows by each forward gap, and
    ''' k2 points at the next free output slot.
    ''' </summary>
    Public Function Convert86_TO_16(ByVal sdata() As Byte) As Byte()
        Dim slen As Integer = 0
        Dim cnthexformat, k, intByteCount, cntdata As Integer
        Dim FillVal As Integer
        Dim strhold As String = ""
        Dim iOffsDif As Integer 'Address Offset difference
        Dim iLastRead As Integer 'Position Offset difference
        Dim X2 As Integer
        FillVal = 255

        If frmXlateFormat.rb00.Checked Then
            FillVal = 0
        End If
        Dim IOcheck As Integer = 0
        Dim iFilteredFileLen As Integer
        iFilteredFileLen = sdata.Length
        ' ConvData(n) declares n + 1 elements, which is enough because hex text needs two
        ' characters per byte.
        Dim ConvData(iFilteredFileLen) As Byte
        cnthexformat = 4
        Dim nextaddress As Integer = 0
        Dim strhex As String = ""
        Dim k2 As Integer = 0
        Dim i As Integer = 0
        Dim X1 As Integer = 0
        Dim LastOffsHold As Integer = 0
        '
        'get past first address marker
        '
Next_Address_Line:
        Try
            ' Running off the end of sdata throws here, which is how a missing start character is
            ' detected; every jump back to Next_Address_Line passes through this Try again.
            While Chr(sdata(i)) <> "/" And Chr(sdata(i)) <> "%"
                i += 1
            End While
        Catch ex As Exception

            Beep2()
            If (btn IsNot Nothing _
                    AndAlso ((btn.Name = "btnLoadFile") OrElse (btn.Name = "btnCRC32Input"))) Then
                strCmdStatus = "Fail"
            Else
                MsgBox("Source file does not appear to be expected format!" & vbNewLine & _
                                     "Start character '/' or '%' not found." & vbNewLine & _
                                     "Will abort.", CriticalOKOnly, "Tektronix Hex Conversion Error")
                strCmdStatus = "Not Found"
            End If
            Convert86_TO_16 = sdata
            Exit Function
        End Try
        strhold = ""
        'get count byte
        If Chr(sdata(i)) = "%" Then GoTo Next_Line_Inp_file
        If Chr(sdata(i)) = "/" Then
            For cntdata = i + 1 To i + 4
                strhold = strhold & Chr(sdata(cntdata))
            Next
        ElseIf Chr(sdata(i)) = "%" Then
            cnthexformat = Convert.ToInt32(Chr(sdata(i + 6)), 16)
            If cnthexformat = 0 Then
                cnthexformat = 16
            End If
            For cntdata = i + 6 + 1 To i + 6 + cnthexformat
                strhold = strhold & Chr(sdata(cntdata))
            Next
        End If
        LastOffsHold = Convert.ToInt32(strhold, 16)
        ' IOcheck limits the nonzero-start warning to the first record.
        If ((IOcheck = 0) AndAlso LastOffsHold <> 0) Then
            If frmMainMenu.txtIO_Offset.Text = "FFFFFFFF" Then
                '
                'File is not start 0000....
                '
                NonZeroFileWarning(strhold)
                If bNonzeroInputFileCancel Then
                    Return sdata

                End If
            End If
        End If
        IOcheck = 1
        ' k is the gap between this record's address and where the previous record ended; e.g. a
        ' previous end of 0x10 and an address of 0x18 give k = 8 fill bytes. A negative k writes
        ' nothing and output keeps appending, while nextaddress moves back to the record address.
        k = LastOffsHold - nextaddress ' this is the offset from last address
        If k <> 0 Then
            ' The buffer grows by the gap so the fill plus the remaining data still fit.
            ReDim Preserve ConvData(ConvData.Length + Math.Max(k, 0))
            For X1 = i To i + k - 1
                ConvData(k2) = CByte(FillVal)
                k2 += 1
            Next
        End If
        nextaddress = nextaddress + k
        If Chr(sdata(i + 5)) & Chr(sdata(i + 6)) = "00" Then
            GoTo Conversion_Complete
        End If
        strhex = Convert.ToChar(sdata(i + 5))
        intByteCount = Convert.ToInt16(strhex, 16) * &H10S
        strhex = Convert.ToChar(sdata(i + 6))
        intByteCount = intByteCount + Convert.ToInt16(strhex, 16)
        slen = intByteCount
        ' The loop steps two characters per byte (X1 += 1 plus Next) and runs slen + 1 times, so
        ' it also stores the checksum byte after the data; with slen = 3 it reads offsets 9, 11,
        ' 13 and 15.
        For X1 = i + 9 To i + 9 + (2 * slen)
            strhex = Chr(sdata(X1)) + Chr(sdata(X1 + 1))
            ConvData(k2) = Convert.ToInt16(strhex, 16)
            k2 += 1
            X1 += 1
        Next X1
        ' Stepping k2 back drops that checksum byte, so the next record overwrites it.
        k2 -= 1
        ' X1 now sits just past the checksum pair, so the next search for '/' starts after this
        ' record.
        i = X1
        'This is end of address 
        If i > iFilteredFileLen - 5 Then
            frmXlateFormat.txtStatus.Text = "No Signoff Rcd!"
            Application.DoEvents()
            frmMainMenu.wait(1000)
            GoTo Conversion_Complete
        Else
            nextaddress = nextaddress + slen
        End If
        GoTo Next_Address_Line
        '
        'Same processing as above but to get around Start Address next lines
        '
Next_Line_Inp_file:
        While Chr(sdata(i)) <> "%"
            i += 1
        End While
        ' From an extended header only offset 3 and offset 6 are read; an '8' at offset 3 ends
        ' conversion, and offset 6 gives the number of address digits.
        If Chr(sdata(i + 3)) = "8" Then
            GoTo Signoff
        End If
        If i > iFilteredFileLen - 5 Then
            frmXlateFormat.txtStatus.Text = "No Signoff Rcd!"
            Application.DoEvents()
            frmMainMenu.wait(1000)
            GoTo Signoff
        End If
        strhex = Chr(sdata(i + 6))
        cnthexformat = Convert.ToInt32(strhex, 16)
        ' An address digit count of 0 stands for 16 digits.
        If cnthexformat = 0 Then
            cnthexformat = 16
        End If
        strhold = ""
        For cntdata = i + 6 + 1 To i + 6 + cnthexformat
            strhold = strhold & Chr(sdata(cntdata))
        Next
        LastOffsHold = Convert.ToInt32(strhold, 16)
        'fill low

        iOffsDif = LastOffsHold - nextaddress
        ' Same gap filling as the standard path: only a positive difference writes fill bytes.
        If iOffsDif <> 0 Then
            ReDim Preserve ConvData(ConvData.Length + Math.Max(iOffsDif, 0))
            For X1 = i To i + iOffsDif - 1     ' this is the offset from last address
                ConvData(k2) = CByte(FillVal)
                k2 += 1
            Next
        End If
        nextaddress = nextaddress + iOffsDif

        ' Data starts right after the address digits and runs to CRLF or the next '%'. The end
        ' test is made only at every second character from here, since the loop steps two
        ' characters per byte.
        iLastRead = i + 6 + cnthexformat + 1
        For X2 = iLastRead To iFilteredFileLen - 1
            If (sdata(X2) = 13) And (sdata(X2 + 1) = 10) Or Chr(sdata(X2)) = "%" Then Exit For
            strhex = Chr(sdata(X2)) + Chr(sdata(X2 + 1))
            ConvData(k2) = Convert.ToInt16(strhex, 16)
            k2 += 1
            X2 += 1
        Next X2

        ' After an exit X2 sits on the CR or the next '%', so stepping back one lands on the last
        ' data digit; eight digits give slen = 4.
        X2 -= 1  '  position on last byte of data
        i = iLastRead
        slen = (X2 - iLastRead + 1) \ 2   'divide by two
        If X2 > iFilteredFileLen - 5 Then
            frmXlateFormat.txtStatus.Text = "No Signoff Rcd!"
            Application.DoEvents()
            frmMainMenu.wait(1000)
            GoTo Signoff
        Else
            nextaddress = nextaddress + slen
        End If
        GoTo Next_Line_Inp_file
Signoff:
Conversion_Complete:
        ' k2 equals the number of bytes written, so ReDim to k2 - 1 trims the buffer to exactly
        ' the output.
        ReDim Preserve ConvData(k2 - 1)
        sdata = ConvData
        Return sdata
    End Function
    ''' <summary>
    ''' Leading null, CR and LF bytes are skipped and an S0 header is detected and stepped over. The
    ''' signoff near the end bounds the scan, and the data bytes of each S1/S2/S3 record are
    ''' appended with the same gap filling as the Tektronix path.
    ''' </summary>
    Public Function Convert82_TO_16(ByVal sdata() As Byte) As Byte()

        Dim iOffsDif As Integer = 0 'Address Offset difference
        Dim j As Integer
        Dim bSignon As Boolean
        Dim i As Integer
        Dim cnt As Integer = 0
        Dim X, X2 As Integer
        Dim FillVal As Integer
        ' 26 record characters plus CRLF make 28, matching the 28-character comparison below.
        Const cSignOnMoto16 = "S00B00004441544120492F4FF3" & vbCrLf
        Dim str1, strSignOn As String
        Dim slen As Integer
        Dim Hexcmp As String = "" 'Requires longer check for Format check
        Dim iFilteredFileLen As Integer
        iFilteredFileLen = sdata.Length
        Dim ConvData(iFilteredFileLen) As Byte
        Dim hexaddress As Integer = 0
        Dim nextaddress As Integer = 0
        Dim strhold As String = ""
        Dim LastOffsHold As Integer
        FillVal = 255
        If frmXlateFormat.rb00.Checked Then
            FillVal = 0
        End If

        strSignOn = cSignOnMoto16
        'count leading null and line break bytes at start of file
        slen = 0
        For j = 0 To iFilteredFileLen - 1
            If sdata(j) = 0 Or sdata(j) = 10 Or sdata(j) = 13 Then
                slen += 1
            Else
                Exit For
            End If
        Next
        'test for whether file as signon
        bSignon = False
        Hexcmp = ""
        For cnt = 0 To 27

            Hexcmp = Hexcmp & Chr(sdata(cnt + slen))
        Next
        If Hexcmp = strSignOn Then
            bSignon = True ' the file has a signon that we know of so we will keep it.
        End If
        If bSignon = False Then ' Not the expected signon at start of file

            ' Otherwise the first 51 positions are searched for any S0 record, which is captured
            ' up to and including its LF so that its length can be skipped.
            For cnt = 0 To 50
                If (Chr(sdata(cnt)) & Chr(sdata(cnt + 1))) = "S0" Then
                    bSignon = True
                    strSignOn = "S0" ' get actual signon used in this file
                    i = cnt + 2
                    Do
                        strSignOn = strSignOn & Chr(sdata(i))
                        i = i + 1
                    Loop While (sdata(i) <> 10)
                    strSignOn = strSignOn & Chr(sdata(i)) ' include <CRLF>
                    Exit For
                End If
            Next
        End If
        'Search back from EOF for a signoff at last data record in file
        strhold = ""
        ' Up to the last 112 characters are gathered in file order to look for a signoff.
        For i = Math.Min(112, iFilteredFileLen) To 1 Step -1
            strhold = strhold & Chr(sdata(iFilteredFileLen - i))
        Next
        X2 = InStr(strhold, "S7") ' Caution:  These signoffs can legitimately contain data.
        If X2 = 0 Then X2 = InStr(strhold, "S8")
        If X2 = 0 Then X2 = InStr(strhold, "S9")
        ' With no signoff found, X2 stays 0 and processing continues after the status message.
        If X2 = 0 Then
            frmXlateFormat.txtStatus.Text = "No Signoff Rcd!"
            Application.DoEvents()
            frmMainMenu.wait(1000)
        End If
        ' InStr is 1-based, so this turns the match in the searched tail into the absolute
        ' index of the signoff 'S'. Conversion stops there, so the signoff's own data is never
        ' copied.
        X2 = X2 - 1 + iFilteredFileLen - Len(strhold)
        iFilteredFileLen = X2  ' this does not include <CRLF>
        'store pure hex file in a Temporary Convert array
        'set i-> first of real data
        LastOffsHold = 0 + slen
        ' Data starts after the skipped leading bytes and, when present, the length of the signon.
        If bSignon Then LastOffsHold = LastOffsHold + Len(strSignOn)
        cnt = 0
        ' Up to six positions from there are checked for a data record type.
        For i = LastOffsHold To LastOffsHold + 5
            str1 = Convert.ToChar(sdata(i)) & Convert.ToChar(sdata(i + 1))
            If str1 = "S1" OrElse str1 = "S2" OrElse str1 = "S3" Then Exit For
        Next
        If str1 <> "S1" AndAlso str1 <> "S2" AndAlso str1 <> "S3" Then
            Beep2()
            If (btn IsNot Nothing _
                    AndAlso ((btn.Name = "btnLoadFile") OrElse (btn.Name = "btnCRC32Input"))) Then
                strCmdStatus = "Fail"
            Else
                MsgBox("Source file does not appear to be expected format!" & vbNewLine & _
                                     "Start character 'S1','S2', or 'S3' not found." & vbNewLine & _
                                     "Will abort.", CriticalOKOnly, "Motorola Conversion Error")
                strCmdStatus = "Not Found"
            End If
            Convert82_TO_16 = sdata
            Exit Function
        End If
        For i = LastOffsHold To iFilteredFileLen
            str1 = Convert.ToChar(sdata(i)) & Convert.ToChar(sdata(i + 1))
            ' j is the number of address digits: 4, 6 or 8 for S1, S2 or S3. Any other type at a
            ' record start stops conversion with Fail and returns the input without a message box.
            If str1 = "S1" Then
                j = 4
            ElseIf str1 = "S2" Then
                j = 6
            ElseIf str1 = "S3" Then
                j = 8
            Else
                Beep2()
                strCmdStatus = "Fail"
                Convert82_TO_16 = sdata
                Exit Function
            End If
            strhold = ""
            For X2 = i + 4 To i + 4 + j - 1
                strhold = strhold & Chr(sdata(X2))
            Next
            '
            hexaddress = Convert.ToInt32(strhold, 16)
            If i = LastOffsHold Then
                If hexaddress <> 0 Then
                    If frmMainMenu.txtIO_Offset.Text = "FFFFFFFF" Then
                        '
                        'File is not start 0000....
                        '
                        NonZeroFileWarning(strhold)
                        If bNonzeroInputFileCancel Then
                            Convert82_TO_16 = sdata
                            Exit Function
                        End If
                    End If
                End If
            End If
            iOffsDif = hexaddress - nextaddress
            ' A nonzero integer tests True, so any gap enters this block, but only a positive one
            ' writes fill bytes.
            If iOffsDif Then
                ReDim Preserve ConvData(ConvData.Length + Math.Max(iOffsDif, 0))
                For X = i To i + iOffsDif - 1
                    ConvData(cnt) = CByte(FillVal)
                    cnt = cnt + 1
                Next
            End If
            nextaddress = nextaddress + iOffsDif
            str1 = Convert.ToChar(sdata(i + 2)) & Convert.ToChar(sdata(i + 3))
            ' The count field covers address, data and checksum bytes; e.g. S1 with count 13 hex =
            ' 19 gives 19 - 2 - 1 = 16 data bytes.
            slen = CInt(CInt(Convert.ToInt32(str1, 16)) - (j / 2) - 1)
            ' X steps by two (X = X + 1 plus Next), reading slen byte pairs that start right after
            ' the address.
            For X = 0 To (slen * 2) - 2
                str1 = Convert.ToChar(sdata(i + 4 + j + X)) 'data
                str1 = str1 & Convert.ToChar(sdata(i + 4 + j + 1 + X))
                ConvData(cnt) = CInt(Convert.ToInt32(str1, 16))
                cnt = cnt + 1
                X = X + 1
            Next
            'j is width of "S1" type
            i = i + 2 + 2 + j + (2 * slen) + 2 + 2 - 1
            ' Clamping i to the signoff index ends the loop once no full record header remains
            ' before it.
            If i + 2 > iFilteredFileLen Then
                i = iFilteredFileLen
            End If
            nextaddress = nextaddress + slen
        Next i

        ' cnt is the byte count, so cnt - 1 is the last index to keep.
        cnt = cnt - 1
        ReDim Preserve ConvData(cnt)
        sdata = ConvData
        Convert82_TO_16 = sdata
    End Function
    ''' <summary>
    ''' Keeps only the low four bits of each byte and changes the passed array in place, since
    ''' arrays are reference types; bytes from 0 to 15 are left as they are.
    ''' </summary>
    Public Function Convert_TO_4Bit(ByVal array() As Byte) As Byte()
        Dim start_group, end_group, X2 As Integer
        start_group = 0
        end_group = array.Length - 1
        For X2 = start_group To end_group
            If array(X2) > &HFS Then
                array(X2) = array(X2) And &HFS
            End If
        Next
        Return array
    End Function
    ''' <summary>
    ''' The first ten bytes must equal a fixed header and the last byte must be 0. Records from
    ''' offset 10 are then copied back to back with no address gap filling, and a record whose first
    ''' byte is 0 ends the loop.
    ''' </summary>
    Public Function Convert89_TO_16(ByVal sdata() As Byte) As Byte()
        Dim txt(), ba(9), ba2() As Byte
        Dim X, Y, Z, intRecLen, intOutCount As Integer
        ba(0) = &H4S
        ba(1) = &H0S
        ba(2) = &H8S
        ba(3) = &H0S
        ba(4) = &H8S
        ba(5) = &H0S
        ba(6) = &H0S
        ba(7) = &H0S
        ba(8) = &H0S
        ba(9) = &H10S
        ba2 = ba
        Z = sdata.Length
        ReDim txt(Z)
        X = 0
        'Check for Header Signon Sequence
        For X = 0 To 9
            If sdata(X) <> ba2(X) Then
                Beep2()
                If (btn IsNot Nothing _
                    AndAlso ((btn.Name = "btnLoadFile") OrElse (btn.Name = "btnCRC32Input"))) Then
                    strCmdStatus = "Fail"
                Else
                    MsgBox("Source file does not appear to be expected format!" & vbNewLine & _
                                         "Start Record not Found." & vbNewLine & _
                                         "Will abort.", CriticalOKOnly, "HP64000 Binary Conversion Error")
                    strCmdStatus = "Not Found"
                End If

                Return sdata
            End If
        Next
        'Check for End Null character
        If sdata(Z - 1) <> 0 Then
            Beep2()
            If (btn IsNot Nothing _
            AndAlso ((btn.Name = "btnLoadFile") OrElse (btn.Name = "btnCRC32Input"))) Then
                strCmdStatus = "Fail"
            Else
                MsgBox("Source file does not appear to be expected format!" & vbNewLine & _
                                     "End null byte not Found." & vbNewLine & _
                                     "Will abort.", CriticalOKOnly, "HP64000 Binary Conversion Error")
                strCmdStatus = "Not Found"
            End If

            Return sdata
        End If
        Y = 0
        intRecLen = 0
        intOutCount = 0
        intRecLen = 0
        X = 0
        Try
            ' The upper bound Z - 1 is evaluated once, so reusing Z as the inner loop variable
            ' does not change it.
            For X = 10 To Z - 1
                If sdata(X) = 0 Then
                    Exit For
                End If
                ' The byte at X + 2 gives the data byte count, and the data starts at X + 7. X
                ' then advances by 2 * sdata(X) + 2 in total (the + 1 here plus Next); e.g.
                ' sdata(X) = 5 moves 12 bytes on to the next record.
                intRecLen = 2 * sdata(X)
                Y = sdata(X + 2)
                For Z = intOutCount To intOutCount + Y - 1
                    txt(Z) = sdata(X + 7 + (Z - intOutCount))
                Next
                intOutCount = intOutCount + Y

                X = X + intRecLen + 1
            Next

            ' intOutCount counts the copied bytes and becomes a last index; with no records it is -1 and
            ' the result is empty.
            intOutCount -= 1
            ReDim Preserve txt(intOutCount)
            ReDim sdata(intOutCount)
            For X = 0 To intOutCount
                sdata(X) = txt(X)
            Next
        Catch ex As Exception
            ' A read past the end of the input during the record loop lands here before sdata is
            ' replaced, so the input is returned as given.
            MsgBox(ex.Message)
        End Try
        Return sdata
    End Function
End Module
