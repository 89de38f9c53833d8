' Converts a byte array into hex-record text returned as ASCII bytes, in three layouts: a "/"
' record format with digit-sum checksums, and two Intel HEX variants. Each function reads the
' record length from frmIOFormat.mtxtRecLength (default &H80) and the start address from
' frmXlateFormat.txtStartAddr as hexadecimal, so both form fields must hold usable values before a
' call. Each splits the input into full records of that length plus one shorter remainder record,
' writes every record into an output array and finishes with a fixed end record. Convert16_TO_83
' also cuts records at 64 KB address boundaries and inserts segment address records, while the
' other two keep only the low 16 bits of each address.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

Partial Module ModConvFmts

    ' バイナリデータを "/" 形式のHEXレコードに変換する
    ' レコード : "/" + アドレス(4桁) + 長さ(2桁) + ヘッダチェックサム(2桁) + データ + データチェックサム(2桁) + CRLF
    Public Function Convert16_TO_86(ByVal returnValue() As Byte) As Byte()
        ' The output array is sized in advance and every record is written at a computed offset.
        ' The size arithmetic, the per-record offsets and the field widths must therefore stay in
        ' step, and changing one field width means changing all three.
        Dim tempResultCount As Integer
        Dim newReturnValue() As Byte
        Dim endRecValue() As Byte
        Dim rowcount As Integer
        Dim counter As Integer
        Dim tempChar() As Char
        Dim HexStr As String
        Dim BSegmentLengthhex As String
        Dim byteSize As Integer
        Dim WKBytes As Integer

        ' WORKAREA
        Dim mSSegLength As Integer
        Dim mSRecLength As Integer
        Dim mSchkSum As Integer
        Dim mSAschexstartAddr As Integer
        Dim mSBchkSum As String
        ' MAX VALUES ARY
        Dim mSDefRecLength As Integer
        mSDefRecLength = &H80
        Dim CharHyphen As String
        Dim Jyoho As Integer
        Dim Runby As Integer
        Dim i As Integer

        If frmIOFormat.mtxtRecLength.Text <> "" Then

            ' CByte limits the typed length to 0 to 255 and raises an OverflowException above
            ' that. Val reads only the leading numeric part of the text.
            mSDefRecLength = CByte(Val(frmIOFormat.mtxtRecLength.Text))

        End If

        tempResultCount = returnValue.Length
        byteSize = 4
        CharHyphen = "/"

        ' 1レコード分のサイズ
        Dim ByteSRecSize As Integer
        ' A record is 13 fixed characters plus two per data byte; with the default 128 that is 1 +
        ' 4 + 2 + 2 + 256 + 2 + 2 = 269 bytes.
        ByteSRecSize = 1 + byteSize + 2 + 2 + 2 * mSDefRecLength + 2 + 2

        mSSegLength = 0 '作成するレコード数
        ' Jyoho counts full records and Runby the leftover bytes. For 300 input bytes at length
        ' 128, Jyoho = 2, Runby = 44 and three records are written. Shorter input leaves Jyoho at
        ' 0 and writes only the remainder record, and empty input writes only the end record.
        If (tempResultCount / mSDefRecLength) >= 1.0# Then
            Jyoho = Int(tempResultCount / mSDefRecLength)
            Runby = tempResultCount - (Jyoho * mSDefRecLength)
            mSSegLength = Jyoho
        Else
            Runby = tempResultCount
        End If
        If Runby > 0 Then mSSegLength = mSSegLength + 1

        ' 終了レコード
        Dim str As String = "/00000000" & Chr(&HD) & Chr(&HA)

        tempChar = str.ToCharArray
        ReDim endRecValue(VB.Len(str) - 1)
        For rowcount = 0 To VB.Len(str) - 1
            endRecValue(rowcount) = Convert.ToByte(tempChar(rowcount))
        Next

        ' 出力サイズを算出
        WKBytes = WKBytes + (ByteSRecSize * Jyoho)
        If Runby > 0 Then ' 端数レコードの長さを追加
            WKBytes = WKBytes + 1 + byteSize + 2 + 2 + 2 * Runby + 2 + 2
        End If
        WKBytes = WKBytes + VB.Len(str)
        ReDim newReturnValue(WKBytes - 1)

        counter = 0
        Try
            For rowcount = 0 To mSSegLength - 1
                If rowcount <= Jyoho - 1 Then
                    ' NORMAL SEGMENT
                    mSRecLength = mSDefRecLength
                    HexStr = Hex(mSRecLength).PadLeft(2, "0"c)
                    ' Full records sit at fixed multiples of the record size, for example 0 and
                    ' 269.
                    counter = rowcount * ByteSRecSize
                Else
                    ' END SEGMENT
                    counter = counter + mSRecLength
                    mSRecLength = Runby
                    HexStr = Hex(mSRecLength).PadLeft(2, "0"c)
                    ByteSRecSize = 1 + byteSize + 2 + 2 + 2 * Runby + 2 + 2
                End If

                newReturnValue(counter) = &H2F

                ' ------------------------------
                ' START ADDRESS
                mSAschexstartAddr = rowcount * mSDefRecLength + Convert.ToInt32(frmXlateFormat.txtStartAddr.Text, 16)
                BSegmentLengthhex = Hex(mSAschexstartAddr And &HFFFF)
                BSegmentLengthhex = BSegmentLengthhex.PadLeft(4, "0"c)
                newReturnValue(counter + 1) = Asc(Mid(BSegmentLengthhex, 1, 1))
                newReturnValue(counter + 2) = Asc(Mid(BSegmentLengthhex, 2, 1))
                newReturnValue(counter + 3) = Asc(Mid(BSegmentLengthhex, 3, 1))
                newReturnValue(counter + 4) = Asc(Mid(BSegmentLengthhex, 4, 1))
                ' ------------------------------
                ' レコード長
                newReturnValue(counter + 5) = Asc(Mid(HexStr, 1, 1))
                newReturnValue(counter + 6) = Asc(Mid(HexStr, 2, 1))
                ' ---------------------------------------------------------------
                ' ヘッダチェックサム(アドレスと長さの各桁の和)
                mSchkSum = 0
                For i = 1 To 6
                    mSchkSum = mSchkSum + Convert.ToInt32(Chr(newReturnValue(counter + i)), 16)
                Next i
                mSBchkSum = Hex(mSchkSum).PadLeft(2, "0"c)
                newReturnValue(counter + 7) = Asc(Left(mSBchkSum, 1))
                newReturnValue(counter + 8) = Asc(Right(mSBchkSum, 1))
                '---------------------------------------------------------------
                ' DATA
                mSchkSum = 0
                For i = 0 To mSRecLength - 1
                    ' The source position is the record index times the configured length plus the
                    ' offset inside the record. This holds for the remainder record too.
                    mSBchkSum = Hex(returnValue(i + rowcount * mSDefRecLength)).PadLeft(2, "0"c)
                    newReturnValue(counter + 9 + (i * 2)) = Asc(Left(mSBchkSum, 1))
                    mSchkSum = mSchkSum + Convert.ToInt32(Left(mSBchkSum, 1), 16)
                    newReturnValue(counter + 10 + (i * 2)) = Asc(Right(mSBchkSum, 1))
                    mSchkSum = mSchkSum + Convert.ToInt32(Right(mSBchkSum, 1), 16)
                Next i
                ' On exit the For loop leaves i equal to mSRecLength. Stepping back to the last
                ' data index makes counter + 11 + 2i equal counter + 9 + 2 × mSRecLength, the
                ' first byte after the data.
                i = i - 1
                mSBchkSum = Right(Hex(mSchkSum).PadLeft(2, "0"c), 2)
                newReturnValue(counter + 11 + (i * 2)) = Asc(Left(mSBchkSum, 1))
                newReturnValue(counter + 12 + (i * 2)) = Asc(Right(mSBchkSum, 1))
                ' ---------------------------------------------------------------
                newReturnValue(counter + 13 + (i * 2)) = &HD
                newReturnValue(counter + 14 + (i * 2)) = &HA
                ' ---------------------------------------------------------------
                counter = counter + mSRecLength + 13
            Next rowcount
        Catch ex As Exception
            Throw
        End Try
        ' ---------------------------------------------------------------
        ' 終了レコードを追加
        counter = counter + mSRecLength
        For rowcount = 0 To VB.Len(str) - 1
            newReturnValue(counter + rowcount) = endRecValue(rowcount)
        Next rowcount

        ' Reassigning the ByVal parameter leaves the caller's variable untouched, so the converted
        ' data reaches the caller only through the return value.
        returnValue = newReturnValue
        Return returnValue
    End Function

    ' バイナリデータをIntel-HEX形式に変換する
    Public Function Convert16_TO_83c(ByVal returnValue() As Byte) As Byte()
        ' Writes Intel HEX data records with 16-bit addresses and no segment records. Records sit
        ' at fixed offsets of 13 + 2 × length bytes, computed the same way as in Convert16_TO_86.
        Dim tempResultCount As Integer
        Dim newReturnValue() As Byte
        Dim endRecValue() As Byte
        Dim rowcount As Integer
        Dim mSReturnValue() As Byte
        Dim counter As Integer
        Dim tempChar() As Char
        Dim hexChar() As Char
        Dim HexStr As String
        Dim BSegmentLengthhex As String
        Dim byteSize As Integer

        ' WORKAREA
        Dim mSSegLength As Integer
        Dim mSRecLength As Integer
        Dim mSchk As Integer
        Dim mSAschexstartAddr As Integer
        Dim mSBchkSum As String

        ' MAX VALUES ARY
        Dim mSDefRecLength As Integer = &H80
        Dim CharHyphen As String
        Dim Jyoho As Integer
        Dim Runby As Integer
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim WKByte As Integer
        Dim ByteSRecSize As Integer

        If frmIOFormat.mtxtRecLength.Text <> "" Then
            mSDefRecLength = Val(frmIOFormat.mtxtRecLength.Text)
        End If

        tempResultCount = returnValue.Length
        byteSize = 4

        CharHyphen = ":"

        ' 1レコード分のサイズ
        ByteSRecSize = (3 + byteSize + 2 + 2 * mSDefRecLength + 2 + 2)

        mSSegLength = 0

        ' Records are split the same way as in Convert16_TO_86. Each record takes 3 for ":" and
        ' the length, plus 4 + 2 + 2 × length + 2 + 2, which is 269 bytes at the default length.
        If (tempResultCount / mSDefRecLength) >= 1.0# Then
            Jyoho = Int(tempResultCount / mSDefRecLength)
            Runby = tempResultCount - (Jyoho * mSDefRecLength)
            mSSegLength = Jyoho
        Else
            Runby = tempResultCount
        End If
        If Runby > 0 Then mSSegLength = mSSegLength + 1

        ' 終了レコード
        Dim str As String = ":00000001FF" & Chr(&HD) & Chr(&HA)
        ' ":00000001FF" is the Intel HEX end-of-file record, type 01 with checksum FF. It is 13
        ' bytes with the CRLF.
        tempChar = str.ToCharArray
        ReDim endRecValue(VB.Len(str) - 1)
        For rowcount = 0 To VB.Len(str) - 1
            endRecValue(rowcount) = Convert.ToByte(tempChar(rowcount))
        Next
        ' レコード先頭(":" + 長さ)
        ReDim mSReturnValue(3)
        ' mSReturnValue holds ":" plus the two-digit length. Every full record reuses it as its
        ' prefix, and only the remainder record rebuilds it with its own length.
        HexStr = CharHyphen & Hex(mSDefRecLength).PadLeft(2, "0"c)
        hexChar = HexStr.ToCharArray
        For rowcount = 0 To VB.Len(HexStr) - 1
            mSReturnValue(rowcount) = Convert.ToByte(hexChar(rowcount))
        Next

        ' ---------------------------------------------------------------
        WKByte = WKByte + (ByteSRecSize * Jyoho)

        ' The remainder record needs 13 + 2 × Runby bytes.
        If Runby > 0 Then
            WKByte = WKByte + 1 + 2 + byteSize + 2 + 2 * Runby + 2 + 2
        End If
        WKByte = WKByte + VB.Len(str)

        ReDim newReturnValue(WKByte - 1)
        counter = 0

        For rowcount = 0 To mSSegLength - 1

            If rowcount <= Jyoho - 1 Then
                ' NORMAL SEGMENT
                mSRecLength = mSDefRecLength
                counter = rowcount * ByteSRecSize
            Else
                ' END SEGMENT
                mSRecLength = Runby
                ' The remainder record always follows the Jyoho full records, so its offset is
                ' computed directly and does not depend on the previous pass.
                counter = Jyoho * ByteSRecSize
                HexStr = Hex(mSRecLength).PadLeft(2, "0"c)
                HexStr = CharHyphen & HexStr
                hexChar = HexStr.ToCharArray
                For j = 0 To VB.Len(HexStr) - 1
                    mSReturnValue(j) = Convert.ToByte(hexChar(j))
                Next
            End If
            ' The three prefix bytes shift every later field, which is why each index below adds
            ' VB.Len(HexStr).
            For i = 0 To VB.Len(HexStr) - 1
                newReturnValue(counter + i) = mSReturnValue(i)
            Next

            ' START ADDRESS
            mSAschexstartAddr = rowcount * mSDefRecLength + Convert.ToInt32(frmXlateFormat.txtStartAddr.Text, 16)
            BSegmentLengthhex = Hex(mSAschexstartAddr And &HFFFF)
            BSegmentLengthhex = BSegmentLengthhex.PadLeft(4, "0"c)
            newReturnValue(counter + 0 + VB.Len(HexStr)) = Asc(Mid(BSegmentLengthhex, 1, 1))
            newReturnValue(counter + 1 + VB.Len(HexStr)) = Asc(Mid(BSegmentLengthhex, 2, 1))
            newReturnValue(counter + 2 + VB.Len(HexStr)) = Asc(Mid(BSegmentLengthhex, 3, 1))
            newReturnValue(counter + 3 + VB.Len(HexStr)) = Asc(Mid(BSegmentLengthhex, 4, 1))

            ' レコードタイプ 00
            newReturnValue(counter + 4 + VB.Len(HexStr)) = &H30
            newReturnValue(counter + 5 + VB.Len(HexStr)) = &H30

            ' DATA
            For i = 0 To mSRecLength - 1
                ' Data digits start at counter + 9, after the ":", the length, the address and the
                ' type.
                mSBchkSum = Hex(returnValue(i + rowcount * mSDefRecLength)).PadLeft(2, "0"c)
                newReturnValue(counter + 6 + VB.Len(HexStr) + i * 2) = Asc(Left(mSBchkSum, 1))
                newReturnValue(counter + 6 + VB.Len(HexStr) + i * 2 + 1) = Asc(Right(mSBchkSum, 1))
            Next i

            ' CHECK SUM
            mSchk = 0
            ' Reads the record back in two-character pairs starting just after ":". Pair 0 is the
            ' length, pairs 1 and 2 the address, pair 3 the type and the rest the data, len + 4
            ' pairs in all. This depends on the prefix being exactly ":" plus two digits.
            For k = 0 To mSRecLength + 5 - 2
                mSBchkSum = Chr(newReturnValue(counter + 1 + (2 * k))) & Chr(newReturnValue(counter + 1 + (2 * k) + 1))
                mSchk = mSchk + (Convert.ToInt32(mSBchkSum, 16))
            Next k
            ' Not (sum - 1) equals -sum in two's complement. Hex of that negative Integer gives
            ' eight digits, and the last two are the Intel HEX checksum. For example, length 03,
            ' address 0030, type 00 and data 02 33 7A sum to E2, so the checksum is 1E.
            mSchk = ((Not (mSchk - 1)))
            mSBchkSum = Right(Hex(mSchk), 2)

            ' After the data loop i equals mSRecLength, so the checksum lands directly after the
            ' last data digit.
            newReturnValue(counter + 6 + VB.Len(HexStr) + i * 2) = Asc(Left(mSBchkSum, 1))
            newReturnValue(counter + 7 + VB.Len(HexStr) + i * 2) = Asc(Right(mSBchkSum, 1))

            newReturnValue(counter + 8 + VB.Len(HexStr) + i * 2) = &HD
            newReturnValue(counter + 9 + VB.Len(HexStr) + i * 2) = &HA
            ' ---------------------------------------------------------------
        Next rowcount
        ' ---------------------------------------------------------------
        ' 終了レコードを追加
        counter = counter + 9 + VB.Len(HexStr) + i * 2 + 1

        ' For non-empty input, counter now points just past the last record's CRLF (its start + 13
        ' + 2 × length), which is where the end record goes.
        For rowcount = 0 To VB.Len(str) - 1
            newReturnValue(counter + rowcount) = endRecValue(rowcount)
        Next rowcount

        ' The result array has exactly WKByte elements, the precomputed total.
        ReDim returnValue(WKByte - 1)
        For rowcount = 0 To WKByte - 1
            returnValue(rowcount) = newReturnValue(rowcount)
        Next rowcount
        Return returnValue

    End Function

    ' バイナリデータをIntel-HEX形式に変換する
    ' 64Kバイト境界ごとにセグメントアドレスレコード(タイプ02)を挿入する
    Public Function Convert16_TO_83(ByVal returnValue() As Byte) As Byte()  'INTEL-HEX 16+ TO 8+
        ' Here records are written one after another, and counter always marks the next free byte.
        ' This is needed because boundary splits and segment records make record positions
        ' impossible to precompute.
        Dim tempStartAddr As Integer
        Dim newReturnValue() As Byte
        Dim endRecValue() As Byte
        Dim tempResultCount As Integer
        Dim rowcount As Integer
        Dim mSReturnValue() As Byte
        Dim counter As Integer
        Dim tempChar() As Char
        Dim hexChar() As Char
        Dim HexStr As String
        Dim BSegmentLengthhex As String
        Dim byteSize As Integer
        ' WORKAREA
        Dim mSSegLength As Integer
        Dim mSRecLength As Integer
        Dim mSchk As Integer
        Dim mSStartAddr As Integer
        Dim mSBchkSum As String

        ' MAX VALUES ARY
        Dim mSDefRecLength As Integer = &H80
        Dim CharHyphen As String
        Dim Jyoho As Integer
        Dim Runby As Integer
        Dim i As Integer
        Dim countsector As Integer
        Dim ByteSRecSize As Integer

        Dim j As Integer
        Dim k As Integer
        Dim srcPos As Integer

        If frmIOFormat.mtxtRecLength.Text <> "" Then
            mSDefRecLength = Val(frmIOFormat.mtxtRecLength.Text)
        End If

        tempResultCount = returnValue.Length
        byteSize = 4

        CharHyphen = ":"

        ' Numbers the segment address records, so the first one carries segment 1000, the next
        ' 2000, and so on.
        countsector = 1
        ' Allows 2 characters per data byte and 30 per record and per 64 KB boundary. The array is
        ' trimmed to the written length before returning.
        ReDim newReturnValue(2 * tempResultCount + 30 * (tempResultCount \ mSDefRecLength + tempResultCount \ 65536 + 2))

        ' 1レコード分のサイズ
        ByteSRecSize = (3 + byteSize + 2 + 2 * mSDefRecLength + 2 + 2)

        mSSegLength = 0

        If (tempResultCount / mSDefRecLength) >= 1.0# Then
            Jyoho = Int(tempResultCount / mSDefRecLength)
            Runby = tempResultCount - (Jyoho * mSDefRecLength)
            mSSegLength = Jyoho
        Else
            Runby = tempResultCount
        End If
        If Runby > 0 Then mSSegLength = mSSegLength + 1

        ' 終了レコード
        Dim str As String = ":00000001FF" & Chr(&HD) & Chr(&HA)
        tempChar = str.ToCharArray
        ReDim endRecValue(VB.Len(str) - 1)
        For rowcount = 0 To VB.Len(str) - 1
            endRecValue(rowcount) = Convert.ToByte(tempChar(rowcount))
        Next

        ' レコード先頭(":" + 長さ)
        ReDim mSReturnValue(3)
        ' This prefix is shared by the full records; only its two length digits are replaced
        ' below.
        HexStr = CharHyphen & Hex(mSDefRecLength).PadLeft(2, "0"c)
        hexChar = HexStr.ToCharArray
        For rowcount = 0 To VB.Len(HexStr) - 1
            mSReturnValue(rowcount) = Convert.ToByte(hexChar(rowcount))
        Next

        counter = 0
        ' mSStartAddr is the address within the current 64 KB segment and returns to 0 after each
        ' boundary.
        tempStartAddr = Convert.ToInt32(frmXlateFormat.txtStartAddr.Text, 16)
        mSStartAddr = 0 + tempStartAddr

        Try
            ' srcPos is the next unread input byte. For example, 300 bytes from FFC0 at length 128
            ' give a 64-byte record at FFC0, a segment record, 128 bytes at 0000 and 108 bytes at
            ' 0080.
            Do While srcPos < tempResultCount
                If tempResultCount - srcPos >= mSDefRecLength Then
                    ' NORMAL SEGMENT
                    mSRecLength = mSDefRecLength
                    ' A record that would pass 65536 is shortened to end exactly there. From FFC0,
                    ' FFC0 + 80 is beyond 10000, so the record holds 10000 - FFC0 = 40 hex (64)
                    ' bytes.
                    If (mSStartAddr + mSRecLength) > 65536 Then
                        ' 64K境界で切る
                        mSRecLength = 65536 - mSStartAddr
                        HexStr = CharHyphen & Hex(mSRecLength).PadLeft(2, "0"c)
                        hexChar = HexStr.ToCharArray
                        ' Only the two length digits change, and mSReturnValue(0) keeps the ":"
                        ' set up earlier.
                        mSReturnValue(1) = Convert.ToByte(hexChar(1))
                        mSReturnValue(2) = Convert.ToByte(hexChar(2))
                    Else
                        mSRecLength = mSDefRecLength
                        HexStr = CharHyphen & Hex(mSRecLength).PadLeft(2, "0"c)
                        hexChar = HexStr.ToCharArray
                        mSReturnValue(1) = Convert.ToByte(hexChar(1))
                        mSReturnValue(2) = Convert.ToByte(hexChar(2))
                    End If
                Else
                    ' END SEGMENT
                    mSRecLength = tempResultCount - srcPos
                    HexStr = Hex(mSRecLength).PadLeft(2, "0"c)
                    HexStr = CharHyphen & HexStr
                    hexChar = HexStr.ToCharArray
                    For j = 0 To VB.Len(HexStr) - 1
                        mSReturnValue(j) = Convert.ToByte(hexChar(j))
                    Next
                End If
                For i = 0 To VB.Len(HexStr) - 1
                    newReturnValue(counter + i) = mSReturnValue(i)
                Next
                ' START ADDRESS
                BSegmentLengthhex = Hex(mSStartAddr)
                BSegmentLengthhex = BSegmentLengthhex.PadLeft(4, "0"c)
                newReturnValue(counter + 0 + VB.Len(HexStr)) = Asc(Mid(BSegmentLengthhex, 1, 1))
                newReturnValue(counter + 1 + VB.Len(HexStr)) = Asc(Mid(BSegmentLengthhex, 2, 1))
                newReturnValue(counter + 2 + VB.Len(HexStr)) = Asc(Mid(BSegmentLengthhex, 3, 1))
                newReturnValue(counter + 3 + VB.Len(HexStr)) = Asc(Mid(BSegmentLengthhex, 4, 1))
                ' ---------------------------------------------------------------
                ' レコードタイプ 00
                newReturnValue(counter + 4 + VB.Len(HexStr)) = &H30
                newReturnValue(counter + 5 + VB.Len(HexStr)) = &H30
                ' ---------------------------------------------------------------
                ' DATA
                For i = 0 To mSRecLength - 1
                    mSBchkSum = Hex(returnValue(i + srcPos)).PadLeft(2, "0"c)
                    newReturnValue(counter + 6 + VB.Len(HexStr) + i * 2) = Asc(Left(mSBchkSum, 1))
                    newReturnValue(counter + 6 + VB.Len(HexStr) + i * 2 + 1) = Asc(Right(mSBchkSum, 1))
                Next i
                srcPos += mSRecLength
                ' CHECK SUM
                mSchk = 0

                ' Uses the same pair-sum and two's-complement checksum as Convert16_TO_83c.
                For k = 0 To mSRecLength + 5 - 2
                    mSBchkSum = Chr(newReturnValue(counter + 1 + (2 * k))) & Chr(newReturnValue(counter + 1 + (2 * k) + 1))
                    mSchk = mSchk + (Convert.ToInt32(mSBchkSum, 16))
                Next k
                mSchk = ((Not (mSchk - 1)))
                mSBchkSum = Right(Hex(mSchk), 2)

                newReturnValue(counter + 6 + VB.Len(HexStr) + i * 2) = Asc(Left(mSBchkSum, 1))
                newReturnValue(counter + 7 + VB.Len(HexStr) + i * 2) = Asc(Right(mSBchkSum, 1))

                newReturnValue(counter + 8 + VB.Len(HexStr) + i * 2) = &HD
                newReturnValue(counter + 9 + VB.Len(HexStr) + i * 2) = &HA
                ' This skips past the CRLF, 13 + 2 × length bytes after the record start.
                counter = counter + 9 + VB.Len(HexStr) + i * 2 + 1
                ' A segment record follows only a record that ends exactly at 65536. For
                ' full-length records the split above guarantees this.
                If (mSStartAddr + mSRecLength) = 65536 Then
                    ' セグメントアドレスレコード ":02000002X000cc"
                    mSStartAddr = 0
                    ' Writes ":02000002", then countsector as one digit followed by "000", then
                    ' the checksum. The fields are byte count 02, address 0000, type 02 (extended
                    ' segment address) and the segment value. That value is multiplied by 16, so
                    ' segment 1000 addresses from 10000.
                    newReturnValue(counter + 0) = &H3A
                    newReturnValue(counter + 1) = &H30
                    newReturnValue(counter + 2) = &H32

                    newReturnValue(counter + 3) = &H30
                    newReturnValue(counter + 4) = &H30
                    newReturnValue(counter + 5) = &H30
                    newReturnValue(counter + 6) = &H30
                    newReturnValue(counter + 7) = &H30

                    newReturnValue(counter + 8) = &H32
                    ' One hex digit holds countsector values 1 through F.
                    newReturnValue(counter + 9) = Asc(Hex(countsector))

                    newReturnValue(counter + 10) = &H30
                    newReturnValue(counter + 11) = &H30
                    newReturnValue(counter + 12) = &H30
                    ' The record's bytes 02, 00, 00, 02, X0 and 00 sum to 4 + 16 × countsector.
                    ' For countsector 1 that is 14 with checksum EC, giving ":020000021000EC".
                    mSchk = (4 + (countsector * 16) + 0)
                    mSchk = ((Not (mSchk - 1)))

                    mSBchkSum = Right(Hex(mSchk), 2)
                    Debug.Print(mSBchkSum)
                    newReturnValue(counter + 13) = Asc(Left(mSBchkSum, 1))
                    newReturnValue(counter + 14) = Asc(Right(mSBchkSum, 1))
                    newReturnValue(counter + 15) = &HD
                    newReturnValue(counter + 16) = &HA
                    countsector = countsector + 1
                    ' The segment record is 17 bytes including the CRLF.
                    counter = counter + 16 + 1
                Else
                    ' Without a boundary, the next record's address directly follows this record's
                    ' data.
                    mSStartAddr = mSStartAddr + mSRecLength
                End If
            Loop
            ' ---------------------------------------------------------------
            ' 終了レコードを追加
            For rowcount = 0 To VB.Len(str) - 1
                newReturnValue(counter + rowcount) = endRecValue(rowcount)
            Next rowcount
            counter = counter + VB.Len(str)

            ' ReDim Preserve cuts the oversized buffer down. The copy then keeps exactly the
            ' counter bytes that were written.
            ReDim Preserve newReturnValue(counter)
            ReDim returnValue(counter - 1)
            For rowcount = 0 To counter - 1
                returnValue(rowcount) = newReturnValue(rowcount)
            Next rowcount
            Return returnValue
        Catch ex As Exception
            ' Any exception goes on to the caller, which reports the conversion as failed.
            Throw
        End Try

    End Function

End Module
