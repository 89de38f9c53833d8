Partial Module ModConvFmts
#Region "Import Formats"

    ''' <summary>
    ''' Builds ";"-led hex records from the image: ";" and two length digits, four address digits,
    ''' two digits per data byte, a four-digit checksum and CR LF, then a closing record. The input
    ''' array is only read, and a new array is returned.
    ''' </summary>
    Function Convert16_TO_81(ByVal returnValue() As Byte) As Byte()
        'New convert to format 81 routine
        'Works for any size (in bytes) and Record Length (in bytes)
        Dim fileLenBytes As Integer
        Dim totalLenBytes As Integer
        Dim recLenBytes As Integer
        Dim recLenChars As Integer
        Dim startAddress As Integer
        Dim address As String
        Dim numHexToCopy As Integer
        Dim returnBuf() As Byte
        Dim recordLen As Integer
        Dim numRecords As Integer
        Dim remainChars As Integer
        Dim hexValue As Integer
        Dim loop1 As Integer
        Dim loop2 As Integer
        Dim loop3 As Integer
        Dim remain As Integer
        Dim bytePos As Integer
        Dim textValue As String
        Dim tempStr As String
        Dim maxStartPtr As Integer
        Dim charString() As Char
        Dim recStrings(7) As String
        Dim sumHex As Integer
        Dim numRecs As Integer
        Dim lenRecLen As Integer
        Dim startCheckSum As Integer
        Dim lenStartAddr As Integer
        Dim DataValue As Integer
        Dim recLenString As String

        'Force Record length if Fmt 16 is indicated
        'Default Record length set here if Fmt Edit Box is blank
        Dim recLen As Integer = 128
        ' Val reads the field as decimal. The layout counts the length field as three characters,
        ' so the length must fit in two hex digits.
        If frmIOFormat.mtxtRecLength.Text <> "" Then recLen = Val(frmIOFormat.mtxtRecLength.Text)

        ' A full record has 3 characters for ";" and length, 4 for the address, 2 per data byte, 4
        ' for the checksum and 2 for CR LF. With 128 bytes that is 269.
        lenStartAddr = 4
        recLenString = ";"

        'Calculate total number of characters in a full record
        maxStartPtr = 3 + lenStartAddr + (2 * recLen) + 4 + 2
        'Calculate number of records
        numRecs = 0
        fileLenBytes = returnValue.Length
        ' For example, 300 bytes at 128 per record give two full records and a remainder of 44, so
        ' numRecs is 3. Only the final record may be shorter.
        If (fileLenBytes / recLen) >= 1 Then
            numRecords = Int(fileLenBytes / recLen)
            remainChars = fileLenBytes - (numRecords * recLen)
            'Save number of records
            numRecs = numRecords
        Else
            remainChars = fileLenBytes
        End If
        'Add a record for remainChars
        If remainChars > 0 Then numRecs = numRecs + 1

        ReDim returnBuf(3)
        'Get record length in Hex
        tempStr = recLenString + Hex(recLen).PadLeft(2, "0")
        charString = tempStr.ToCharArray
        For loop1 = 0 To Len(tempStr) - 1
            returnBuf(loop1) = Convert.ToByte(charString(loop1))
        Next
        'Calculate max size of returnValue in bytes
        totalLenBytes = totalLenBytes + (maxStartPtr * numRecords)
        If remainChars > 0 Then totalLenBytes = totalLenBytes + 1 + 2 + lenStartAddr + (2 * remainChars) + 4 + 2
        ' 13 is the closing record: ";", "00", four count digits, four checksum digits, CR LF.
        totalLenBytes = totalLenBytes + 13  'Last rec termination

        Dim modFileImage(totalLenBytes - 1) As Byte  'dim dimension is zero relative

        'Combine records into modFileImage
        bytePos = 0
        For loop1 = 0 To numRecs - 1
            If loop1 <= numRecords - 1 Then
                numHexToCopy = recLen
                ' Full records sit at fixed multiples of maxStartPtr. The short record starts
                ' right after the last full one.
                bytePos = loop1 * maxStartPtr
            Else
                'Change the record length
                numHexToCopy = remainChars
                bytePos = numRecords * maxStartPtr
                'Get the record length in Hex
                tempStr = Hex(numHexToCopy).PadLeft(2, "0")
                tempStr = recLenString + tempStr
                charString = tempStr.ToCharArray
                For loop3 = 0 To Len(tempStr) - 1
                    returnBuf(loop3) = Convert.ToByte(charString(loop3))
                Next loop3
            End If
            'Move the record length first
            For loop3 = 0 To Len(tempStr) - 1
                modFileImage(bytePos + loop3) = returnBuf(loop3)
            Next loop3
            'Get the start address in hex
            startAddress = (loop1 * recLen) + Convert.ToInt32(frmXlateFormat.txtStartAddr.Text, 16)
            ' A record's address is the hex start address plus the offset of its first data byte.
            ' For example, start 1000 with record 2 at 128 bytes gives 1100.
            address = Hex(startAddress And &HFFFF)
            address = address.PadLeft(4, "0")
            modFileImage(bytePos + 0 + Len(tempStr)) = Asc(Mid(address, 1, 1))
            modFileImage(bytePos + 1 + Len(tempStr)) = Asc(Mid(address, 2, 1))
            modFileImage(bytePos + 2 + Len(tempStr)) = Asc(Mid(address, 3, 1))
            modFileImage(bytePos + 3 + Len(tempStr)) = Asc(Mid(address, 4, 1))
            'Convert data to HEX Values and write to buffer
            For loop2 = 0 To numHexToCopy - 1
                textValue = Hex(returnValue((loop2) + (loop1 * recLen))).PadLeft(2, "0")
                modFileImage(bytePos + 4 + Len(tempStr) + (loop2 * 2)) = Asc(Microsoft.VisualBasic.Left(textValue, 1))
                modFileImage(bytePos + 4 + Len(tempStr) + (loop2 * 2) + 1) = Asc(Microsoft.VisualBasic.Right(textValue, 1))
            Next
            'Calculate check Sum
            'Add the bytes from record length to the last Hex value
            sumHex = 0
            ' Sums numHexToCopy + 3 byte pairs from offset 1: the length byte, the two address
            ' bytes and every data byte. For example, length 02, address 0010 and data 01 02 give
            ' 02 + 00 + 10 + 01 + 02 = 15 hex. Only the low 16 bits are kept.
            For loop3 = 0 To numHexToCopy + 3 - 1
                textValue = Chr(modFileImage(bytePos + 1 + (2 * loop3))) + Chr(modFileImage(bytePos + 1 + (2 * loop3) + 1))
                sumHex = sumHex + Convert.ToInt32(textValue, 16)
            Next loop3
            'Get the checksum in ascii
            textValue = Microsoft.VisualBasic.Right(Hex(sumHex), 4).PadLeft(4, "0")
            'Write value to buffer
            modFileImage(bytePos + 4 + Len(tempStr) + (loop2 * 2)) = Asc(Microsoft.VisualBasic.Mid(textValue, 1, 1))
            ' These writes use loop2, which equals numHexToCopy after the data loop, so the
            ' checksum follows the last data digit.
            modFileImage(bytePos + 5 + Len(tempStr) + (loop2 * 2)) = Asc(Microsoft.VisualBasic.Mid(textValue, 2, 1))
            modFileImage(bytePos + 6 + Len(tempStr) + (loop2 * 2)) = Asc(Microsoft.VisualBasic.Mid(textValue, 3, 1))
            modFileImage(bytePos + 7 + Len(tempStr) + (loop2 * 2)) = Asc(Microsoft.VisualBasic.Mid(textValue, 4, 1))
            'Add record termination of C/R L/F
            modFileImage(bytePos + 8 + Len(tempStr) + (loop2 * 2)) = 13
            modFileImage(bytePos + 9 + Len(tempStr) + (loop2 * 2)) = 10
        Next loop1

        'Write end of file record-  No data bytes, Start Address = 0000, Check sum = Record Length + 0000 + 0000
        bytePos = bytePos + 9 + Len(tempStr) + (loop2 * 2) + 1
        ' The closing record has zero data length and carries numRecs as four hex digits in the
        ' address field. Its checksum is the sum of those two count bytes, so 3 records give
        ' ";000003" with checksum "0003".
        textValue = Hex(numRecs).PadLeft(4, "0")
        modFileImage(bytePos) = Asc(recLenString)
        modFileImage(bytePos + 1) = 48
        modFileImage(bytePos + 2) = 48
        modFileImage(bytePos + 3) = Asc(Mid(textValue, 1, 1))
        modFileImage(bytePos + 4) = Asc(Mid(textValue, 2, 1))
        modFileImage(bytePos + 5) = Asc(Mid(textValue, 3, 1))
        modFileImage(bytePos + 6) = Asc(Mid(textValue, 4, 1))
        sumHex = 0

        ' Steps over the character pairs at offsets 3-4 and 5-6, the high and low count bytes.
        For loop2 = 3 To 6 Step 2
            textValue = Chr(modFileImage(bytePos + loop2)) + Chr(modFileImage(bytePos + loop2 + 1))
            sumHex = sumHex + Convert.ToInt32(textValue, 16)
        Next loop2

        textValue = Microsoft.VisualBasic.Right(Hex(sumHex), 4).PadLeft(4, "0")
        modFileImage(bytePos + 7) = Asc(Microsoft.VisualBasic.Mid(textValue, 1, 1))
        modFileImage(bytePos + 8) = Asc(Microsoft.VisualBasic.Mid(textValue, 2, 1))
        modFileImage(bytePos + 9) = Asc(Microsoft.VisualBasic.Mid(textValue, 3, 1))
        modFileImage(bytePos + 10) = Asc(Microsoft.VisualBasic.Mid(textValue, 4, 1))
        modFileImage(bytePos + 11) = 13
        modFileImage(bytePos + 12) = 10

        ReDim returnValue(totalLenBytes - 1)

        'Restore image to end of record marker
        For loop1 = 0 To totalLenBytes - 1
            returnValue(loop1) = modFileImage(loop1)
        Next

        Return returnValue

    End Function

    ''' <summary>
    ''' Builds "%"-led records: "%", two length digits, "6", two checksum digits, one address-width
    ''' digit, the address, two digits per data byte, then CR LF. A fixed line is appended after the
    ''' last record.
    ''' </summary>
    Function Convert16_TO_94(ByVal returnValue() As Byte) As Byte()

        'General Notes Format 94
        'Calculate start address based on number of bytes not address range of file

        Dim fileSize As Integer
        Dim numBytes As Integer
        Dim numBytesLast As Integer
        Dim bytesInLastRec As Integer
        Dim startAddress As Integer
        Dim formattedAddress As String
        Dim startAddressHex As String
        Dim checkSum As Integer
        Dim totalRecLength As Integer
        Dim hexDataNumber As Integer
        Dim startAddressPtr As Integer
        Dim charString() As Char
        Dim tempLoc As Integer
        Dim sumBytes As Integer
        Dim numRecords As Integer
        Dim numRecs As Integer
        Dim hexValue As Integer
        Dim hexTotal As Integer
        Dim recLength As Integer
        Dim returnBuf() As Byte
        Dim FirstNotation() As Byte
        Dim RecLenHex As Integer
        Dim strValue As String
        Dim strValueFirst As String
        Dim RecByte As String
        Dim LastChecksum As Integer
        Dim ByteString As String
        Dim StartAddr As Integer
        Dim rl As Integer
        Dim origRecLen As Integer
        Dim DataStr(7) As String
        Dim RecLen = 128

        'Force Record length if Fmt 94 is indicated
        'Default Record length set here if Fmt Edit Box is blank
        If frmIOFormat.mtxtRecLength.Text <> "" Then
            RecLen = Val(frmIOFormat.mtxtRecLength.Text)
        End If
        ' RecLen is replaced by the short count for the last record, so origRecLen keeps the full
        ' value.
        origRecLen = RecLen

        'Calculate Maximum number of bytes in file
        fileSize = returnValue.Length

        'Calculate the Number of bytes for the start address counter
        rl = Len(Hex(fileSize - 1 + Convert.ToInt32(frmXlateFormat.txtStartAddr.Text, 16)))   'Zero relative: add 1 for relative to 1
        ' rl counts the hex digits of the highest address plus one for the width digit. For
        ' example, 4096 bytes from address 0 end at FFF, so rl is 4 and the width digit is 3.
        rl = rl + 1 'rl is the number of characters in the record length imbedded in the file
        'Hex value of the start address based on the number of bytes needed for the start address
        strValueFirst = Hex(rl - 1)

        'Calculate total number of characters in a full record
        RecByte = "%"
        ' A full record length equals RecLenHex below. For example, 16 data bytes with rl 4 give 6
        ' + 4 + 32 + 2 = 44 characters.
        recLength = 6 + rl + (2 * RecLen) + 2
        'charcters in start address + datalocations for each byte + checksum + end rec ( c/r  l/f )

        'Calculate number of records
        sumBytes = 0
        If (fileSize / RecLen) >= 1 Then       'Greater than 0
            numRecords = Int(fileSize / RecLen)
            numBytesLast = fileSize - (numRecords * RecLen)
            sumBytes = numRecords
        Else
            numBytesLast = fileSize
        End If
        'Is there remaining data? Add another record
        If numBytesLast > 0 Then sumBytes = sumBytes + 1   '# of records


        'Calculate max total chars in all records + 8 characters
        'starting checksum + end rec = 8 characters
        ReDim FirstNotation(0 To Len("%0E81E800000000" & Chr(13) & Chr(10)) - 1)
        charString = ("%0E81E800000000" & Chr(13) & Chr(10)).ToCharArray

        'Initial conversion of characters to bytes
        For numBytes = 0 To Len("%0E81E800000000" & Chr(13) & Chr(10)) - 1
            FirstNotation(numBytes) = Convert.ToByte(charString(numBytes))
        Next numBytes

        'Calculate max size of returnValue in bytes
        totalRecLength = totalRecLength + (recLength * numRecords)

        If numBytesLast > 0 Then totalRecLength = totalRecLength + 1 + 2 + 1 + 2 + rl + (2 * numBytesLast) + 2
        ' The fixed line is 17 characters: 15 plus CR LF.
        totalRecLength = totalRecLength + Len("%0E81E800000000" & Chr(13) & Chr(10))

        Dim formatByteData(totalRecLength - 1) As Byte  'zero relative dimension

        startAddressPtr = 0
        'Check if the record length will be greater than 255
        RecLenHex = 6 + 2 + rl + (2 * RecLen)
        ' The length field is two hex digits, so a record over 255 characters is refused. With rl
        ' 4 the largest allowed RecLen is (255 - 12) \ 2 = 121. In that case the input array is
        ' returned unchanged and strCmdStatus is set to "Fail".
        If (RecLenHex) > (255) Then
            tempLoc = (255 - (6 + 2 + rl)) \ 2
            MsgBox("Number of bytes/record > 255. Reduce record length to " & tempLoc)
            strCmdStatus = "Fail"
            Return returnValue
        End If

        'Combine all records into format byte array formatByteData
        ByteString = Hex(RecLenHex).PadLeft(2, "0")    'Convert to hex value

        Try
            For numRecs = 0 To sumBytes - 1

                'Calculate the new start address
                If numRecs <= (numRecords - 1) Then
                    'Use RecLen
                    hexDataNumber = Convert.ToInt32(frmXlateFormat.txtStartAddr.Text, 16) + (numRecs * RecLen)

                Else
                    'Use numBytesLast
                    hexDataNumber = Convert.ToInt32(frmXlateFormat.txtStartAddr.Text, 16) + (numRecs * RecLen)
                    ' The address was taken before RecLen is replaced, so the short record's
                    ' address continues on from the last full one.
                    RecLenHex = 6 + 2 + rl + (2 * numBytesLast)
                    RecLen = numBytesLast
                    ByteString = Hex(RecLenHex).PadLeft(2, "0")
                    recLength = 6 + rl + (2 * numBytesLast) + 2
                End If

                'Convert the record length to ASCII
                formatByteData(startAddressPtr) = Asc("%")
                ' The length field holds RecLenHex - 3, the record's characters without "%" and CR
                ' LF. For example, 44 gives 41, written as 29.
                formatByteData(startAddressPtr + 1) = Asc(Mid(Hex(RecLenHex - 3).PadLeft(2, "0"c), 1, 1))  '2 ascii character field
                ' The checksum adds the value of each hex digit, not each byte: the length digits,
                ' the "6", the width digit, the address digits and the data digits. For example,
                ' data 3A adds 3 + 10. The "%" and the checksum field are left out.
                checkSum = Convert.ToInt32(Chr(formatByteData(startAddressPtr + 1)), 16)

                formatByteData(startAddressPtr + 2) = Asc(Mid(Hex(RecLenHex - 3).PadLeft(2, "0"c), 2, 1))
                checkSum = checkSum + Convert.ToInt32(Chr(formatByteData(startAddressPtr + 2)), 16)

                formatByteData(startAddressPtr + 3) = Asc("6")  'Data 6 for settings bytes when reading
                checkSum = checkSum + 6                         'add the Data bytes length to the checksum

                'Convert the start address into ASCII characters
                strValue = Hex(hexDataNumber)
                ' Padding to rl - 1 digits matches the loop below, which writes positions 7 to 5 +
                ' rl.
                strValue = strValue.PadLeft(rl - 1, "0")        'Address is size of character string-1
                formatByteData(startAddressPtr + 6) = Asc(strValueFirst)
                checkSum = checkSum + Convert.ToInt32(Chr(formatByteData(startAddressPtr + 6)), 16)

                For tempLoc = 7 To 6 + rl - 1
                    formatByteData(startAddressPtr + tempLoc) = Asc(Mid(strValue, tempLoc - 6, 1))
                    checkSum = checkSum + Convert.ToInt32(Chr(formatByteData(startAddressPtr + tempLoc)), 16)
                Next tempLoc

                For hexTotal = 0 To RecLen - 1

                    ' origRecLen keeps the stride of full records, because RecLen has been set to
                    ' the short count for the last record.
                    strValue = Hex(returnValue(hexTotal + (numRecs * origRecLen))).PadLeft(2, "0")

                    formatByteData(startAddressPtr + (6 + rl) + (hexTotal * 2)) = Asc(Microsoft.VisualBasic.Left(strValue, 1))
                    checkSum = checkSum + Convert.ToInt32(Microsoft.VisualBasic.Left(strValue, 1), 16)
                    formatByteData(startAddressPtr + (6 + rl) + (hexTotal * 2) + 1) = Asc(Microsoft.VisualBasic.Right(strValue, 1))
                    checkSum = checkSum + Convert.ToInt32(Microsoft.VisualBasic.Right(strValue, 1), 16)
                Next hexTotal

                'Calculate the checksum (FormatByteData(startAddressPtr + 4 and 5)
                strValue = Hex(checkSum).PadLeft(2, "0")
                'Round checksum to 8 bits
                strValue = Microsoft.VisualBasic.Right(strValue, 2)
                ' The checksum field is filled after the sum so its own digits are not counted.
                ' Only the low eight bits are kept.
                formatByteData(startAddressPtr + 4) = Asc(Microsoft.VisualBasic.Left(strValue, 1))
                formatByteData(startAddressPtr + 5) = Asc(Microsoft.VisualBasic.Right(strValue, 1))
                'Add termination of CR and LF
                formatByteData(startAddressPtr + 7 + rl + 1 + (2 * (RecLen - 1))) = 13
                ' CR sits at 6 + rl + 2 * RecLen, right after the last data digit, with LF next.
                formatByteData(startAddressPtr + 7 + rl + 2 + (2 * (RecLen - 1))) = 10

                'Advance data start pointer to next record
                startAddressPtr = startAddressPtr + RecLenHex

            Next numRecs
        Catch ex As Exception
            ' Any exception stops the records. The fixed line is still written at the position
            ' reached, and the buffer is returned.
            MsgBox("Ërror Converting to Format 94", , )
        End Try

        'Insert the beginning notation
        For tempLoc = 0 To Len("%0E81E800000000" & Chr(13) & Chr(10)) - 1
            ' The fixed line goes after the last record, at the final startAddressPtr.
            formatByteData(startAddressPtr + tempLoc) = FirstNotation(tempLoc)
        Next

        'Done with the file.
        ReDim returnValue(totalRecLength)

        returnValue = formatByteData

        Return returnValue

    End Function

    ''' <summary>
    ''' Builds ":"-led records: ":", four address digits, two length digits, a two-digit header
    ''' check, two digits per data byte, a two-digit data check and CR LF, followed by ":000000" and
    ''' CR LF.
    ''' </summary>
    Function Convert16_TO_85(ByVal returnValue() As Byte) As Byte()

        Dim fileLength As Integer
        Dim numHexValues As Integer
        Dim numberRecords As Integer
        Dim remainHexValues As Integer
        Dim recLength As Integer
        Dim tempLoc As Integer
        Dim startAddressPtr As Integer
        Dim hexOffset As Integer
        Dim startAddress As Integer
        Dim recAddress As String
        Dim startAddressHex As String
        Dim locationStr As String
        Dim checkSumByteVal As Integer
        Dim charString() As Char
        Dim lengthStartAddrStr As Integer
        Dim startAddressVal As Integer
        Dim totalRecLen As Integer
        Dim recStrings(7) As String
        Dim numRecords As Integer
        Dim numBytes As Integer
        Dim numBytesLast As Integer
        Dim hexDataNumber As Integer
        Dim checkSum As Integer
        Dim hexValue As String
        Dim hexTotal As Integer
        Dim textValue As String
        Dim textValueFirst As String
        Dim recBytes As Integer
        Dim returnBuf() As Byte
        Dim FirstNotation() As Byte
        Dim RecLenHex As Integer
        Dim checkSumInt As Integer

        'Force Record length if Fmt 16 is indicated
        'Default Record length set here if Fmt Edit Box is blank
        Dim recLen = 128
        ' CByte limits the length to 0 to 255. A larger value throws before any output is built,
        ' outside the Try below.
        If frmIOFormat.mtxtRecLength.Text <> "" Then recLen = CByte(Val(frmIOFormat.mtxtRecLength.Text))

        ' A full record is 13 + 2 * recLen characters, so 128 bytes give 269.
        lengthStartAddrStr = 4              '4 ascii characters
        textValueFirst = ":"                'indicates start of a data record
        'record length + start address + # of bytes of data + checksum + end of record (C/R L/F)
        'Calculate hex characters + 2 characters for each data byte
        recLength = 1 + lengthStartAddrStr + 2 + 2 + (2 * recLen) + 2 + 2

        'Calculate number of records
        numBytes = 0
        fileLength = returnValue.Length
        If (fileLength / recLen) >= 1 Then       'Greater than 0
            numberRecords = Int(fileLength / recLen)
            numBytesLast = fileLength - (numberRecords * recLen)
            numBytes = numberRecords
        Else                                 'Less than one record, Process number of remaining bytes
            numBytesLast = fileLength
        End If
        'Is there remaining data? Add another record
        If numBytesLast > 0 Then numBytes = numBytes + 1

        'Calculate max total chars in all records + 6 characters
        '":000000" starting checksum + end rec = 8 characters
        ReDim FirstNotation(0 To Len(":000000" & Chr(13) & Chr(10)) - 1)
        charString = (":000000" & Chr(13) & Chr(10)).ToCharArray
        'Initial conversion of characters to bytes
        For numRecords = 0 To Len(":000000" & Chr(13) & Chr(10)) - 1
            FirstNotation(numRecords) = Convert.ToByte(charString(numRecords))
        Next numRecords


        'Calculate max size of returnValue in bytes
        totalRecLen = totalRecLen + (recLength * numberRecords)
        If numBytesLast > 0 Then totalRecLen = totalRecLen + 1 + lengthStartAddrStr + 2 + 2 + (2 * numBytesLast) + 2 + 2
        ' The closing line is 9 characters, and an empty image yields only this line.
        totalRecLen = totalRecLen + Len(":000000" & Chr(13) & Chr(10))


        Dim formatByteData(totalRecLen - 1) As Byte  'zero relative dimension

        recBytes = 1
        checkSumByteVal = 0
        checkSumInt = 0
        textValue = ""
        checkSum = 0
        Dim ByteString As String
        ByteString = ""
        Dim ss As Integer
        Dim bytePosition As Integer
        bytePosition = 0

        'Combine all records into format byte array formatByteData
        Try
            For numRecords = 0 To numBytes - 1

                ' Full records are placed at numRecords * recLength. The short record starts where
                ' the previous one ended: the loop end adds RecLenHex + 13, and the else branch
                ' adds RecLenHex again, giving the 13 + 2 * recLen of a full record.
                If numRecords <= (numberRecords - 1) Then
                    'Use RecLen
                    RecLenHex = recLen
                    hexValue = Hex(RecLenHex).PadLeft(2, "0")
                    bytePosition = numRecords * recLength
                Else
                    'use number of bytes in last record
                    bytePosition = bytePosition + RecLenHex
                    RecLenHex = numBytesLast
                    hexValue = Hex(RecLenHex).PadLeft(2, "0")
                    recLength = 1 + lengthStartAddrStr + 2 + 2 + (2 * numBytesLast) + 2 + 2

                End If
                'Put the record marker into the array formatByteData
                formatByteData(bytePosition) = Asc(":")
                hexOffset = numRecords * recLen
                startAddress = hexOffset + Convert.ToInt32(frmXlateFormat.txtStartAddr.Text, 16)
                recAddress = Hex(startAddress And &HFFFF)
                recAddress = recAddress.PadLeft(4, "0")
                formatByteData(bytePosition + 1) = Asc(Mid(recAddress, 1, 1))
                formatByteData(bytePosition + 2) = Asc(Mid(recAddress, 2, 1))
                formatByteData(bytePosition + 3) = Asc(Mid(recAddress, 3, 1))
                formatByteData(bytePosition + 4) = Asc(Mid(recAddress, 4, 1))
                formatByteData(bytePosition + 5) = Asc(Mid(hexValue, 1, 1))
                formatByteData(bytePosition + 6) = Asc(Mid(hexValue, 2, 1))
                ' The header check covers the three bytes at offsets 1-2, 3-4 and 5-6: address
                ' high, address low and length. Each byte is XORed in, then the value is rotated
                ' left one bit within eight bits, so 80 becomes 01.
                For ss = bytePosition + 1 To bytePosition + 6 Step 2
                    textValueFirst = Chr(formatByteData(ss)) + Chr(formatByteData(ss + 1))
                    recBytes = Convert.ToInt32(textValueFirst, 16)
                    checkSumByteVal = checkSumByteVal Xor recBytes
                    Debug.Print(checkSumByteVal)
                    'Shift left once to calc the checksumByteVal correctly
                    checkSumByteVal = 2 * checkSumByteVal
                    Debug.Print(checkSumByteVal)
                    ' Before doubling the value is at most 255, so subtracting 256 and adding 1
                    ' moves the carried bit to bit 0.
                    If checkSumByteVal > 255 Then checkSumByteVal = checkSumByteVal - 256 + 1  'strip off extra bits > 255

                Next
                textValue = Hex(checkSumByteVal.ToString).PadLeft(4, "0")
                ' Only the last two of the four hex digits go into the record.
                formatByteData(bytePosition + 7) = Asc(Mid(textValue, 3, 1))
                formatByteData(bytePosition + 8) = Asc(Mid(textValue, 4, 1))
                checkSumByteVal = 0
                checkSum = 0
                'Read the data
                For ss = 0 To RecLenHex - 1
                    textValueFirst = Hex(returnValue(ss + (numRecords * recLen))).PadLeft(2, "0")
                    formatByteData(bytePosition + 9 + (ss * 2)) = Asc(Microsoft.VisualBasic.Left(textValueFirst, 1))
                    formatByteData(bytePosition + 10 + (ss * 2)) = Asc(Microsoft.VisualBasic.Right(textValueFirst, 1))
                    recBytes = Convert.ToInt32(textValueFirst, 16)
                    ' The data check XORs each byte in and then rotates, in the header's order.
                    checkSumByteVal = checkSumByteVal Xor recBytes
                    checkSumByteVal = 2 * checkSumByteVal
                    'Shift left once to calc the checksumByteVal correctly
                    If checkSumByteVal > 255 Then checkSumByteVal = checkSumByteVal - 256 + 1  'strip off extra bits > 255
                Next
                ' The For loop leaves ss at RecLenHex, so minus one gives the last data index and
                ' the check lands at 9 + 2 * RecLenHex.
                ss = ss - 1
                'after the for loop ss = recLenHex -1
                textValue = Hex(checkSumByteVal.ToString).PadLeft(2, "0")
                formatByteData(bytePosition + 10 + (ss * 2) + 1) = Asc(Mid(textValue, 1, 1))
                formatByteData(bytePosition + 11 + (ss * 2) + 1) = Asc(Mid(textValue, 2, 1))
                Debug.Print(Asc(Mid(textValue, 1, 1)) & " " & Asc(Mid(textValue, 2, 1)))

                formatByteData(bytePosition + 12 + (ss * 2) + 1) = 13
                formatByteData(bytePosition + 13 + (ss * 2) + 1) = 10
                'Add the record and checksum size to total size to get next start position
                bytePosition = bytePosition + RecLenHex + 13
                checkSumByteVal = 0
            Next
            ' Adds the second RecLenHex so bytePosition points just past the last record's CR LF.
            bytePosition = bytePosition + RecLenHex

            'Insert the notation
            For tempLoc = 0 To Len(":000000" & Chr(13) & Chr(10)) - 1
                formatByteData(bytePosition + tempLoc) = FirstNotation(tempLoc)
            Next
        Catch ex As Exception
            ' An exception is only shown; the partly filled buffer is still returned.
            MsgBox(ex)
        End Try

        'Done with the file.
        Return formatByteData

    End Function

#End Region
End Module
