Module ModConvFmts
    ''' <summary>
    ''' Builds an S-record text image as ASCII bytes: an S0 header, one data record per IHexPerRec
    ''' input bytes, then a termination record. Record addresses start at the hex start address
    ''' entered on frmXlateFormat.
    ''' </summary>
    Public Function Convert16_TO_87(ByVal returnValue() As Byte) As Byte()
        '// Convert binary data to Freescale S-Record format (S1, S2 or S3 records)
        '// http://en.wikipedia.org/wiki/SREC_%28file_format%29

        '   Freescale S-Record format:
        '   The s-record format is an ascii based format for encoding binary information for  transmission between computer systems. 
        '   Each s-record is a single line of ASCII text composed of five fields:

        '   Field 1  2 chars Record type (S1, S2 or S3)
        '   Field 2  2 chars Record length
        '   Field 3  4, 6 or 8 chars Address
        '   Field 4  0 to 2n chars Data
        '   Field 5  2 chars Checksum

        Dim FullRecs As Integer, k As Integer, BuffPos As Integer
        Dim tmpString As String
        Dim FinalEndSReg() As Byte
        Dim DataLen As Integer
        Dim Returnbuf() As Byte
        Dim StartSreg() As Byte
        Dim byteData() As Byte
        Dim txtcharArr() As Char
        Dim i As Integer, line As Integer, XferAddr As Integer
        Dim AddrLen As Integer, InBuffLen As Integer, PadNum As Integer
        Dim nCelemLower As Integer, buffInx As Integer, ByteLen As Integer
        Dim NumRecs As Integer, x As Integer, AddHex As Integer
        Dim bArray() As Char
        Dim CcharArray() As Char
        Dim NewFinalSrec As String
        Dim rStr(7) As String
        Dim IHexPerRec As Integer = 128
        Dim nString As String
        Dim SRecNum As String
        Dim IsByte As String
        Dim chckSumStr As String
        Dim BuffPath32 As Integer

        ' The record length from the form must be nonzero, because the input length is divided by
        ' it below.
        If frmIOFormat.mtxtRecLength.Text <> "" Then
            IHexPerRec = Val(frmIOFormat.mtxtRecLength.Text)
        End If

        InBuffLen = returnValue.Length
        AddrLen = 4
        SRecNum = "S1"
        ' The record type depends on the input size plus the start address added later.
        Dim intAddrEnd As Integer = InBuffLen + Convert.ToInt32(frmXlateFormat.txtStartAddr.Text, 16)
        If intAddrEnd > 65536 Then ' S2 Rec type
            AddrLen = 4 + 2
            SRecNum = "S2"
        End If
        If intAddrEnd > 16777216 Then ' S3 Rec type
            AddrLen = 4 + 4
            SRecNum = "S3"
        End If

        'Record length = type + count + address + data + checksum + CR/LF
        BuffPath32 = 4 + AddrLen + (2 * IHexPerRec) + 2 + 2
        NumRecs = 0
        ' "/" is floating division here. For example, 300 bytes at 128 per record gives FullRecs =
        ' 2, PadNum = 44 and NumRecs = 3.
        If InBuffLen / IHexPerRec >= 1 Then
            FullRecs = Int(InBuffLen / IHexPerRec)
            PadNum = InBuffLen - (FullRecs * IHexPerRec)
            NumRecs = FullRecs
        Else
            PadNum = InBuffLen
        End If
        If PadNum > 0 Then
            NumRecs = NumRecs + 1
        End If

        'S0 header record at the start of every file
        nString = "S00A0000504C323236302B64" & vbCrLf
        ' The header is 24 characters plus CR/LF, so the data records start at offset 26.
        nCelemLower = Len(nString)
        bArray = nString
        ReDim Returnbuf(nCelemLower - 1)
        For i = 0 To nCelemLower - 1 Step 1
            Returnbuf(i) = Convert.ToByte(bArray(i))
        Next i

        'Termination record
        NewFinalSrec = "S9030000FC" & vbCrLf
        ' S3 files end with an S7 record carrying a 32-bit address instead of S9.
        If SRecNum = "S3" Then
            NewFinalSrec = "S70500000000FA" & vbCrLf
        End If
        txtcharArr = NewFinalSrec
        ReDim FinalEndSReg(Len(NewFinalSrec) - 1)
        For i = 0 To Len(NewFinalSrec) - 1 Step 1
            FinalEndSReg(i) = Convert.ToByte(txtcharArr(i))
        Next i

        '-------------------------------------------------------------------
        ReDim StartSreg(3)
        ' Record type followed by the byte count (address bytes + data bytes + checksum byte)
        IsByte = SRecNum & Hex(IHexPerRec + AddrLen / 2 + 1).PadLeft(2, "0")
        CcharArray = IsByte
        ' StartSreg holds four characters, so the byte count must fit in two hex digits. That
        ' allows at most 255 bytes in total, or 252 data bytes for S1.
        For i = 0 To Len(IsByte) - 1 Step 1
            StartSreg(i) = Convert.ToByte(CcharArray(i))    '''S1 is just a string type number!
        Next i

        ' The total size is header + full records + partial record + termination record. Every
        ' write below depends on this sum matching the layout exactly.
        ByteLen = nCelemLower
        ByteLen = ByteLen + BuffPath32 * FullRecs
        If PadNum > 0 Then
            ByteLen = ByteLen + (4 + AddrLen + 2 * PadNum + 2 + 2)
        End If
        ' This reserves room for the S9 or S7 termination record including CR/LF.
        ByteLen = ByteLen + Len(NewFinalSrec)
        ReDim byteData(ByteLen - 1)

        'Add the starting S record to the byte data array
        For i = 0 To nCelemLower - 1 Step 1
            byteData(i) = Returnbuf(i)
        Next i

        '# Conversion section for the data records###
        line = 0
        For i = 0 To NumRecs - 1 Step 1
            If i <= FullRecs - 1 Then
                DataLen = IHexPerRec
                ' All full records have the same length, so record i starts i * BuffPath32
                ' characters after the header.
                line = i * BuffPath32
            Else
                DataLen = PadNum
                ' The shorter last record follows directly after the full ones.
                line = FullRecs * BuffPath32
                ' The byte count is recomputed for the short record. For example, 44 data bytes in
                ' S1 give 44 + 2 + 1 = 47 = "2F", so the record starts "S12F".
                IsByte = Hex(DataLen + AddrLen / 2 + 1).PadLeft(2, "0")
                IsByte = SRecNum & IsByte
                CcharArray = IsByte
                For x = 0 To Len(IsByte) - 1 Step 1
                    StartSreg(x) = Convert.ToByte(CcharArray(x))    '''S1 is just a string type number!
                Next x
            End If

            For k = 0 To Len(IsByte) - 1 Step 1
                byteData(line + nCelemLower + k) = StartSreg(k)
            Next k

            BuffPos = nCelemLower
            ' Each record's address advances by the full record length, including the address of
            ' the last partial record.
            XferAddr = i * IHexPerRec + Convert.ToInt32(frmXlateFormat.txtStartAddr.Text, 16)   ' keep adding each record by the HexPerRec value
            tmpString = Hex(XferAddr)
            ' PadLeft never truncates, so an address wider than AddrLen digits would lengthen the
            ' record and shift every later offset.
            tmpString = tmpString.PadLeft(AddrLen, "0")
            For k = 0 To AddrLen - 1 Step 1
                buffInx = line + BuffPos + Len(IsByte)
                byteData(buffInx) = Asc(Mid(tmpString, k + 1, 1))
                BuffPos = BuffPos + 1
            Next k
            BuffPos = BuffPos

            For k = 0 To DataLen - 1 Step 1
                ' Record i always reads input bytes from i * IHexPerRec on.
                chckSumStr = Hex(returnValue(k + i * IHexPerRec)).PadLeft(2, "0")
                buffInx = line + BuffPos + Len(IsByte) + k * 2
                byteData(buffInx) = Asc(Left(chckSumStr, 1))
                byteData(buffInx + 1) = Asc(Right(chckSumStr, 1))
            Next k

            '###############################################
            'Checksum Section
            '###############################################
            AddHex = 0
            ' The sum skips the two type characters and covers the count, address and data pairs:
            ' 1 + AddrLen / 2 + DataLen bytes.
            For x = 0 To 1 + AddrLen / 2 + DataLen - 1 Step 1
                buffInx = nCelemLower + 2 + line + 2 * x
                chckSumStr = Chr(byteData(buffInx)) & Chr(byteData(buffInx + 1))
                AddHex = AddHex + Convert.ToInt32(chckSumStr, 16)           'convert the ASCII hex pair to a number and add it
            Next x
            ' Hex of the negated Integer yields eight digits, and the last two are the low byte of
            ' the one's complement. For example, a sum of &H1FF gives "FFFFFE00", so the checksum
            ' is "00".
            AddHex = Not AddHex
            chckSumStr = Right(Hex(AddHex), 2)
            ' After the For loop, k equals DataLen, so k * 2 points just past the data field.
            byteData(line + BuffPos + Len(IsByte) + k * 2) = Asc(Left(chckSumStr, 1))
            byteData(line + BuffPos + 1 + Len(IsByte) + k * 2) = Asc(Right(chckSumStr, 1))     ' chksum
            byteData(line + BuffPos + 2 + Len(IsByte) + k * 2) = 13                             ' CR
            byteData(line + BuffPos + 3 + Len(IsByte) + k * 2) = 10                             ' LF
        Next i

        'Add the termination record
        line = line + BuffPos + 4 + Len(IsByte) + k * 2
        For i = 0 To Len(NewFinalSrec) - 1 Step 1
            byteData(line + i) = FinalEndSReg(i)
        Next i

        ' ReDim creates a new array; because the parameter is ByVal, the caller's variable still
        ' holds the input.
        ReDim returnValue(ByteLen - 1)
        For i = 0 To ByteLen - 1 Step 1
            returnValue(i) = byteData(i)
        Next i
        Return returnValue
    End Function
    ''' <summary>
    ''' Same conversion as Convert16_TO_87, but always S1 records with 16-bit addresses and an S9
    ''' termination record.
    ''' </summary>
    Public Function Convert16_TO_82(ByVal returnValue() As Byte) As Byte()
        '// Convert binary data to Freescale S-Record format with S1 records (16 bit addresses)
        '// http://en.wikipedia.org/wiki/SREC_%28file_format%29

        Dim FullRecs As Integer, k As Integer, ByteCnt As Integer
        Dim tmpString As String
        Dim FinalEndSReg() As Byte
        Dim DataLen As Integer
        Dim Returnbuf() As Byte
        Dim StartSreg() As Byte
        Dim byteData() As Byte
        Dim txtcharArr() As Char
        Dim i As Integer, line As Integer, XferAddr As Integer
        Dim InBuffLen As Integer, PadNum As Integer, ByteLen As Integer
        Dim NumRecs As Integer, AddHex As Integer
        Dim bArray() As Char
        Dim CcharArray() As Char
        Dim NewFinalSrec As String
        Dim rStr(7) As String
        Dim IHexPerRec As Integer = 128
        Dim nString As String
        Dim IsByte As String
        Dim chckSumStr As String
        Dim BuffPath32 As Integer
        Dim x As Integer, nCks As Integer

        If frmIOFormat.mtxtRecLength.Text <> "" Then
            IHexPerRec = Val(frmIOFormat.mtxtRecLength.Text)
        End If

        'Record length = type + count + address + data + checksum + CR/LF
        BuffPath32 = 8 + (2 * IHexPerRec) + 2 + 2
        InBuffLen = returnValue.Length
        NumRecs = 0
        If InBuffLen / IHexPerRec >= 1 Then
            FullRecs = Int(InBuffLen / IHexPerRec)
            PadNum = InBuffLen - (FullRecs * IHexPerRec)
            NumRecs = FullRecs
        Else
            PadNum = InBuffLen
        End If
        If PadNum > 0 Then
            NumRecs = NumRecs + 1
        End If

        'S0 header record at the start of every file
        nString = "S00A0000504C323236302B64" & vbCrLf
        bArray = nString
        ReDim Returnbuf(Len(nString) - 1)
        For i = 0 To Len(nString) - 1 Step 1
            Returnbuf(i) = Convert.ToByte(bArray(i))
        Next i

        'Freescale termination record
        NewFinalSrec = "S9030000FC" & vbCrLf
        txtcharArr = NewFinalSrec
        ReDim FinalEndSReg(Len(NewFinalSrec) - 1)
        For i = 0 To Len(NewFinalSrec) - 1 Step 1
            FinalEndSReg(i) = Convert.ToByte(txtcharArr(i))
        Next i

        '-------------------------------------------------------------------
        ReDim StartSreg(3)
        ' StartSreg holds four characters, so IHexPerRec must be at most 252 to keep the count
        ' within two hex digits.
        IsByte = "S1" & Hex(IHexPerRec + 3).PadLeft(2, "0") ' byte count = 2 address bytes + data bytes + 1 checksum byte
        CcharArray = IsByte
        For i = 0 To Len(IsByte) - 1 Step 1
            StartSreg(i) = Convert.ToByte(CcharArray(i))    '''S1 is just a string type number!
        Next i

        ' The records are written from offset 26 onward, right after the 26-byte S0 header.
        ByteLen = 26
        ByteLen = ByteLen + BuffPath32 * FullRecs
        If PadNum > 0 Then
            ' A partial record takes 4 type/count + 4 address + 2n data + 2 checksum + 2 CR/LF =
            ' 2n + 12 characters.
            ByteLen = ByteLen + (2 * PadNum + 12)
        End If
        ByteLen = ByteLen + 12
        ReDim byteData(ByteLen - 1)

        For i = 0 To Len(nString) - 1 Step 1
            byteData(i) = Returnbuf(i)
        Next i

        '# Conversion section for the data records###
        line = 0
        For i = 0 To NumRecs - 1 Step 1
            If i <= FullRecs - 1 Then
                DataLen = IHexPerRec
                ' ByteCnt still holds the previous record's length, 12 + 2 * IHexPerRec, which
                ' equals BuffPath32. For i = 0 it is unused because the product is 0.
                line = i * ByteCnt
            Else
                DataLen = PadNum
                line = FullRecs * BuffPath32
                IsByte = Hex(DataLen + 3).PadLeft(2, "0")
                IsByte = "S1" & IsByte
                CcharArray = IsByte
                For x = 0 To Len(IsByte) - 1 Step 1
                    StartSreg(x) = Convert.ToByte(CcharArray(x))    '''S1 is just a string type number!
                Next x
            End If
            ByteCnt = 12 + 2 * DataLen

            For k = 0 To Len(IsByte) - 1 Step 1
                byteData(line + 26 + k) = StartSreg(k)
            Next k

            XferAddr = i * IHexPerRec + Convert.ToInt32(frmXlateFormat.txtStartAddr.Text, 16)   ' keep adding each record by the HexPerRec value
            tmpString = Hex(XferAddr)
            tmpString = tmpString.PadLeft(4, "0")  ' Convert Xfer Address to 4 hex digits

            ' Only four address characters are copied, so every record address must fit in 16
            ' bits.
            byteData(line + 26 + Len(IsByte)) = Asc(Mid(tmpString, 1, 1))
            byteData(line + 27 + Len(IsByte)) = Asc(Mid(tmpString, 2, 1))
            byteData(line + 28 + Len(IsByte)) = Asc(Mid(tmpString, 3, 1))
            byteData(line + 29 + Len(IsByte)) = Asc(Mid(tmpString, 4, 1))

            For k = 0 To DataLen - 1 Step 1
                chckSumStr = Hex(returnValue(k + i * IHexPerRec)).PadLeft(2, "0")        'if there is no two character return then it prepends a '0' for alignment
                byteData(line + 30 + Len(IsByte) + k * 2) = Asc(Left(chckSumStr, 1))
                byteData(line + 30 + Len(IsByte) + k * 2 + 1) = Asc(Right(chckSumStr, 1))
            Next k

            '###############################################
            'Checksum Section
            '###############################################
            AddHex = 0
            For nCks = 0 To DataLen + 3 - 1 Step 1
                ' Offset 28 skips the 26 header bytes and "S1"; the sum covers the count, 2
                ' address bytes and the data.
                chckSumStr = Chr(byteData(line + 28 + 2 * nCks)) & Chr(byteData(line + 28 + 2 * nCks + 1))
                AddHex = AddHex + Convert.ToInt32(chckSumStr, 16)           'convert the ASCII hex pair to a number and add it
            Next nCks
            AddHex = Not AddHex
            chckSumStr = Right(Hex(AddHex), 2)
            ' k equals DataLen after the data loop, so this writes just past the data.
            byteData(line + 30 + Len(IsByte) + k * 2) = Asc(Left(chckSumStr, 1))
            byteData(line + 31 + Len(IsByte) + k * 2) = Asc(Right(chckSumStr, 1))

            byteData(line + 32 + Len(IsByte) + k * 2) = 13     ' Add the CR to the data string
            byteData(line + 33 + Len(IsByte) + k * 2) = 10     ' Add the LF to the data string
        Next i

        'Add the termination record
        line = line + 33 + Len(IsByte) + k * 2 + 1
        For i = 0 To 11 Step 1
            byteData(line + i) = FinalEndSReg(i)
        Next i

        ReDim returnValue(ByteLen - 1)
        For i = 0 To ByteLen - 1 Step 1
            returnValue(i) = byteData(i)
        Next i
        Return returnValue
    End Function
    ''' <summary>
    ''' Record layout offsets are relative to i, which sits one byte before each 0x82. Each record
    ''' therefore carries 9 bytes of overhead (1 + 2 + 4 + 2). Addresses and checksums are not read;
    ''' data fields are appended in file order.
    ''' </summary>
    Public Function Convert15_To_16(ByVal returnValue() As Byte) As Byte()
        '// Convert from the hi-speed binary record format back to plain data
        '   Start byte = always 0x81
        '   Each record: 0x82, byte count (2 bytes), address (4 bytes), data, checksum (2 bytes)
        '   End record = 8F 90 00 02 00 00 FF FE 00

        Dim retConverted() As Byte
        Dim i As Integer, bytePerline As Integer, EndDataPos As Integer
        Dim len As Integer = returnValue.Length
        EndDataPos = 0
        Dim thisEndRecord() As Byte
        Dim loopPos As Integer, recCount As Integer

        thisEndRecord = New Byte() {&H8F, &H90, &H0, &H2, &H0, &H0, &HFF, &HFE, &H0}
        ' The buffer has len + 1 bytes, which is more than any total of data fields, and it is
        ' trimmed at the end.
        ReDim retConverted(len)
        i = 0
        If returnValue(i) <> &H81 Then
            MsgBox("Source file does not appear to be expected format! Will abort.", CriticalOKOnly, "Hi-Speed Binary Conversion Error")
            strCmdStatus = "Not Found"
            ' Failure is signalled through strCmdStatus; the returned array is the zero-filled
            ' buffer, not an empty one.
            Return retConverted
        Else
            'Check the end record
            For i = len - 9 To len - 1
                If returnValue(i) <> thisEndRecord(i - (len - 9)) Then
                    Beep2()
                    ' For these two buttons no message box is shown; only the status is set to
                    ' "Fail".
                    If btn IsNot Nothing AndAlso (btn.Name = "btnLoadFile" OrElse btn.Name = "btnCRC32Input") Then
                        strCmdStatus = "Fail"
                    Else
                        MsgBox("Source file does not appear to be expected format!" & vbCrLf & "Start character not found." & vbCrLf & "Will abort.", CriticalOKOnly, "Hi-Speed Binary Conversion Error")
                        strCmdStatus = "Not Found"
                    End If
                    Return retConverted
                End If
            Next i

            i = 0
            recCount = 1
            loopPos = 0
            ' The first record starts at offset 1 after the start byte, so its count is at offsets
            ' 2 and 3 and its data at offset 8.
            bytePerline = returnValue(i + 2) * 256 + returnValue(i + 3)
            For loopPos = 0 To bytePerline - 1
                retConverted(loopPos) = returnValue(8 + loopPos)
            Next loopPos
            EndDataPos = bytePerline
            ' A file with exactly one record has 1 start + 7 header + data + 2 checksum + 9 end
            ' bytes. For example, 16 data bytes give 35 bytes.
            If len <= bytePerline + 1 + 7 + 2 + 9 Then
                ' only one data record
            Else
                i = 0 + EndDataPos + recCount * 9
                Do
                    bytePerline = returnValue(i + 2) * 256 + returnValue(i + 3)
                    For loopPos = 0 To bytePerline - 1
                        retConverted(loopPos + EndDataPos) = returnValue(i + loopPos + 8)
                    Next loopPos
                    EndDataPos = EndDataPos + bytePerline
                    recCount = recCount + 1
                    ' A byte other than 0x82 at the next record position is taken as the end
                    ' record and stops the loop.
                    If returnValue(1 + EndDataPos + recCount * 9) = &H82 Then
                        i = EndDataPos + recCount * 9
                    Else
                        Exit Do
                    End If
                Loop
            End If
            ' If no data was found, ReDim to -1 yields an empty array.
            ReDim Preserve retConverted(EndDataPos - 1)
            Return retConverted
        End If
    End Function
    ''' <summary>
    ''' Records hold up to 4096 bytes, and addresses start at 0 rather than at the form's start
    ''' address.
    ''' </summary>
    Public Function Convert16_TO_15(ByVal returnValue() As Byte) As Byte()
        '// Convert plain data to the hi-speed binary record format
        '   Start byte = always 0x81
        '   Each record: 0x82, byte count (2 bytes), address (4 bytes), data, checksum (2 bytes)
        '   Checksum = two's complement of the 16 bit sum of the record bytes
        '   End record = 8F 90 00 02 00 00 FF FE 00

        Dim returnPoint As Integer
        Dim retConverted() As Byte
        Dim j As Integer, page As Integer, xferAddr As Integer, bytePerline As Integer
        Dim numLines As Integer, retLen As Integer, remBytes As Integer, checkSum As Integer
        Dim byteVal As Integer = 0
        Dim i As Integer, endPos As Integer, k As Integer
        Dim addrStr As String, addrByte1 As String, addrByte2 As String, addrByte3 As String, addrByte4 As String
        Dim countStr As String, countHi As String, countLo As String
        Dim lineStr As String = ""

        retLen = returnValue.Length
        ReDim retConverted(retLen * 2 + 18)
        bytePerline = 4096
        returnPoint = 0
        page = 0
        checkSum = 0
        Dim checkStr As String = ""
        Dim startAddr As Integer
        ' Input shorter than 4096 bytes fits in a single record of its own length.
        If retLen < 4096 Then
            bytePerline = retLen
        End If
        countStr = bytePerline.ToString("X4")
        countHi = Mid(countStr, 1, 2)
        countLo = Mid(countStr, 3, 2)
        xferAddr = 0
        addrStr = bytePerline.ToString("X8")
        addrByte1 = ""
        addrByte2 = ""
        addrByte3 = ""
        addrByte4 = ""
        retConverted(0) = &H81
        numLines = retLen \ bytePerline
        remBytes = retLen Mod bytePerline
        j = 1

        For i = 0 To numLines - 1
            checkSum = 0
            ' Record i starts at 1 + i * (9 + bytePerline). For example, i = 2 with 4096 bytes per
            ' record gives offset 8211.
            j = 1 + i * 9
            retConverted(j + i * bytePerline) = &H82
            checkSum = checkSum + &H82
            byteVal = Convert.ToInt32(countHi, 16)
            retConverted(j + 1 + i * bytePerline) = byteVal
            checkSum = checkSum + byteVal
            byteVal = Convert.ToInt32(countLo, 16)
            retConverted(j + 2 + i * bytePerline) = byteVal
            checkSum = checkSum + byteVal

            xferAddr = (0 + i) * bytePerline
            ' The 32-bit address is split into four bytes, high byte first.
            addrStr = xferAddr.ToString("X4").PadLeft(8, "0")
            addrByte1 = Mid(addrStr, 1, 2)
            addrByte2 = Mid(addrStr, 3, 2)
            addrByte3 = Mid(addrStr, 5, 2)
            addrByte4 = Mid(addrStr, 7, 2)
            byteVal = Convert.ToInt32(addrByte1, 16)
            retConverted(j + 3 + i * bytePerline) = byteVal
            checkSum = checkSum + byteVal
            byteVal = Convert.ToInt32(addrByte2, 16)
            retConverted(j + 4 + i * bytePerline) = byteVal
            checkSum = checkSum + byteVal
            byteVal = Convert.ToInt32(addrByte3, 16)
            retConverted(j + 5 + i * bytePerline) = byteVal
            checkSum = checkSum + byteVal
            byteVal = Convert.ToInt32(addrByte4, 16)
            retConverted(j + 6 + i * bytePerline) = byteVal
            checkSum = checkSum + byteVal

            For k = 0 To bytePerline - 1
                byteVal = returnValue(k + i * bytePerline)
                retConverted(j + 7 + k + i * bytePerline) = byteVal
                checkSum = checkSum + byteVal
            Next k
            ' The For loop leaves k at bytePerline, so after this step j + 8 + k is the first byte
            ' after the data.
            k = k - 1

            '###############################################
            'Checksum Section
            '###############################################
            checkSum = (checkSum Xor &HFFFF) + 1
            checkStr = checkSum.ToString("X4")
            byteVal = Convert.ToInt32(Mid(checkStr, Len(checkStr) - 3, 2), 16)
            retConverted(j + 8 + k + i * bytePerline) = byteVal
            byteVal = Convert.ToInt32(Mid(checkStr, Len(checkStr) - 1, 2), 16)
            retConverted(j + 9 + k + i * bytePerline) = byteVal
        Next i

        ' This is the offset just past the last full record.
        endPos = 1 + numLines * 9 + numLines * bytePerline
        If remBytes <> 0 Then
            startAddr = bytePerline * numLines
            addrStr = startAddr.ToString("X8")
            addrByte1 = Mid(addrStr, 1, 2)
            addrByte2 = Mid(addrStr, 3, 2)
            addrByte3 = Mid(addrStr, 5, 2)
            addrByte4 = Mid(addrStr, 7, 2)
            countStr = remBytes.ToString("X4")
            countHi = Mid(countStr, 1, 2)
            countLo = Mid(countStr, 3, 2)
            checkSum = 0
            j = 1 + i * 9
            retConverted(endPos) = &H82
            checkSum = checkSum + &H82
            byteVal = Convert.ToInt32(countHi, 16)
            retConverted(endPos + 1) = byteVal
            checkSum = checkSum + byteVal
            byteVal = Convert.ToInt32(countLo, 16)
            retConverted(endPos + 2) = byteVal
            checkSum = checkSum + byteVal
            byteVal = Convert.ToInt32(addrByte1, 16)
            retConverted(endPos + 3) = byteVal
            checkSum = checkSum + byteVal
            byteVal = Convert.ToInt32(addrByte2, 16)
            retConverted(endPos + 4) = byteVal
            checkSum = checkSum + byteVal
            byteVal = Convert.ToInt32(addrByte3, 16)
            retConverted(endPos + 5) = byteVal
            checkSum = checkSum + byteVal
            byteVal = Convert.ToInt32(addrByte4, 16)
            retConverted(endPos + 6) = byteVal
            checkSum = checkSum + byteVal

            For k = 0 To remBytes - 1
                ' After the record loop, i equals numLines, so the remainder starts at input
                ' offset numLines * bytePerline.
                byteVal = returnValue(k + i * bytePerline)
                retConverted(endPos + 7 + k) = byteVal
                checkSum = checkSum + byteVal
            Next k
            k = k - 1

            checkSum = (checkSum Xor &HFFFF) + 1
            checkStr = checkSum.ToString("X4")
            byteVal = Convert.ToInt32(Mid(checkStr, Len(checkStr) - 3, 2), 16)
            retConverted(endPos + 8 + k) = byteVal
            byteVal = Convert.ToInt32(Mid(checkStr, Len(checkStr) - 1, 2), 16)
            retConverted(endPos + 9 + k) = byteVal
            ' k is remBytes - 1 here, so endPos moves to the byte just past the partial record's
            ' checksum.
            endPos = endPos + 10 + k
        End If

        '############# End of File data #############
        retConverted(endPos) = Convert.ToInt32("8F", 16)
        retConverted(endPos + 1) = Convert.ToInt32("90", 16)
        retConverted(endPos + 2) = Convert.ToInt32("00", 16)
        retConverted(endPos + 3) = Convert.ToInt32("02", 16)
        retConverted(endPos + 4) = Convert.ToInt32("00", 16)
        retConverted(endPos + 5) = Convert.ToInt32("00", 16)
        retConverted(endPos + 6) = Convert.ToInt32("FF", 16)
        retConverted(endPos + 7) = Convert.ToInt32("FE", 16)
        retConverted(endPos + 8) = Convert.ToInt32("00", 16)
        ' This trims the buffer to end exactly at the last byte of the end record.
        ReDim Preserve retConverted(endPos + 8)
        Return retConverted
    End Function
End Module
