' Converts text-encoded firmware images, held as byte arrays, into plain binary byte arrays, with
' one function per source layout: ASCII '0'/'1' digit records with an optional STX/ETX frame, a
' binary body between a fixed header and a 4-byte trailer, and ASCII octal records grouped under
' "$A" address lines. Each function takes the raw file bytes and returns the decoded bytes. When
' the layout is not recognised it returns its input unchanged and sets the shared strCmdStatus. In
' most such rejections, if the shared btn is btnLoadFile or btnCRC32Input the status is "Fail"
' with no message box; otherwise a message box is shown and the status is "Not Found".
Partial Module ModConvFmts

    ''' <summary>
    ''' Each record is 4 address characters, a space and 8 binary digits, and gives one output byte.
    ''' Addresses are read but do not place bytes, so output follows file order.
    ''' </summary>
    Public Function Convert12_To_16(ByVal sdata() As Byte) As Byte()
        'Extract from Spectrum HS file
        Dim bl, c1, c2, bh As Integer, temp As Byte
        Dim c, cd As Integer
        Dim nSize As Integer = sdata.Length

        '  data format
        '30 31 73 30 30 30 30 30 30 35 41 32 39 39 32 39 32 39 32 39 32 39 32 39 32 39 32 39 32 39 44 38 0D 0A 
        Dim right, lft, ckSumVal As Integer
        Dim strXbit, sTemp, strCkSum As String '<-just file format checksum
        Dim idmem As String = ""
        c = 0
        cd = 0
        strXbit = ""
        sTemp = ""
        strCkSum = ""
        temp = 0
        ' The output is sized one past the input length as an upper bound, and is trimmed to the
        ' decoded count at the end.
        Dim out_dat() As Byte = New Byte(nSize) {}
        ' Check & remove leading & ending chr(10)/chr(13)s
        sdata = Remove_LeadingEndingChars(sdata)
        '
        ' Look for STX at beginning
        Do
            If sdata(bh) = 10 OrElse sdata(bh) = 13 OrElse sdata(bh) = 0 Then
                bh = bh + 1
            Else
                bl = bh
                Exit Do
            End If
        Loop
        ' With a leading STX the start index moves past it, and a closing ETX becomes mandatory.
        If sdata(bh) = &H2 Then
            idmem = "Likely Spectrum STX (12)"
            bl = bl + 1
        Else
            idmem = "Likely Spectrum NOSTX (13)"
        End If
        'Find end of hex data
        c1 = sdata.Length - 1
        Do
            If CStr(sdata(c1)) = "10" OrElse CStr(sdata(c1)) = "13" OrElse sdata(c1) = 0 Then
                c1 = c1 - 1
            Else
                c2 = c1
                Exit Do
            End If
        Loop
        ' c2=end hex data
        If sdata(c2) <> &H3 And idmem = "Likely Spectrum STX (12)" Then
            MsgBox("Leads with STX but no ending ETX found. Source file does not appear to be expected format! Will abort.", CriticalOKOnly)
            strCmdStatus = "Not Found"
            Return sdata
        End If
        c2 = c2
        If idmem = "Likely Spectrum STX (12)" Then
            ' Moves the last allowed record start back 3 bytes from the ETX position, so the loop
            ' does not begin a record inside the closing bytes.
            c2 = c2 - 3
        End If
        'Convert from ascii to binary & generate output binary data array
        right = 0
        Try
            For bh = bl To c2
                strXbit = ""
                For c1 = bh To bh + 3
                    strXbit = strXbit + Chr(sdata(c1))
                Next c1
                If bh = bl Then
                    ' Only the first record's address is kept in strCkSum and ckSumVal.
                    strCkSum = strXbit
                    ckSumVal = CInt(Val(strCkSum))
                End If
                sTemp = strXbit
                lft = CInt(Val(sTemp))
                c1 = bh + 4
                ' A missing space separator rejects the whole file, even if earlier records
                ' already decoded.
                If sdata(c1) <> &H20 Then  '<space char
                    Beep2()
                    If btn IsNot Nothing AndAlso (btn.Name = "btnLoadFile" OrElse btn.Name = "btnCRC32Input") Then
                        strCmdStatus = "Fail"
                    Else
                        MsgBox("Source file does not appear to be expected format!" & vbCrLf & "Space separator betwen address and data not found." & vbCrLf & "Will abort.", CriticalOKOnly, "Spectrum Conversion Error")
                        strCmdStatus = "Not Found"
                    End If
                    Return sdata
                End If
                c1 = c1 + 1  'position to beginning of data
                temp = CByte(0)
                For cd = c1 To c1 + 7   '8 bit chars, c1=beginning bit position
                    ' The first digit carries weight 128 and the last weight 1, so "00000101"
                    ' gives 4 + 1 = 5.
                    right = CInt(Math.Pow(2, c1 - cd + 7))
                    temp = CByte(temp + CByte(CInt(CStr(Chr(sdata(cd)))) * right))
                Next
                out_dat(c) = temp
                c = c + 1
                ' Together with the Next step this advances 15 bytes per record: 4 address
                ' characters, a space, 8 bit digits, CR and LF.
                bh = bh + 14   'done extracting, next byte
            Next
        Catch ex As Exception
            ' Any exception ends decoding, for example a read past the array end or a digit that
            ' makes the byte overflow; bytes decoded so far are kept and the last index and value
            ' are printed.
            If c > 0 Then Debug.Print((c - 1) & CStr(out_dat(c - 1)))
        End Try

        ' Keeps exactly c bytes; when no record decoded, c - 1 is -1 and the result is an empty
        ' array.
        ReDim Preserve out_dat(c - 1)

        sdata = out_dat
        Return sdata
    End Function

    ''' <summary>
    ''' Strips a recognised header and the last 4 bytes, and returns the bytes in between.
    ''' </summary>
    Public Function Convert10_To_16(ByVal sdata() As Byte) As Byte()
        '  data format: leading header then data
        Dim bd, bi, be, bk, bn, j, jj, nn As Integer, outdata() As Byte
        Dim CRCString, firmware, CRCString1 As String, idx As String = ""
        CRCString = ""
        CRCString1 = ""
        firmware = ""
        bd = 0
        j = 0
        be = 0
        ' Check & remove leading & ending chr(10)/chr(13)s
        sdata = Remove_LeadingEndingChars(sdata)
        bd = sdata.Length
        jj = 0
        ' jj counts the leading 0, LF and CR bytes that Remove_LeadingEndingChars left in place.
        For bi = 0 To bd - 1
            If sdata(bi) = 0 Or sdata(bi) = 10 Or sdata(bi) = 13 Then
                jj = jj + 1
            Else
                Exit For
            End If
        Next
        bn = 0
        j = jj
        ' The header is 08 1C x y 08 00, where x y is ">k" (15-byte header) or "*I" (11-byte
        ' header); any other pair leaves bn at 0 and rejects the file.
        If sdata(j) = 8 AndAlso sdata(j + 1) = &H1C AndAlso sdata(j + 4) = 8 AndAlso sdata(j + 5) = 0 Then
            If sdata(j + 2) = &H3E And sdata(j + 3) = &H6B Then  '= ">k" '
                bn = 15
            ElseIf sdata(j + 2) = &H2A And sdata(j + 3) = &H49 Then   '="*I"
                bn = 11
            End If
        End If
        If bn = 0 Then   'If not valid header
            Beep2()
            If btn IsNot Nothing AndAlso (btn.Name = "btnLoadFile" OrElse btn.Name = "btnCRC32Input") Then
                strCmdStatus = "Fail"
            Else
                MsgBox("Source file does not appear to be expected format!" & vbCrLf & "'Arrow Header' not found." & vbCrLf & "Will abort.", CriticalOKOnly, "Formatted Binary Conversion Error")
                strCmdStatus = "Not Found"
            End If
            Return sdata
        End If
        be = 4
        ' For 100 bytes with jj = 0 and a ">k" header, nn = 100 - 0 - 15 - 4 = 81, so bytes 15
        ' through 95 are copied.
        nn = bd - jj - bn - be
        ReDim outdata(nn)
        For bk = 0 To nn - 1
            outdata(bk) = sdata(bk + jj + bn)
        Next
        ' The result holds exactly nn bytes; outdata has one spare slot that is not copied.
        ReDim sdata(nn - 1)
        For bk = 0 To nn - 1
            sdata(bk) = outdata(bk)
        Next
        Return sdata
    End Function

    '
    Public Function Convert30_TO_16(ByVal sdata() As Byte) As Byte()
        ' Decodes octal text: after a start code, each "$A" line carries an octal address ended by
        ' ',' or '.', followed by octal byte values of two or three digits, each value plus one
        ' separator.
        Dim bm, bh, j, k, i, Ri, ct, kn As Integer, Record As String = ""
        Dim Spchr(3) As Integer, PltMessage(7) As String, StartCd, CCrlf As String
        Dim intStartAddr As Integer
        Dim idx, firmware, hxs, idmem As String
        Dim FoundBeginList, intStartCodePos, FirstRecord, TtRec As Integer
        Dim FirstLineDone As Boolean
        Spchr(0) = 32  'space
        Spchr(1) = 37  '%
        Spchr(2) = 39  '
        Spchr(3) = 44 ' comma

        PltMessage(0) = "Space [50]"
        PltMessage(1) = "Percent [51]"
        PltMessage(2) = "Apostrophe [52]"
        PltMessage(3) = "Comma [53]"
        PltMessage(4) = "Space with SOH [55]"
        PltMessage(5) = "Percent with SOH [56]"
        PltMessage(6) = "SMS [57]"
        PltMessage(7) = "Comma with SOH [58]"
        ct = 0
        FoundBeginList = 0
        StartCd = ""
        firmware = ""
        bh = 0
        bm = sdata.Length
        Dim outdata(bm) As Byte
        idmem = ""
        Ri = 0
        CCrlf = ""
        intStartAddr = 0
        kn = 0
        FirstRecord = 255
        intStartCodePos = 0
        TtRec = 0
        ' Look for starting code
        For j = 0 To bm - 1
            ' The first SOH (1), STX (2) or DC2 (&H12) byte marks where record scanning begins; a
            ' file without one is rejected.
            If sdata(j) = 2 Or sdata(j) = 1 Or sdata(j) = &H12 Then '  soh=1   stx=2   DC2=&H12=18
                If sdata(j) = 2 Then StartCd = "STX"
                If sdata(j) = 1 Then StartCd = "SOH"
                If sdata(j) = &H12 Then StartCd = "SOM"
                TtRec = sdata(j)
                intStartCodePos = j
                Exit For
            End If
        Next j
        If StartCd = "" Then  'not found
            Beep2()
            If btn IsNot Nothing AndAlso (btn.Name = "btnLoadFile" OrElse btn.Name = "btnCRC32Input") Then
                strCmdStatus = "Fail"
            Else
                MsgBox("Source file does not appear to be expected format!" & vbCrLf & "No Start Code found." & vbCrLf & "Will abort.", CriticalOKOnly, "ASCII Octal Conversion Error")
                strCmdStatus = "Not Found"
            End If
            Return sdata
        End If
        ' search first "$A"
        For j = 0 To 100
            ' The first "$A" must start within the first 101 bytes, and i is left just after it.
            If Chr(sdata(j)) = "$" AndAlso Chr(sdata(j + 1)) = "A" Then
                strCmdStatus = "Found"
                i = j + 2
                Exit For
            End If
        Next
        ' This check relies on the search above having set "Found".
        If strCmdStatus <> "Found" Then
            Beep2()
            If btn IsNot Nothing AndAlso (btn.Name = "btnLoadFile" OrElse btn.Name = "btnCRC32Input") Then
                strCmdStatus = "Fail"
            Else
                MsgBox("Source file does not appear to be expected format!" & vbCrLf & "No Address found." & vbCrLf & "Will abort.", CriticalOKOnly, "ASCII Octal Conversion Error")
                strCmdStatus = "Not Found"
            End If
            Return sdata
        End If
        '  Skip parameters until reach comma or period
        Do Until Chr(sdata(i)) = "," Or Chr(sdata(i)) = "."
            i = i + 1
        Loop
        ' Steps past the comma or period and any CR/LF, so i is left on the first data character.
        i = i + 1
        Do Until sdata(i) <> 10 And sdata(i) <> 13
            i = i + 1
        Loop
        ' In three-digit data the third character is a digit, while in two-digit data it is the
        ' separator. When TestForHex reports "FAIL" for it, values are taken as two digits.
        hxs = TestForHex(Chr(sdata(i + 2)))
        FirstLineDone = False
        If UCase(hxs) = "FAIL" Then
            FirstLineDone = True
        End If
        idx = ""
        For j = intStartCodePos + 1 To bm - 1
            ' A byte of 3 or 20 (&H14) ends all decoding, whether it is met here or inside the
            ' value loop.
            If sdata(j) = 3 OrElse sdata(j) = 20 Then  '03 &    &H14
                Exit For
            End If
            Do Until Chr(sdata(j)) = "$" AndAlso Chr(sdata(j + 1)) = "A"
                j = j + 1
            Loop
            j = j + 2
            Do Until Chr(sdata(j)) = "," OrElse Chr(sdata(j)) = "."
                idx = idx + CStr(Chr(sdata(j)))
                j = j + 1
            Loop
            j = j + 1
            ' The address text is parsed as base 8, so "100" gives 64.
            intStartAddr = Convert.ToInt32(idx, 8)
            Do Until Chr(sdata(j)) = "$"
                Do While sdata(j) = 10 OrElse sdata(j) = 13
                    j = j + 1
                Loop
                If sdata(j) = 3 OrElse sdata(j) = 20 Then   '&H3  &H14
                    Exit For
                End If
                If Chr(sdata(j)) = "$" Then
                    Exit Do
                End If
                If FirstLineDone Then
                    ' Two octal digits, for example "17" gives 15; the step of 3 also skips the
                    ' separator.
                    outdata(k) = CByte("&O" & Chr(sdata(j)) & Chr(sdata(j + 1)))
                    j = j + 3
                Else
                    ' Three octal digits, for example "377" gives 255; the step of 4 also skips
                    ' the separator.
                    outdata(k) = CByte("&O" & Chr(sdata(j)) & Chr(sdata(j + 1)) & Chr(sdata(j + 2)))
                    j = j + 4
                End If
                k = k + 1
            Loop
            If FirstLineDone Then
                ' Moves j back a few bytes before the '$', so that after the For step the scan
                ' walks forward again to the next "$A".
                j = j - 4
            Else
                j = j - 3
            End If
            idx = ""
        Next

        ' Trims the output to the k bytes decoded, concatenated across records in file order
        ' regardless of their addresses.
        bm = k - 1
        ReDim Preserve outdata(bm)
        sdata = outdata

        Return sdata
    End Function

End Module
