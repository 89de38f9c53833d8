Option Strict Off
Option Explicit On

Partial Module ModConvFmts

#Region "0x90 (TI SDSMAC) conversion format Subs"
    Public Function Convert90_TO_16(ByVal sdata() As Byte) As Byte()

        Dim bVerifySum90 As Boolean
        Dim btBinDatum() As Byte  'containing converted data
        Dim sTmp As String = ""
        Dim SysSearchStr As String = ""

        Dim msg As String = "Not Found"
        Dim sdlen As Integer = sdata.Length
        Dim sumHex As String = ""
        Dim sumInt As Integer = 0
        ReDim btBinDatum(sdlen - 1)
        Dim sHex As String = ""
        Dim strMSB As String = ""
        Dim i As Integer
        Dim j As Integer
        Dim sAddr As String = ""
        Dim AddrLineLen As Integer = 0
        Dim addr As Integer = 0
        Dim AddrOffset As Integer = 0
        Dim RecNum As Integer
        Dim a As Integer
        Dim Linechar As Integer
        Dim StartOffset As Integer
        Dim stmpStartOffset As Integer
        Dim DataUnits As Integer = 0
        Dim SysFillValue As Integer = 255
        ' Gaps are filled with 0xFF unless the 00 option is checked.
        If frmXlateFormat.rb00.Checked Then SysFillValue = 0
        Dim btCtr As Integer = 0
        ' Check 1st 20 char. for pattern
        Dim ictr As Integer = 0
        btCtr = 0
        ' Checks offsets 0 to 20 for a "0" or "K" with a "7" 13 characters later and an "F" 18
        ' characters later. This reads up to offset 38, so the input needs at least 39 bytes.
        Do While ictr <= 20
            If CStr(Chr(sdata.GetValue(ictr))) = "0" Or CStr(Chr(sdata.GetValue(ictr))) = "K" Then
                If CStr(Chr(sdata.GetValue(ictr + 13))) = "7" AndAlso CStr(Chr(sdata.GetValue(ictr + 18))) = "F" Then
                    SysSearchStr = "Likely TI SDSMAC [90]"
                    stmpStartOffset = ictr
                    msg = "Found"
                    i = ictr + 1 : j = i + 3
                    btCtr = i
                    Do While btCtr <= j
                        strMSB = strMSB & CStr(Chr(sdata.GetValue(btCtr)))
                        addr = Convert.ToInt32(strMSB, 16)
                        btCtr += 1
                    Loop
                    btCtr = ictr + 5
                    j = ictr + 12  '20070809
                    Do While btCtr <= j
                        sAddr = sAddr & CStr(Chr(sdata.GetValue(btCtr)))
                        btCtr += 1
                    Loop
                    Exit Do
                End If
            End If
            ictr += 1
        Loop

        ' Failed to find SDSMAC pattern in 1st 20 chars.
        If msg <> "Found" Then
            Call Beep2()
            ' The load and CRC32 buttons get a silent "Fail" status, and other callers see a
            ' message. Either way the input is returned unchanged.
            If Not btn Is Nothing AndAlso _
              (btn.Name = "btnLoadFile" OrElse btn.Name = "btnCRC32Input") Then
                strCmdStatus = "Fail"
            Else
                MsgBox("Source file does not appear to be expected format!" & vbCrLf & _
                "File header not Found." & vbCrLf & _
                "Will abort.", CriticalOKOnly, "TI SDSMAC Conversion Error")
                strCmdStatus = "Not Found"
            End If
            Return sdata
        End If

        ' Data items start right after the "F" that sits 18 characters past the tag.
        StartOffset = stmpStartOffset + 19
        btCtr = 0
        bVerifySum90 = True
        Dim iFirstPass As Integer = 0

        For Linechar = StartOffset To sdlen - 1

            sAddr = ""
            If sdata.GetValue(Linechar) = &H0 Or _
               sdata.GetValue(Linechar) = &HA Or _
               sdata.GetValue(Linechar) = &HD Then
                'skip null, lf, cr chars
            ElseIf sdata.GetValue(Linechar) = &H39 Then
                '(0x39) Data address item, starts with "9" followed by 4 nibble address
                AddrLineLen = 0
                For AddrOffset = Linechar + 1 To Linechar + 4
                    sAddr = sAddr & CStr(Chr(sdata.GetValue(AddrOffset)))
                Next AddrOffset
                addr = Convert.ToInt32(sAddr, 16)
                ' The warning is given only for the first address item, and only when the offset
                ' field reads "FFFFFFFF". Cancelling returns the input unchanged.
                If iFirstPass = 0 AndAlso addr <> 0 AndAlso frmMainMenu.txtIO_Offset.Text = "FFFFFFFF" _
                    Then ' check if File addressing startes w/non-0000.
                    NonZeroFileWarning(sAddr)
                    If bNonzeroInputFileCancel Then
                        Return sdata
                    End If
                End If
                iFirstPass = 1
                ' The gap between the new address and the position reached so far is filled with
                ' SysFillValue. RecNum 0x10 and address item 90020 give 16 fill bytes. A lower
                ' address writes no fill and moves RecNum back.
                DataUnits = addr - RecNum
                If DataUnits <> 0 Then
                    ReDim Preserve btBinDatum(btBinDatum.Length + Math.Max(DataUnits, 0))
                    ' a is only a counter, and this loop leaves Linechar unchanged.
                    For a = Linechar To Linechar + DataUnits - 1
                        btBinDatum(btCtr) = SysFillValue
                        btCtr += 1
                    Next a
                End If
                RecNum = RecNum + DataUnits
                ' With the Next step this skips the "9" and its four address digits.
                Linechar += 4
            ElseIf sdata.GetValue(Linechar) = &H3A Then '(0x3A)
                ' Anything after ":" is ignored.
                Exit For 'end of data, exit the loop, ignore other items
            ElseIf sdata.GetValue(Linechar) = &H42 Then
                '(0x42) Data item, starts with "B" followed by 2 data bytes
                sHex = Chr(sdata.GetValue(Linechar + 1)) & _
                       Chr(sdata.GetValue(Linechar + 2))
                ' Each "B" item gives two bytes, in the order their hex digits appear.
                btBinDatum(btCtr) = Convert.ToInt32(sHex, 16)
                sHex = Chr(sdata.GetValue(Linechar + 3)) & _
                       Chr(sdata.GetValue(Linechar + 4))
                btBinDatum(btCtr + 1) = Convert.ToInt32(sHex, 16)
                btCtr += 2
                Linechar += 4
                AddrLineLen += 2
            Else
                '(0x37)record cksum xor, discard it
                If sdata.GetValue(Linechar) = &H37 Then Linechar += 5
                ' Every character not matched above, the "7" checksum included, adds AddrLineLen
                ' to RecNum. AddrLineLen is reset only by a "9" address item.
                RecNum = RecNum + AddrLineLen
            End If
        Next

        ' Pare down data ref'd in size
        btCtr -= 1
        ReDim Preserve btBinDatum(btCtr)
        ReDim sdata(btCtr)
        For Linechar = 0 To btCtr
            sdata.SetValue(btBinDatum(Linechar), Linechar)
        Next

        Return sdata

    End Function
#End Region
#Region "0x96 (HP UNIX 9XXXU) conversion format Subs"
    Public Function Convert96_TO_16(ByVal sdata() As Byte) As Byte()
        ' Convert File from Binary format 0x96 (HP UNIX) to 0x16 binary format
        Dim NumDataBytes As Integer
        Dim DataBytes As Integer
        Dim chkSum As Integer = 0
        Dim LastNumDataBytes As Integer = 0
        Dim sRef As String = ""
        Dim sTmp As String = ""
        Dim sHex As String = ""
        Dim SysSearchStr As String
        Dim StartLoc As Integer = 0
        Dim i As Integer
        Dim sdlen As Integer = sdata.Length - 1
        Dim msg As String = "Not Found"
        ' The signature is 0x80 0x04 at offsets 0 and 1 and 0x00 0x07 at offsets 18 and 19.
        If sdata.GetValue(0) = &H80 AndAlso _
           sdata.GetValue(1) = &H4 AndAlso _
           sdata.GetValue(18) = &H0 AndAlso _
           sdata.GetValue(19) = &H7 Then
            msg = "Found"
        End If

        ' Failed to find HP-SDS pattern in 1st 20 chars.
        If msg <> "Found" Then
            Call Beep2()
            If Not btn Is Nothing AndAlso _
            (btn.Name = "btnLoadFile" OrElse btn.Name = "btnCRC32Input") Then
                strCmdStatus = "Fail"
            Else
                MsgBox("Source file does not appear to be expected format!" & vbCrLf & _
                "File header not Found" & vbCrLf & _
                "Will abort.", CriticalOKOnly, "HP UNIX Conversion Error")
                strCmdStatus = "Not Found"
            End If
            Return sdata
        End If

        ' Parse file header
        SysSearchStr = "Likely HP UNIX [96]."
        For i = 2 To 17
            sTmp = sTmp & Chr(sdata.GetValue(i))
        Next i
        sHex = Hex(sdata.GetValue(26)) + Hex(sdata.GetValue(27)) + Hex(sdata.GetValue(24)) + Hex(sdata.GetValue(25))
        sRef = Hex(sdata.GetValue(34)) + Hex(sdata.GetValue(35)) + Hex(sdata.GetValue(32)) + Hex(sdata.GetValue(33))

        ' Redimension dataset to exclude header, empty lines etc.
        Dim a As Integer = Convert.ToInt32(sHex, 16)
        StartLoc = Convert.ToInt32(sRef, 16)
        Dim tArr() As Byte
        ReDim tArr((sdlen - 1))
        Dim j As Integer = 0

        ' Strip out non-data lines.
        For i = &H1C To sdlen - 1
            ' Stops when fewer than 10 bytes are left from i to the end of the input.
            If (i > (sdlen - 1) - 8) Then
                Exit For
            End If
            ' Records start at 0x1C. Bytes 2 and 3 of each 8-byte record header give the data
            ' length big-endian, so 01 00 means 256 bytes.
            NumDataBytes = &H100 * sdata.GetValue(i + 2) + sdata.GetValue(i + 3)
            LastNumDataBytes += NumDataBytes
            For DataBytes = i + 8 To i + 8 + NumDataBytes - 1
                chkSum += sdata.GetValue(DataBytes)
                tArr.SetValue(sdata.GetValue(DataBytes), j)
                j += 1
            Next
            ' With the Next step this moves i 8 + N + 1 bytes past the record start, so 256 data
            ' bytes at offset 28 put the next record at 293.
            i = i + 8 + NumDataBytes - 1
            i = i + 1
        Next i

        j -= 1 : ReDim Preserve tArr(j) : ReDim sdata(j)
        For i = 0 To j
            sdata.SetValue(tArr(i), i)
        Next

        Return sdata
    End Function
#End Region
#Region "0xA (ACS Polaris/Trimline/000) conversion format subs"
    Public Function ConvertA_To_16(ByVal sdata() As Byte) As Byte()

        ' Convert File from Binary format 0xA (ACS) to 0x16 binary format

        Dim sdlen As Integer = sdata.Length
        Dim btBinDatum() As Byte  'containing converted data
        ' Keeps the first sdlen - 9 bytes, which drops the trailing record.
        ReDim Preserve sdata(sdlen - 10)
        ReDim btBinDatum(sdlen * 10)
        ' Bytes 1 to 4 hold the data length big-endian. 00 00 05 DC gives 1500, which is one full
        ' block and 476 remaining.
        Dim dummy As Long = sdata(1) * 16777216 + _
                            sdata(2) * 65536 + _
                            sdata(3) * 256 + _
                            sdata(4)
        Dim iFullBlocks As Integer = CType(dummy \ 1024, Integer)
        Dim btRemainder As Integer
        If dummy >= 1024 Then
            btRemainder = CType(dummy Mod 1024, Integer)
        Else : btRemainder = CType(dummy, Integer)
        End If

        Dim i As Integer
        ' Data starts after the record type, four length bytes and four address bytes.
        Dim j As Integer = 9
        Dim k As Integer
        Dim c As Integer = 0


        For i = 0 To iFullBlocks - 1
            For k = 0 To 1023
                ' The source index skips one checksum byte after each 1024-byte block, so block 1
                ' is read from offset 1034.
                btBinDatum(i * 1024 + k) = sdata.GetValue(j + i * 1024 + k + c)
            Next
            c += 1
        Next
        For k = 0 To btRemainder - 1
            btBinDatum(iFullBlocks * 1024 + k) = sdata.GetValue(j + iFullBlocks * 1024 + k + c)
        Next
        ' Trims to the declared length, and a length of 0 gives an empty array.
        ReDim Preserve btBinDatum(iFullBlocks * 1024 + btRemainder - 1)

        Return btBinDatum

    End Function

    Public Function Convert16_TO_A(ByVal returnValue() As Byte) As Byte()

        ' Convert File from 0x16 binary format to Binary format 0xA (ACS)

        Dim i As Integer, sum As Integer
        Dim dataLen As Integer = returnValue.Length
        Dim btBinDatum(dataLen * 10) As Byte  'containing converted data
        Dim iFullBlocks As Integer = dataLen \ 1024
        Dim chkByte As Integer
        Dim btRemainder As Integer = dataLen - iFullBlocks * 1024
        Dim k As Integer, c As Integer
        ' A length of 1500 gives "000005DC", written as the bytes 00 00 05 DC.
        Dim LenHex As String = Hex(dataLen).PadLeft(8, "0"c)
        sum = 0
        chkByte = 0
        Dim [sByte] As String = ""

        ' Header: record type, 4 length bytes, 4 start address nibbles
        btBinDatum(0) = 1
        For i = 1 To 4
            [sByte] = Mid(LenHex, 1 + (i - 1) * 2, 2)
            btBinDatum(i) = CByte("&H" & [sByte])
            sum += btBinDatum(i)
        Next
        Dim sAddr As String
        For i = 5 To 8
            ' Each of the four start address hex digits is stored as its own byte holding 0 to 15.
            sAddr = frmMainMenu.txtStartRAMAddr.Text.PadLeft(4, "0"c)
            btBinDatum(i) = CByte("&H" & Mid(sAddr, i - 4, 1))
            Debug.Print(CStr(btBinDatum(i)))
            sum += btBinDatum(i)
        Next

        ' Full 1024-byte blocks, each followed by its checksum byte
        c = 0
        For i = 0 To iFullBlocks - 1
            For k = 1 To 1024
                ' Block i starts at 9 + i * 1025, because c counts the checksum bytes already
                ' placed after earlier blocks.
                btBinDatum(i * 1024 + k + 8 + c) = returnValue(i * 1024 + k - 1)
                sum += btBinDatum(i * 1024 + k + 8 + c)
            Next
            c += 1
            ' Two's complement of the low byte, so the summed bytes plus this byte total 0 mod
            ' 256. A sum of 0x1234 gives 0xCC.
            chkByte = 255 - sum Mod 256 + 1
            If chkByte = 256 Then chkByte = 0
            btBinDatum(i * 1024 + 1024 + 8 + c) = chkByte
            ' Only the low byte of the sum is carried, so each block's checksum also covers what
            ' is left from earlier blocks, starting with header bytes 1 to 8.
            sum = sum - (sum \ 256) * 256
        Next
        If iFullBlocks > 0 Then
            i = iFullBlocks * 1024 + 8 + c
        Else
            i = 8
        End If

        ' Last partial block
        If btRemainder > 0 Then
            For k = 1 To btRemainder
                btBinDatum(i + k) = returnValue(iFullBlocks * 1024 + k - 1)
                sum += btBinDatum(i + k)
            Next
            chkByte = 255 - sum Mod 256 + 1
            If chkByte = 256 Then chkByte = 0
            ' This is the same index as i + btRemainder + 1, the slot after the last data byte.
            btBinDatum(iFullBlocks * 1024 + btRemainder + 8 + 1 + c) = chkByte
            i = i + btRemainder + 1
        End If

        ' Trailer record
        Dim trailer() As Byte = {1, 0, 0, 0, 0, 83, 84, 65, 71, 209}
        ' The trailer goes right after the last written byte. The ReDim below trims the oversized
        ' buffer so it ends with the trailer.
        For k = 1 To 10
            btBinDatum(i + k) = trailer(k - 1)
        Next
        ReDim Preserve btBinDatum(i + 10)

        Return btBinDatum

    End Function
#End Region
#Region "0x11 (Sun/FreeBSD UFS) Functions"
    Public Function Convert16_TO_11(ByVal returnValue() As Byte) As Byte()
        Dim dataLen As Integer, hdrSize As Integer
        dataLen = returnValue.Length
        hdrSize = &H21

        ' Expand array to accomodate Type 0x11
        ReDim Preserve returnValue(dataLen - 1 + hdrSize)
        ' Runs from the end so each byte is moved before its slot is overwritten. With 0x21, 32
        ' bytes of 0xFF and one 0x00 end up ahead of the data.
        For i = dataLen - 1 To 0 Step -1 ' Shift-right the data to make room for the
            returnValue.SetValue(returnValue.GetValue(i), i + hdrSize) ' header
        Next

        ' Pad the header with 255 on binary front end
        For j = 0 To hdrSize - 2
            returnValue(j) = &HFF
        Next

        ' Pad end with 00 block
        returnValue(hdrSize - 1) = &H0

        ' Now the data array has been converted
        Return returnValue
    End Function
#End Region
#Region "0x10 (HP-UX) conversion format Subs"
    Public Function Convert16_TO_10(ByVal returnValue() As Byte) As Byte()
        ' * Also applies to FRAM format--can't distinguish Pt2 and PR2011

        Dim dataLen As Integer, hdrs As Integer, hdrPartial As Byte()
        Dim LenHex As String, checksumIndex As Byte()
        Dim LenArr(7) As String, HdrArr() As Byte = {&H0, &H0}

        ' Define the 2 headers
        Dim hdr1() As Byte = {&H8, &H1C, &H2A, &H49, &H8, &H0}
        Dim hdr2() As Byte = {&H8, &H1C, &H3E, &H6B, &H8, &H0}
        ReDim hdrPartial(5)
        dataLen = returnValue.Length : LenHex = Hex(dataLen) : LenHex = LenHex.PadLeft(8, "0")
        ReDim checksumIndex(8)

        If dataLen < 65536 Then
            hdrs = 5 : hdrPartial = hdr1
            ' Under 65536 bytes only the last four hex digits of the length are kept, one digit
            ' per byte, then 0xFF. 4660 bytes (0x1234) gives 01 02 03 04 FF.
            For i = 0 To 3 : checksumIndex(i) = Convert.ToByte(Mid(LenHex, i + 5, 1), 16) : Next
            checksumIndex(4) = &HFF
        Else
            hdrs = 10 - 1 : hdrPartial = hdr2
            ' From 65536 bytes on all eight digits are written, so hdrs is 9.
            For i = 0 To 8 - 1 : checksumIndex(i) = Convert.ToByte(Mid(LenHex, i + 1, 1), 16) : Next
            checksumIndex(8) = &HFF
        End If

        ' Get the checksum of the data.
        Dim TotalSum As String = Sumcheck(returnValue)

        ' Re-dimension MainData array to insert header, trailer elements
        ReDim Preserve returnValue(dataLen - 1 + 6 + hdrs + 4)

        ' Write in the trailing checksum component and the header end (ex.: {02 00 00 00}
        returnValue(dataLen - 1 + 6 + hdrs + 4) = _
             CType(Convert.ToInt32(Right(TotalSum, 2), 16), Byte)
        ' TotalSum is a hex string. Its last two digits become the final byte and the two digits
        ' before them the byte ahead, so "12345" yields 23 45.
        If Len(TotalSum) = 4 Then
            returnValue(dataLen - 1 + 6 + hdrs + 3) = _
                CType(Convert.ToInt32(Left(TotalSum, 2), 16), Byte)
        Else
            returnValue(dataLen - 1 + 6 + hdrs + 3) = _
            CType(Convert.ToInt32(Mid(TotalSum, _
                              Len(TotalSum) - 3, 2), 16), Byte)
        End If

        ' The output layout is the 6-byte header, hdrs length bytes, the data, 00 00 and the two
        ' checksum bytes.
        returnValue(dataLen - 1 + 6 + hdrs + 2) = &H0 : returnValue(dataLen - 1 + 6 + hdrs + 1) = &H0

        ' Shift the data right to make room for the headers
        For i = dataLen - 1 + 6 + hdrs + 0 To 6 + hdrs Step -1
            ' Copies from the top down so no source byte is overwritten before it is moved. The
            ' trailer slots lie above the copied range.
            returnValue(i) = returnValue(i - 6 - hdrs)
        Next

        ' Add the length bytes of the misc. header
        For i = 6 To 6 + hdrs - 1
            returnValue(i) = checksumIndex(i - 6)
        Next

        ' Add the new 0x16 header to the data array
        For i = 0 To 5
            returnValue(i) = hdrPartial(i)
        Next

        ' Now the data array has been converted
        Return returnValue
    End Function
#End Region
#Region "0xD (HP Equicptr, 16 bit + delimiters) conversion format Subs"
    Public Function ConvertD_TO_7(ByVal returnValue() As Byte) As Byte()

        ' Convert File from Binary format 0xD (HP) to 0x7 hybrid Hex/Binary format

        ' Read in Datarray from user's file
        Dim dataBytes As Integer, LenHex As String, LenHex2 As String, hdrSizeLen As Integer
        Dim ctr As Integer, btCtr As Integer = 0, hdrSize As Integer, ctr7 As Integer = 0
        Dim ctr7arr As Integer, DataLen7 As Integer, h As Integer
        Dim btHdrTmp() As Byte, sHex As String, sumHex As String
        Dim sumInt As Integer, btSumTmp As Integer, Ary As Integer, addr As Integer

        ' Set the pre/post appended data (7 record & 18-byte data rec.) header, input ctr.
        hdrSize = 26 'Max # of 16 binary bytes per data line in 7 file
        hdrSizeLen = 4 'Min # of nibbles required to tell input data rec. length
        Ary = 0 : addr = 0
        dataBytes = returnValue.Length

        ' Calc. max. length of data record, convert to hex to get max. # of length nibbles
        Dim maxAddr As String = Hex(dataBytes - 1)
        ' The number of address digits per record equals the hex digits of the last index. 5000
        ' bytes end at 0x1387, which gives 4.
        hdrSizeLen = Len(maxAddr)
        ' A full record with 4 address digits and 26 data bytes has length 6 + 4 + 52 = 62,
        ' written as "3" and "E".
        DataLen7 = 6 + hdrSizeLen + 2 * hdrSize
        LenHex = Hex(DataLen7) : LenHex2 = Mid(LenHex, 1, 1) : LenHex = Mid(LenHex, 2, 1)

        ReDim btHdrTmp(dataBytes * 10)

        ' Parse through data matrix
        For ctr = 0 To dataBytes - 1

            ' Mk new header
            btHdrTmp(btCtr) = Asc("%"c)
            btHdrTmp(btCtr + 1) = Asc(LenHex2) : btHdrTmp(btCtr + 2) = Asc(LenHex)
            btHdrTmp(btCtr + 3) = Asc("6"c)
            btHdrTmp(btCtr + 4) = &H0S : btHdrTmp(btCtr + 5) = &H0S
            btHdrTmp(btCtr + 6) = Asc(Hex(hdrSizeLen))
            For ctr7arr = 1 To hdrSizeLen
                btHdrTmp(btCtr + ctr7arr + 6) = Asc(Hex(addr \ 16 ^ (hdrSizeLen - ctr7arr)))
                addr = addr - (addr \ 16 ^ (hdrSizeLen - ctr7arr)) * 16 ^ (hdrSizeLen - ctr7arr)
            Next
            ' Conv. to 0x7 format
            For ctr7 = btCtr + 7 + hdrSizeLen To btCtr + 7 + hdrSizeLen + hdrSize * 2 - 1 Step 2
                sHex = Hex(returnValue(ctr))
                If Len(sHex) < 2 Then
                    btHdrTmp(ctr7) = Asc("0"c) : btHdrTmp(ctr7 + 1) = Asc(sHex)
                Else
                    btHdrTmp(ctr7) = Asc(Mid(sHex, 1, 1))
                    btHdrTmp(ctr7 + 1) = Asc(Mid(sHex, 2, 1))
                End If
                ' ctr advances once per data byte here, and the ctr -= 1 below offsets the Next
                ' step.
                ctr += 1
            Next

            ' Reverse for-loop increment {ctr}
            ctr -= 1
            ' Prepare for recursive running sum
            sumInt = 0
            ' Adds the hex-digit values of the two length characters and the "6".
            For i = btCtr + 1 To btCtr + 2 + 1
                ' binary data nibs
                btSumTmp = btHdrTmp(i)
                sumHex = Chr(btSumTmp)
                sumInt += Convert.ToInt32(sumHex, 16)
            Next i
            For i = btCtr + 6 To btCtr + 6 + hdrSizeLen + hdrSize * 2
                ' parse data rec.
                btSumTmp = btHdrTmp(i)
                sumHex = Chr(btSumTmp)
                sumInt += Convert.ToInt32(sumHex, 16)
            Next i
            sHex = Hex(sumInt)
            ' Only the last two hex digits of the sum go into the checksum slots.
            btHdrTmp(btCtr + 4) = Asc(Mid(sHex, Len(sHex) - 1, 1))
            btHdrTmp(btCtr + 5) = Asc(Mid(sHex, Len(sHex), 1))

            ' Conclude this data line and prepare for next
            btCtr += 7 + hdrSizeLen + 2 * hdrSize : Ary += hdrSize
            addr = Ary

            ' Calc. one last partial row of remaining elements
            If (dataBytes - (ctr + 1)) < hdrSize Then
                ' calc. remainder of data in last partial line
                hdrSize = (dataBytes - (ctr + 1))
                ' The last record is shortened to the remaining bytes. 5000 bytes leave 8 after
                ' 192 full records, giving 6 + 4 + 16 = 26, written as "1A".
                DataLen7 = 6 + hdrSizeLen + hdrSize * 2
                LenHex = Hex(DataLen7)
                If Len(LenHex) < 2 Then LenHex = "0" & LenHex
                LenHex2 = Mid(LenHex, 1, 1) : LenHex = Mid(LenHex, 2, 1)
            End If
        Next ctr

        Dim thdr As String = "%0A81640000"
        For h = 0 To 10
            btHdrTmp(h + btCtr) = Asc(Mid(thdr, h + 1, 1))
        Next h
        ' ctr is now the total length, including the 11-character closing record.
        ctr = btCtr + h
        ReDim Preserve btHdrTmp(ctr - 1)
        ReDim returnValue(ctr - 1)

        For i = 0 To ctr - 1
            returnValue.SetValue(btHdrTmp(i), i)
        Next

        ' Redim to add termination chars.
        ReDim Preserve returnValue(ctr + 1)
        returnValue(ctr) = &HD
        returnValue(ctr + 1) = &HA

        ' Now the data array has been converted
        Return returnValue
    End Function
#End Region

End Module
